<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CarMomFrm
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CarMomDgv = New System.Windows.Forms.DataGridView
        Me.Carico = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MomSin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MomDes = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tratto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NumDiagrLbl = New System.Windows.Forms.Label
        Me.ContaDiagrUd = New System.Windows.Forms.NumericUpDown
        Me.EscBtn = New System.Windows.Forms.Button
        Me.OkBtn = New System.Windows.Forms.Button
        Me.SelDiagrLbl = New System.Windows.Forms.Label
        CType(Me.CarMomDgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContaDiagrUd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CarMomDgv
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CarMomDgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.CarMomDgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CarMomDgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Carico, Me.MomSin, Me.MomDes, Me.tratto})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CarMomDgv.DefaultCellStyle = DataGridViewCellStyle1
        Me.CarMomDgv.Location = New System.Drawing.Point(20, 60)
        Me.CarMomDgv.Name = "CarMomDgv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CarMomDgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.CarMomDgv.RowHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CarMomDgv.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.CarMomDgv.Size = New System.Drawing.Size(463, 87)
        Me.CarMomDgv.TabIndex = 0
        '
        'Carico
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Carico.DefaultCellStyle = DataGridViewCellStyle4
        Me.Carico.HeaderText = "carico q (kN/m)"
        Me.Carico.Name = "Carico"
        Me.Carico.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Carico.ToolTipText = "positivo se verso il basso"
        Me.Carico.Width = 120
        '
        'MomSin
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MomSin.DefaultCellStyle = DataGridViewCellStyle5
        Me.MomSin.HeaderText = "momento flettente a sinistra (kNm)"
        Me.MomSin.Name = "MomSin"
        Me.MomSin.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MomSin.ToolTipText = "positivo se tende le fibre inferiori (dare = per copiare valore Mdes precedente)"
        Me.MomSin.Width = 120
        '
        'MomDes
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MomDes.DefaultCellStyle = DataGridViewCellStyle6
        Me.MomDes.HeaderText = "momento flettente a destra (kNm)"
        Me.MomDes.Name = "MomDes"
        Me.MomDes.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MomDes.ToolTipText = "positivo se tende le fibre inferiori (dare = per copiare valore Msin precedente)"
        Me.MomDes.Width = 120
        '
        'tratto
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tratto.DefaultCellStyle = DataGridViewCellStyle7
        Me.tratto.HeaderText = "tratto"
        Me.tratto.Name = "tratto"
        Me.tratto.ReadOnly = True
        Me.tratto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tratto.Width = 60
        '
        'NumDiagrLbl
        '
        Me.NumDiagrLbl.AutoSize = True
        Me.NumDiagrLbl.Location = New System.Drawing.Point(17, 20)
        Me.NumDiagrLbl.Name = "NumDiagrLbl"
        Me.NumDiagrLbl.Size = New System.Drawing.Size(60, 13)
        Me.NumDiagrLbl.TabIndex = 1
        Me.NumDiagrLbl.Text = "Diagramma"
        '
        'ContaDiagrUd
        '
        Me.ContaDiagrUd.Location = New System.Drawing.Point(446, 18)
        Me.ContaDiagrUd.Name = "ContaDiagrUd"
        Me.ContaDiagrUd.Size = New System.Drawing.Size(37, 20)
        Me.ContaDiagrUd.TabIndex = 1
        '
        'EscBtn
        '
        Me.EscBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EscBtn.Location = New System.Drawing.Point(390, 209)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(93, 23)
        Me.EscBtn.TabIndex = 3
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(20, 209)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 2
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'SelDiagrLbl
        '
        Me.SelDiagrLbl.AutoSize = True
        Me.SelDiagrLbl.Location = New System.Drawing.Point(319, 20)
        Me.SelDiagrLbl.Name = "SelDiagrLbl"
        Me.SelDiagrLbl.Size = New System.Drawing.Size(107, 13)
        Me.SelDiagrLbl.TabIndex = 13
        Me.SelDiagrLbl.Text = "Seleziona diagramma"
        '
        'CarMomFrm
        '
        Me.AcceptButton = Me.OkBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.EscBtn
        Me.ClientSize = New System.Drawing.Size(506, 264)
        Me.Controls.Add(Me.SelDiagrLbl)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.ContaDiagrUd)
        Me.Controls.Add(Me.NumDiagrLbl)
        Me.Controls.Add(Me.CarMomDgv)
        Me.Name = "CarMomFrm"
        Me.Text = "Carichi e momenti flettenti"
        CType(Me.CarMomDgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContaDiagrUd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CarMomDgv As System.Windows.Forms.DataGridView
    Friend WithEvents NumDiagrLbl As System.Windows.Forms.Label
    Friend WithEvents ContaDiagrUd As System.Windows.Forms.NumericUpDown
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents SelDiagrLbl As System.Windows.Forms.Label
    Friend WithEvents Carico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MomSin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MomDes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tratto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
