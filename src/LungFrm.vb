''' <summary>
''' Dialog that shows one editable row per segment length in Main.Ltra, sizes itself to fit the
''' number of rows, and on confirmation writes the changed lengths back to Main. The grid rows are
''' added in Load and must be removed exactly once, whichever way the form closes; RigheDaEliminare
''' tracks this for OkBtn, EscBtn and FormClosing.
''' </summary>
Public Class LungFrm

    ''' <summary>
    ''' True while the grid holds the rows added in Load. It is cleared after they are removed, so
    ''' FormClosing and Annulla, in whichever order they run, do not remove them again.
    ''' </summary>
    Public RigheDaEliminare As Boolean

    Private Sub LungFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Pto As Point

        Const MaxHei As Short = 450
        Dim HeiActuall As Short
        ' Uses 22 pixels per row for nTra+1 rows, plus the header height, minus 20, capped at 450.
        ' For example, with nTra=5 and a 23-pixel header the height is 132+23-20=135.
        HeiActuall = Math.Min(22 * (Main.nTra + 1) + LungDgv.ColumnHeadersHeight - 20, MaxHei)
        With LungDgv
            ' At the cap the grid scrolls, so the first column is narrowed by the width of the
            ' vertical scroll bar.
            If HeiActuall = MaxHei Then
                .Columns(0).Width = .Width - 63 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns(0).Width = .Width - 63
            End If
            Dim Tratto As String
            Dim iTra As Short
            For iTra = 1 To Main.nTra
                ' A zero length is shown as an empty cell rather than 0.
                If Main.Ltra(iTra) = 0 Then
                    Tratto = ""
                Else
                    If Main.Formatta Then
                        Tratto = Format(Main.Ltra(iTra), "0.00")
                    Else
                        Tratto = Str(Main.Ltra(iTra))
                    End If
                End If
                .Rows.Insert(iTra - 1, Tratto, "tratto" & Str(iTra))
            Next
            .Height = HeiActuall
            .Item(0, 0).Selected = True
            ' Turning off the new-row placeholder keeps the row count equal to nTra, which
            ' EliminaRighe relies on.
            .AllowUserToAddRows = False
        End With
        Pto.X = 20 : Pto.Y = HeiActuall + 40
        OkBtn.Location = Pto
        Pto.X = 167
        EscBtn.Location = Pto
        Me.Height = HeiActuall + 110

        Me.Visible = True
        RigheDaEliminare = True

    End Sub

    Private Sub OkBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkBtn.Click

        Dim i As Short
        Dim TmpLtra(Main.nTra) As Single

        ' Every row is checked before any length is stored, so a single bad entry leaves all of
        ' Main.Ltra unchanged. Blank or non-numeric cells read as 0 and are rejected.
        For i = 1 To Main.nTra
            TmpLtra(i) = Val(InpOut.VirgPunt(LungDgv.Item(0, i - 1).Value))
            If TmpLtra(i) <= 0 Then
                MsgBox("Attenzione: indicare un valore maggiore di 0") : Exit Sub
            End If
        Next
        For i = 1 To Main.nTra
            ' Assegna sets DatiDaSalvare only for lengths that actually changed.
            Main.Assegna(Main.Ltra(i), TmpLtra(i), Main.DatiDaSalvare)
        Next

        Main.EliminaRighe(LungDgv, Main.nTra)
        ' Cleared before Close because Close raises FormClosing, which would otherwise try to
        ' remove the rows a second time.
        RigheDaEliminare = False
        MomCad.AttivaMenu()
        Me.Close()

    End Sub

    Private Sub EscBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EscBtn.Click

        If RigheDaEliminare Then Main.EliminaRighe(LungDgv, Main.nTra)
        RigheDaEliminare = False
        Me.Close()

    End Sub

    Private Sub LungFrm_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        If RigheDaEliminare Then Main.EliminaRighe(LungDgv, Main.nTra)
        RigheDaEliminare = False
    End Sub

End Class
