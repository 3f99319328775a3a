<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreaDxfFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DiagrTaglioChB = New System.Windows.Forms.CheckBox
        Me.OkBtn = New System.Windows.Forms.Button
        Me.EscBtn = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ScalaLTxt = New System.Windows.Forms.TextBox
        Me.ScalaMTxt = New System.Windows.Forms.TextBox
        Me.ScalaVTxt = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.DistVTxt = New System.Windows.Forms.TextBox
        Me.AnteprimaBtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Scala lunghezze"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Scala momento flettente"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Scala taglio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Distanza tra i diagrammi"
        '
        'DiagrTaglioChB
        '
        Me.DiagrTaglioChB.AutoSize = True
        Me.DiagrTaglioChB.Location = New System.Drawing.Point(23, 100)
        Me.DiagrTaglioChB.Name = "DiagrTaglioChB"
        Me.DiagrTaglioChB.Size = New System.Drawing.Size(147, 17)
        Me.DiagrTaglioChB.TabIndex = 4
        Me.DiagrTaglioChB.Text = "Disegna diagramma taglio"
        Me.DiagrTaglioChB.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(113, 220)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(75, 23)
        Me.OkBtn.TabIndex = 5
        Me.OkBtn.Text = "Crea DXF"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'EscBtn
        '
        Me.EscBtn.Location = New System.Drawing.Point(204, 220)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(75, 23)
        Me.EscBtn.TabIndex = 6
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(155, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "1 :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(155, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "1 cm ="
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(155, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "1 cm ="
        '
        'ScalaLTxt
        '
        Me.ScalaLTxt.Location = New System.Drawing.Point(202, 17)
        Me.ScalaLTxt.Name = "ScalaLTxt"
        Me.ScalaLTxt.Size = New System.Drawing.Size(50, 20)
        Me.ScalaLTxt.TabIndex = 10
        '
        'ScalaMTxt
        '
        Me.ScalaMTxt.Location = New System.Drawing.Point(202, 57)
        Me.ScalaMTxt.Name = "ScalaMTxt"
        Me.ScalaMTxt.Size = New System.Drawing.Size(50, 20)
        Me.ScalaMTxt.TabIndex = 11
        '
        'ScalaVTxt
        '
        Me.ScalaVTxt.Location = New System.Drawing.Point(202, 137)
        Me.ScalaVTxt.Name = "ScalaVTxt"
        Me.ScalaVTxt.Size = New System.Drawing.Size(50, 20)
        Me.ScalaVTxt.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(258, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "kNm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(258, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "kN"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(258, 180)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "cm"
        '
        'DistVTxt
        '
        Me.DistVTxt.Location = New System.Drawing.Point(202, 177)
        Me.DistVTxt.Name = "DistVTxt"
        Me.DistVTxt.Size = New System.Drawing.Size(50, 20)
        Me.DistVTxt.TabIndex = 15
        '
        'AnteprimaBtn
        '
        Me.AnteprimaBtn.Location = New System.Drawing.Point(23, 220)
        Me.AnteprimaBtn.Name = "AnteprimaBtn"
        Me.AnteprimaBtn.Size = New System.Drawing.Size(75, 23)
        Me.AnteprimaBtn.TabIndex = 17
        Me.AnteprimaBtn.Text = "Anteprima"
        Me.AnteprimaBtn.UseVisualStyleBackColor = True
        '
        'CreaDxfFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(306, 266)
        Me.Controls.Add(Me.AnteprimaBtn)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.DistVTxt)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ScalaVTxt)
        Me.Controls.Add(Me.ScalaMTxt)
        Me.Controls.Add(Me.ScalaLTxt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.DiagrTaglioChB)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "CreaDxfFrm"
        Me.Text = "Crea file DXF"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DiagrTaglioChB As System.Windows.Forms.CheckBox
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ScalaLTxt As System.Windows.Forms.TextBox
    Friend WithEvents ScalaMTxt As System.Windows.Forms.TextBox
    Friend WithEvents ScalaVTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DistVTxt As System.Windows.Forms.TextBox
    Friend WithEvents AnteprimaBtn As System.Windows.Forms.Button
End Class
