''' <summary>
''' Main window that manages span and load-case data: menu handlers open modal dialog forms for
''' general data, span lengths, loads and DXF output, and all of them work on shared variables
''' (nTra, nCC, Ltra, Q1, Q2, Ms, Md and the drawing scales). Opening and saving a .CAD file both go
''' through LeggiScriviDati, which walks one field sequence in either direction so the two stay in
''' step. DatiDaSalvare marks unsaved changes, and New, Open, Exit and form closing all ask before
''' discarding them. After each load or reset, AttivaMenu enables menus according to how much data
''' is present.
''' </summary>
Public Class MomCad
#Region " Gestione form "
    Private Sub MomCad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Startup shows the version string and starts with nothing marked unsaved, so an immediate
        ' exit asks nothing.
        VersLbl.Text = Vers 'AssemblyFileVersion
        DatiDaSalvare = False
    End Sub
    Private Sub NuovoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoToolStripMenuItem.Click
        Dim EseguiClear As Boolean = True
        ' Yes leads to the save dialog, and cancelling that dialog leaves DatiDaSalvare set, so
        ' the question is asked again. Only a real save, No or Cancel ends the loop.
        Do While DatiDaSalvare And EseguiClear
            Select Case MsgBox("ATTENZIONE: i dati non sono stati salvati. Vuoi farlo?", _
                                        MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    GestioneScriviDati()
                Case MsgBoxResult.Cancel
                    EseguiClear = False 'non si effettua la successiva chiusura del form
                Case MsgBoxResult.No 'si prosegue senza scrivere i dati
                    DatiDaSalvare = False
            End Select
        Loop
        If EseguiClear Then
            FileInp = ""
            ' Zero spans and zero load cases make AttivaMenu below disable the span, load and DXF
            ' menus until general data are entered again.
            nTra = 0 : nCC = 0
            ' Ltra gets a single element (index 0), and no span index is used while nTra is 0.
            ReDim Ltra(nTra)
            ' The span dimension stays fixed at nTraMax while the load case dimension follows nCC,
            ' so span indexes must stay at or below nTraMax.
            ReDim Q1(nTraMax, nCC) : ReDim Q2(nTraMax, nCC) : ReDim Ms(nTraMax, nCC) : ReDim Md(nTraMax, nCC)
            AttivaMenu()
        End If
    End Sub
    Private Sub ApriToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriToolStripMenuItem.Click
        Dim dlg As New OpenFileDialog

        dlg.Filter = "File di input per MomCad (*.CAD)|*.CAD"
        dlg.ShowDialog()
        ' FileName stays empty when the dialog is cancelled, so nothing is loaded. Unsaved data get
        ' the same prompt as New and Exit, and Cancel keeps them.
        If dlg.FileName <> "" AndAlso EffettuaChiusura(True) Then
            FileInp = dlg.FileName
            LeggiScriviDati(True)
        End If
    End Sub
    Private Sub SalvaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaToolStripMenuItem1.Click
        GestioneScriviDati()
    End Sub
    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        ' End stops the whole process at once, without going through any further form events.
        If EffettuaChiusura(True) Then End 'termina il programma
    End Sub
    Private Sub CostanteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CostanteToolStripMenuItem.Click
        ' The two items behave as a radio pair, and CaricoLineare records the choice.
        CostanteToolStripMenuItem.Checked = True
        LineareToolStripMenuItem.Checked = False
        CaricoLineare = False
    End Sub
    Private Sub LineareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineareToolStripMenuItem.Click
        CostanteToolStripMenuItem.Checked = False
        LineareToolStripMenuItem.Checked = True
        CaricoLineare = True
    End Sub
    Private Sub DatiGeneraliToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatiGeneraliToolStripMenuItem.Click
        DatGenFrm.ShowDialog()
    End Sub
    Private Sub LunghezzaTrattiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LunghezzaTrattiToolStripMenuItem.Click
        LungFrm.ShowDialog()
    End Sub
    Private Sub CaricoEMomentiFlettentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaricoEMomentiFlettentiToolStripMenuItem.Click
        CarMomFrm.ShowDialog()
    End Sub
    Private Sub CreaFileDXFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaFileDXFToolStripMenuItem.Click
        CreaDxfFrm.ShowDialog()
    End Sub
    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        InfoFrm.ShowDialog()
    End Sub
    Private Sub MomCad_FormClosing(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles Me.FormClosing
        ' With Canc False only Yes and No are offered, so the function returns only after the data
        ' are saved or discarded, and End then runs.
        If EffettuaChiusura(False) Then End
    End Sub
#End Region
#Region " Gestione menu "
    Public Sub AttivaMenu()
        Dim Ok As Boolean
        Dim i, j As Short
        '(Procedura inserita qui perchè riguarda principalmente i menu'
        If nTra > 0 And nCC > 0 Then
            '--------------Menu dati-------------------
            Ok = False 'Variabile di controllo della presenza del carico
            LunghezzaTrattiToolStripMenuItem.Enabled = True
            CaricoEMomentiFlettentiToolStripMenuItem.Enabled = True
            ' Ok becomes True if any load or end moment in any load case and span is nonzero.
            For i = 1 To nCC : For j = 1 To nTra
                    If Q1(j, i) <> 0 Or Q2(j, i) <> 0 Or Md(j, i) <> 0 Or Ms(j, i) <> 0 Then Ok = True
                Next : Next
            '--------------Menu output----------------- 
            For j = 1 To nTra
                ' A single zero span length disables DXF output even when loads exist. For
                ' example, with nTra = 2, Q1(1,1) = 5 and Ltra(2) = 0, Ok goes True and then back
                ' to False.
                If Ltra(j) = 0 Then Ok = False
            Next
            CreaFileDXFToolStripMenuItem.Enabled = Ok
            '----------------------------------
        Else
            'Il menù viene attivato solo quando vengono inseriti 
            'i dati generali e le lunghezze dei tratti
            LunghezzaTrattiToolStripMenuItem.Enabled = False
            CaricoEMomentiFlettentiToolStripMenuItem.Enabled = False
            CreaFileDXFToolStripMenuItem.Enabled = False
        End If
    End Sub
#End Region

#Region " Input MomCad "
    ''' <summary>
    ''' Asks about unsaved data and returns False only when the user picks Cancel, which is offered
    ''' only when Canc is True. Callers proceed only on True.
    ''' </summary>
    Private Function EffettuaChiusura(ByVal Canc As Boolean) As Boolean
        Dim EseguiChiusura As Boolean = True 'variabile di controllo della chiusura della form
        ' Saving through Yes ends the loop only if the save dialog is confirmed. Otherwise
        ' DatiDaSalvare stays True and the question repeats.
        Do While DatiDaSalvare And EseguiChiusura
            ' MsgBox returns a MsgBoxResult, which is stored as Short and compared with the
            ' MsgBoxResult cases below.
            Dim Risp As Short
            If Canc Then
                Risp = MsgBox("ATTENZIONE: i dati non sono stati salvati. Vuoi farlo?", _
                                        MsgBoxStyle.YesNoCancel)
            Else
                Risp = MsgBox("ATTENZIONE: i dati non sono stati salvati. Vuoi farlo?", _
                                        MsgBoxStyle.YesNo)
            End If
            Select Case Risp
                Case MsgBoxResult.Yes
                    GestioneScriviDati()
                Case MsgBoxResult.Cancel
                    EseguiChiusura = False 'non si effettua la successiva chiusura del form
                Case MsgBoxResult.No 'si prosegue senza scrivere i dati
                    DatiDaSalvare = False
            End Select
        Loop
        EffettuaChiusura = EseguiChiusura
    End Function

    Public Sub GestioneScriviDati()
        Dim fDialog As New SaveFileDialog
        Dim FInput As String
        ' Proposes "Dati.CAD" when nothing was opened, otherwise the name of the opened file, so a
        ' plain save overwrites it only after confirmation.
        If FileInp = "" Then
            FInput = "Dati.CAD"
        Else
            FInput = FileInp
        End If
        fDialog.FileName = FInput
        fDialog.Filter = "File di output per MomCad (*.CAD)|*.CAD"
        If fDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then 'esce se cancel
            Exit Sub
        Else
            If fDialog.FileName <> "" Then
                FileOut = fDialog.FileName
                LeggiScriviDati(False)
            End If
            ' Clears the unsaved flag whenever the dialog is confirmed, including the case where
            ' no name came back and nothing was written.
            DatiDaSalvare = False
        End If
    End Sub
    ''' <summary>
    ''' Reads (Leggi True) or writes (Leggi False) the whole data set with one sequence of calls, so
    ''' the file layout is defined only once. Any new field must be added here in the same position
    ''' for both directions.
    ''' </summary>
    Public Sub LeggiScriviDati(ByVal Leggi As Boolean)
        Dim i, j As Short, InCoda As Boolean
        If Leggi Then
            ER = False
            ResetTesto(TxtInp)
            ' The file is first loaded into TxtInp, and the LeggiScrivi calls then take values
            ' from that text in the order they appear below.
            InpOut.LeggiDati(FileInp, TxtInp.Testo, TxtInp.NumRighe)
        Else
            ResetTesto(TxtOut)
        End If
        ' The third argument is False at the start of each group that ScriviDati puts on a new
        ' line and True for fields that follow on the same line.
        LeggiScriviShort(Leggi, nTra, False)
        LeggiScriviShort(Leggi, nCC, True)
        If Leggi Then
            ' The arrays are resized only after both counts have been read, because their sizes
            ' depend on them. Values read into them earlier would be lost.
            ReDim Ltra(nTra)
            ReDim Q1(nTraMax, nCC) : ReDim Q2(nTraMax, nCC) : ReDim Ms(nTraMax, nCC) : ReDim Md(nTraMax, nCC)
        End If
        InCoda = False
        For j = 1 To nTra : LeggiScriviSingle(Leggi, Ltra(j), InCoda) : InCoda = True : Next
        ' For nTra = 2 and nCC = 1 the layout is: "2, 1", then two lengths, then two groups of Q1,
        ' Q2, Ms, Md (one per span), then the five drawing settings.
        For i = 1 To nCC
            InCoda = False
            For j = 1 To nTra
                LeggiScriviSingle(Leggi, Q1(j, i), InCoda)
                InCoda = True
                LeggiScriviSingle(Leggi, Q2(j, i), InCoda)
                LeggiScriviSingle(Leggi, Ms(j, i), InCoda)
                LeggiScriviSingle(Leggi, Md(j, i), InCoda)
            Next
        Next
        LeggiScriviSingle(Leggi, ScalaL, False)
        LeggiScriviSingle(Leggi, ScalaM, True)
        LeggiScriviBoolean(Leggi, DisegnaV, True)
        LeggiScriviSingle(Leggi, ScalaV, True)
        LeggiScriviSingle(Leggi, DistV, True)
        If Leggi Then
            DatiDaSalvare = False
            ' Menus are refreshed from the loaded counts and values. When writing, the collected
            ' text is sent to FileOut instead.
            AttivaMenu()
        Else
            SalvaOutput(TxtOut, FileOut)
        End If
    End Sub
    ''' <summary>
    ''' Reads the same field order as LeggiScriviDati directly with the VB file functions. Input
    ''' takes comma-separated values one at a time, so the line breaks in the file do not matter.
    ''' </summary>
    Public Sub LeggiDati()
        Dim InputFile As Integer = FreeFile()
        Dim i, j As Short
        FileOpen(InputFile, FileInp, OpenMode.Input)
        Input(InputFile, nTra)
        Input(InputFile, nCC)
        ReDim Ltra(nTra)
        For j = 1 To nTra : Input(InputFile, Ltra(j)) : Next
        ' Resized after nTra and nCC are read and before the loads are read, with the span
        ' dimension fixed at nTraMax as elsewhere.
        ReDim Q1(nTraMax, nCC) : ReDim Q2(nTraMax, nCC) : ReDim Ms(nTraMax, nCC) : ReDim Md(nTraMax, nCC)
        For i = 1 To nCC
            For j = 1 To nTra
                Input(InputFile, Q1(j, i))
                Input(InputFile, Q2(j, i))
                Input(InputFile, Ms(j, i))
                Input(InputFile, Md(j, i))
            Next
        Next
        Input(InputFile, ScalaL)
        Input(InputFile, ScalaM)
        Input(InputFile, DisegnaV)
        Input(InputFile, ScalaV)
        Input(InputFile, DistV)
        FileClose(InputFile)
        DatiDaSalvare = False
        AttivaMenu()
    End Sub
    ''' <summary>
    ''' Writes the same layout line by line: counts, all lengths, one line of four values per span
    ''' and load case, then the drawing settings.
    ''' </summary>
    Public Sub ScriviDati()
        Dim OutputFile As Integer = FreeFile(), TestoWrite As String
        Dim i, j As Short
        FileOpen(OutputFile, FileOut, OpenMode.Output)
        ' Format with an empty pattern turns the counts into plain numbers.
        PrintLine(OutputFile, Format(nTra, "") & ", " & Format(nCC, ""))
        TestoWrite = VirgPuntN(Ltra(1))
        For j = 2 To nTra : TestoWrite = TestoWrite & ", " & VirgPuntN(Ltra(j)) : Next
        PrintLine(OutputFile, TestoWrite)
        For i = 1 To nCC
            For j = 1 To nTra
                TestoWrite = VirgPuntN(Q1(j, i)) & ", " & VirgPuntN(Q2(j, i)) & ", " & VirgPuntN(Ms(j, i)) _
                        & ", " & VirgPuntN(Md(j, i))
                PrintLine(OutputFile, TestoWrite)
            Next
        Next
        ' DisegnaV is written with Format and the Single values with VirgPuntN, in the order
        ' LeggiDati reads them back.
        PrintLine(OutputFile, VirgPuntN(ScalaL) & ", " & VirgPuntN(ScalaM) & ", " & Format(DisegnaV, "") & _
         ", " & VirgPuntN(ScalaV) & ", " & VirgPuntN(DistV))
        FileClose(OutputFile)
    End Sub
#End Region

End Class
