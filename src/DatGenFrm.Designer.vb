<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatGenFrm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.nTraLbl = New System.Windows.Forms.Label()
        Me.nCCLbl = New System.Windows.Forms.Label()
        Me.nTraTxt = New System.Windows.Forms.TextBox()
        Me.nCCTxt = New System.Windows.Forms.TextBox()
        Me.EscBtn = New System.Windows.Forms.Button()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'nTraLbl
        '
        Me.nTraLbl.AutoSize = True
        Me.nTraLbl.Location = New System.Drawing.Point(20, 23)
        Me.nTraLbl.Name = "nTraLbl"
        Me.nTraLbl.Size = New System.Drawing.Size(78, 13)
        Me.nTraLbl.TabIndex = 0
        Me.nTraLbl.Text = "Numero tratti"
        '
        'nCCLbl
        '
        Me.nCCLbl.AutoSize = True
        Me.nCCLbl.Location = New System.Drawing.Point(20, 63)
        Me.nCCLbl.Name = "nCCLbl"
        Me.nCCLbl.Size = New System.Drawing.Size(100, 13)
        Me.nCCLbl.TabIndex = 2
        Me.nCCLbl.Text = "Numero diagrammi"
        '
        'nTraTxt
        '
        Me.nTraTxt.Location = New System.Drawing.Point(190, 20)
        Me.nTraTxt.Name = "nTraTxt"
        Me.nTraTxt.Size = New System.Drawing.Size(70, 20)
        Me.nTraTxt.TabIndex = 1
        '
        'nCCTxt
        '
        Me.nCCTxt.Location = New System.Drawing.Point(190, 60)
        Me.nCCTxt.Name = "nCCTxt"
        Me.nCCTxt.Size = New System.Drawing.Size(70, 20)
        Me.nCCTxt.TabIndex = 3
        '
        'EscBtn
        '
        Me.EscBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EscBtn.Location = New System.Drawing.Point(167, 110)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(93, 23)
        Me.EscBtn.TabIndex = 5
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(20, 110)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 4
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'DatGenFrm
        '
        Me.AcceptButton = Me.OkBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.EscBtn
        Me.ClientSize = New System.Drawing.Size(282, 153)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.nCCTxt)
        Me.Controls.Add(Me.nTraTxt)
        Me.Controls.Add(Me.nCCLbl)
        Me.Controls.Add(Me.nTraLbl)
        Me.Name = "DatGenFrm"
        Me.Text = "Dati generali"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nTraLbl As System.Windows.Forms.Label
    Friend WithEvents nCCLbl As System.Windows.Forms.Label
    Friend WithEvents nTraTxt As System.Windows.Forms.TextBox
    Friend WithEvents nCCTxt As System.Windows.Forms.TextBox
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
End Class
