<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnteprimaFrm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PicGrafico = New System.Windows.Forms.PictureBox
        CType(Me.PicGrafico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicGrafico
        '
        Me.PicGrafico.Location = New System.Drawing.Point(0, 0)
        Me.PicGrafico.Name = "PicGrafico"
        Me.PicGrafico.Size = New System.Drawing.Size(100, 100)
        Me.PicGrafico.TabIndex = 0
        Me.PicGrafico.TabStop = False
        '
        'AnteprimaFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.PicGrafico)
        Me.Name = "AnteprimaFrm"
        Me.Text = "Anteprima"
        CType(Me.PicGrafico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicGrafico As System.Windows.Forms.PictureBox
End Class
