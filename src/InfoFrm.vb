''' <summary>
''' Shows Main.Vers in the version label on load and closes when OK is clicked.
''' </summary>
Public Class InfoFrm

    Private Sub InfoFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VersLbl.Text = Main.Vers
    End Sub

    Private Sub OkBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Me.Close()
    End Sub

End Class
