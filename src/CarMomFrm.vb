''' <summary>
''' Lets the user edit three values per segment (grid columns 0 to 2, saved into TmpQ, TmpMs and
''' TmpMd) for each of nCC diagrams, one diagram at a time. Load copies the global Q1, Ms and Md
''' arrays into the Tmp arrays, and VisualizzaQM shows the column for nDiagr. Changing diagrams
''' through the up-down control first parses the grid back into that column. OK writes every column
''' back to the globals, and Cancel simply drops the Tmp arrays. Whichever way the form closes,
''' EliminaRighe clears the grid once.
''' </summary>
Public Class CarMomFrm

    ''' <summary>
    ''' Enables the "=" handling in CellEnter only after Load has filled the grid, and disables it
    ''' again once OK, Cancel or closing starts.
    ''' </summary>
    Public ContrNum As Boolean
    ''' <summary>
    ''' True while the grid still holds the rows added in Load, so EliminaRighe runs only once
    ''' across OK, Cancel and FormClosing.
    ''' </summary>
    Public RigheDaEliminare As Boolean

    Private Sub CarMom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Pt As Point
        Dim Contarighe, nn As Int16
        Dim HDgv As Int16
        ' Only rows 1 to nTraMax are allocated, so nTra must not exceed nTraMax.
        ReDim TmpQ(nTraMax, nCC)
        ReDim TmpMs(nTraMax, nCC)
        ReDim TmpMd(nTraMax, nCC)
        ContrNum = False
        For nn = 1 To nCC
            For Contarighe = 1 To nTra
                TmpQ(Contarighe, nn) = Q1(Contarighe, nn)
                TmpMs(Contarighe, nn) = Ms(Contarighe, nn)
                TmpMd(Contarighe, nn) = Md(Contarighe, nn)
            Next
        Next
        'calcolo altezza dgv
        Const MaxHDgv As Int16 = 450
        ' Each row is 22 pixels plus the header. With nTra = 5 and a 23-pixel header, 22*6+23-19 =
        ' 136. The result is capped at 450.
        HDgv = Math.Min(22 * (nTra + 1) + CarMomDgv.ColumnHeadersHeight - 19, MaxHDgv)
        'imposta le dimensioni del gdv
        With CarMomDgv
            .Width = 463
            ' A capped grid shows a vertical scrollbar, so the label column is narrowed by its
            ' width to keep the total width at 463.
            If HDgv = MaxHDgv Then
                .Columns(3).Width = 100 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns(3).Width = 100
            End If
            .Height = HDgv
            'visualizza le righe vuote con i numeri dei tratti
            For Contarighe = 1 To nTra
                ' The first three cells start empty, and the fourth holds the segment label.
                .Rows.Insert(Contarighe - 1, "", "", "", "tratto" & Str(Contarighe))
            Next
            'inizia col selezionare la prima cella
            .Item(0, 0).Selected = True
            .AllowUserToAddRows = False
        End With
        With Pt
            .X = 20
            .Y = HDgv + 80
        End With
        OkBtn.Location = Pt
        Pt.X = 390
        EscBtn.Location = Pt
        Me.Height = HDgv + 150
        nDiagr = 1
        VisualizzaQM()
        ' Setting Value raises ValueChanged, which parses the still-empty-equivalent grid into
        ' column 1 and redisplays it. This is harmless because blanks and zeros round-trip.
        ContaDiagrUd.Value = nDiagr
        ContrNum = True
        Me.Visible = True
        RigheDaEliminare = True
    End Sub

    Private Sub ContaDiagrUd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContaDiagrUd.ValueChanged
        Dim I As Int16
        ' Assigning Value here raises ValueChanged again, so the nested call does the save and
        ' redisplay with the clamped value.
        If ContaDiagrUd.Value = 0 Then
            ContaDiagrUd.Value = 1
        ElseIf ContaDiagrUd.Value >= nCC Then
            ContaDiagrUd.Value = nCC
        End If
        ''salva dati momenti nelle matrici di appoggio
        For I = 1 To nTra
            TmpQ(I, nDiagr) = Val(VirgPunt(CarMomDgv.Item(0, I - 1).Value))
            TmpMs(I, nDiagr) = Val(VirgPunt(CarMomDgv.Item(1, I - 1).Value))
            TmpMd(I, nDiagr) = Val(VirgPunt(CarMomDgv.Item(2, I - 1).Value))
        Next
        nDiagr = CShort(ContaDiagrUd.Value)
        VisualizzaQM()
    End Sub

    Private Sub CarMomDgv_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CarMomDgv.CellEnter
        'se = uguagliare il valore del campo al valore del precedente
        Dim Contarighe As Int16
        If ContrNum = False Then Exit Sub
        With CarMomDgv
            For Contarighe = 0 To nTra - 1
                'condizione per l'uguaglianza al momento sinistro precedente se il carattere è =
                If .Item(2, Contarighe).Value = "=" Then
                    .Item(2, Contarighe).Value = .Item(1, Contarighe).Value
                End If
                'condizione per uguagliare il momento destro del tratto precedente
                ''al momento sininstro del tratto attuale
                If .Item(1, Contarighe).Value = "=" And Contarighe > 0 Then
                    .Item(1, Contarighe).Value = .Item(2, Contarighe - 1).Value
                End If
            Next
        End With
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim Contarighe, NC As Int16
        ContrNum = False
        'risposta affermativa
        'recupera valori di QE e MF
        For Contarighe = 1 To nTra
            TmpQ(Contarighe, nDiagr) = Val(VirgPunt(CarMomDgv.Item(0, Contarighe - 1).Value))
            TmpMs(Contarighe, nDiagr) = Val(VirgPunt(CarMomDgv.Item(1, Contarighe - 1).Value))
            TmpMd(Contarighe, nDiagr) = Val(VirgPunt(CarMomDgv.Item(2, Contarighe - 1).Value))
        Next
        ' DatiDaSalvare is set only when some value actually differs, so pressing OK without edits
        ' leaves it unchanged.
        For NC = 1 To nCC
            For Contarighe = 1 To nTra
                If Q1(Contarighe, NC) <> TmpQ(Contarighe, NC) Then
                    Q1(Contarighe, NC) = TmpQ(Contarighe, NC)
                    DatiDaSalvare = True
                End If
                ' When the load is not linear, Q2 mirrors Q1, meaning the end value equals the
                ' start value.
                If Not CaricoLineare Then
                    Q2(Contarighe, NC) = Q1(Contarighe, NC)
                End If
                If Ms(Contarighe, NC) <> TmpMs(Contarighe, NC) Then
                    Ms(Contarighe, NC) = TmpMs(Contarighe, NC)
                    DatiDaSalvare = True
                End If
                If Md(Contarighe, NC) <> TmpMd(Contarighe, NC) Then
                    Md(Contarighe, NC) = TmpMd(Contarighe, NC)
                    DatiDaSalvare = True
                End If
            Next
        Next
        ''attiva finestra principale
        MomCad.AttivaMenu()
        ''elimina le righe inutili
        EliminaRighe(CarMomDgv, nTra)
        ' Prevents FormClosing, which Me.Close raises, from removing the rows a second time.
        RigheDaEliminare = False
        Me.Close()

    End Sub

    Private Sub EscBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        ContrNum = False
        ''elimina le righe inutili
        If RigheDaEliminare Then EliminaRighe(CarMomDgv, nTra)
        RigheDaEliminare = False
        Me.Close()
    End Sub

    Private Sub CarMomFrm_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        ContrNum = False
        ' Covers closing from the title bar, where neither button ran.
        If RigheDaEliminare Then ''elimina le righe inutili
            EliminaRighe(CarMomDgv, nTra)
        End If
        RigheDaEliminare = False
    End Sub

    Private Sub VisualizzaQM()
        Dim riga As Int16
        Dim strino As String, strins As String, strind As String
        NumDiagrLbl.Text = "diagramma" & Str(nDiagr)
        For riga = 1 To nTra
            ' A zero is shown as an empty cell, matching how Val reads a blank back as 0. Str puts
            ' a leading space before positive numbers.
            If TmpQ(riga, nDiagr) = 0 Then
                strino = ""
            Else
                strino = Str(TmpQ(riga, nDiagr))
            End If
            If TmpMs(riga, nDiagr) = 0 Then
                strins = ""
            Else
                strins = Str(TmpMs(riga, nDiagr))
            End If
            If TmpMd(riga, nDiagr) = 0 Then
                strind = ""
            Else
                strind = Str(TmpMd(riga, nDiagr))
            End If
            CarMomDgv.Item(0, riga - 1).Value = strino
            CarMomDgv.Item(1, riga - 1).Value = strins
            CarMomDgv.Item(2, riga - 1).Value = strind
        Next
    End Sub

End Class
