Public Class DatGenFrm

    Private Sub DatGenFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        nTraTxt.Text = Main.Val_Null(Main.nTra)
        nCCTxt.Text = Main.Val_Null(Main.nCC)

    End Sub

    Private Sub OkBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkBtn.Click

        Dim TmpnTra, TmpnCC As Short

        ' Both counts are checked before either is stored, so a bad entry keeps the dialog open.
        TmpnTra = Val(InpOut.VirgPunt(nTraTxt.Text))
        TmpnCC = Val(InpOut.VirgPunt(nCCTxt.Text))
        If TmpnTra < 1 Or TmpnTra > Main.nTraMax Then
            MsgBox("Attenzione: il numero dei tratti va da 1 a" & Str(Main.nTraMax)) : Exit Sub
        End If
        If TmpnCC < 1 Then
            MsgBox("Attenzione: indicare almeno un diagramma") : Exit Sub
        End If
        Main.Assegna(Main.nTra, TmpnTra, Main.DatiDaSalvare)
        Main.Assegna(Main.nCC, TmpnCC, Main.DatiDaSalvare)

        ' Preserve keeps what was entered for the spans and diagrams that remain.
        ReDim Preserve Main.Ltra(Main.nTra)
        ReDim Preserve Main.Q1(Main.nTraMax, Main.nCC), Main.Q2(Main.nTraMax, Main.nCC), Main.Ms(Main.nTraMax, Main.nCC), Main.Md(Main.nTraMax, Main.nCC)

        MomCad.AttivaMenu()
        Me.Close()

    End Sub

    Private Sub EscBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EscBtn.Click

        Me.Close()

    End Sub

End Class
