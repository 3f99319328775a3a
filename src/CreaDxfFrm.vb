Public Class CreaDxfFrm

    Private Sub CreaDxfFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' For Single, Nothing is 0, so a zero scale leaves the box empty.
        If ScalaL <> Nothing Then ScalaLTxt.Text = Format(ScalaL)
        If ScalaM <> Nothing Then ScalaMTxt.Text = Format(ScalaM)
        If DisegnaV = True Then
            DiagrTaglioChB.Checked = True
            ScalaVTxt.Enabled = True
            ScalaVTxt.Text = Format(ScalaV)
            DistVTxt.Enabled = True
            DistVTxt.Text = Format(DistV)
        Else
            DiagrTaglioChB.Checked = False
            ScalaVTxt.Enabled = False
            DistVTxt.Enabled = False
        End If

    End Sub

    Private Sub DiagrTaglioChB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiagrTaglioChB.CheckedChanged

        If DiagrTaglioChB.Checked = True Then
            ScalaVTxt.Enabled = True
            DistVTxt.Enabled = True
        Else
            ScalaVTxt.Enabled = False
            DistVTxt.Enabled = False
        End If

    End Sub

    Private Sub AnteprimaBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnteprimaBtn.Click
        ' These locals shadow the stored scales, so a preview changes neither them nor
        ' DatiDaSalvare.
        Dim ScalaL, ScalaV, ScalaM, DistV As Single
        Dim DisegnaV, Errore As Boolean
        Call DefinisciScale(ScalaL, ScalaM, DisegnaV, ScalaV, DistV, Errore)
        If Errore = True Then
        Else
            ReDim x1a(0)
            ReDim y1a(0)
            ReDim x2a(0)
            ReDim y2a(0)
            Call PreparaDiagrammi(ScalaL, ScalaM, DisegnaV, ScalaV, DistV, _
                                  nLin, x1a, y1a, x2a, y2a)
            AnteprimaFrm.ShowDialog()
        End If
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim TmpScalaL, TmpScalaV, TmpScalaM, TmpDistV As Single
        Dim TmpDisegnaV, Errore As Boolean
        Call DefinisciScale(TmpScalaL, TmpScalaM, TmpDisegnaV, TmpScalaV, TmpDistV, Errore)
        If Errore = True Then
            Exit Sub
        End If

        If TmpScalaL <> ScalaL Then
            ScalaL = TmpScalaL
            DatiDaSalvare = True
        End If
        If TmpScalaM <> ScalaM Then
            ScalaM = TmpScalaM
            DatiDaSalvare = True
        End If
        If TmpDisegnaV <> DisegnaV Then
            DisegnaV = TmpDisegnaV
            DatiDaSalvare = True
        End If
        ' With shear unchecked, TmpScalaV and TmpDistV stay 0, so the stored values become 0 and
        ' the project is marked unsaved.
        If TmpScalaV <> ScalaV Then
            ScalaV = TmpScalaV
            DatiDaSalvare = True
        End If
        If TmpDistV <> DistV Then
            DistV = TmpDistV
            DatiDaSalvare = True
        End If

        Dim SfdFile As New Windows.Forms.SaveFileDialog

        SfdFile.Filter = "Nome del file in cui scrivere (*.dxf)|*.dxf"
        ' Cancelling leaves FileName empty, so nothing is written, but the form still closes.
        SfdFile.ShowDialog()

        If SfdFile.FileName <> "" Then
            FileDxf = SfdFile.FileName
            ReDim x1a(0)
            ReDim y1a(0)
            ReDim x2a(0)
            ReDim y2a(0)
            ' This uses the stored values just confirmed above.
            Call PreparaDiagrammi(ScalaL, ScalaM, DisegnaV, ScalaV, DistV, _
                                  nLin, x1a, y1a, x2a, y2a)
            Call CreaFileDxf(FileDxf)
        End If
        Me.Close()
    End Sub

    Private Sub EscBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        Me.Close()
    End Sub

    'Prepara le scale da utilizzare per tracciare i diagrammi
    Private Sub DefinisciScale(ByRef TmpScalaL As Single, ByRef TmpScalaM As Single, _
                              ByRef TmpDisegnaV As Boolean, ByRef TmpScalaV As Single, _
                              ByRef TmpDistV As Single, ByRef Errore As Boolean)

        ' Val returns 0 for empty or non-numeric text, and the check below rejects it.
        TmpScalaL = Val(InpOut.VirgPunt(ScalaLTxt.Text)) 'Rapporto tra 1 cm nel disegno e il valore effettivo di lunghezza
        TmpScalaM = Val(InpOut.VirgPunt(ScalaMTxt.Text)) 'Rapporto tra 1 cm nel disegno e il valore effettivo di momento
        If TmpScalaL <= 0 Or TmpScalaM <= 0 Then
            MsgBox("Attenzione: la scala deve essere un numero positivo")
            Errore = True : Exit Sub
        End If

        If DiagrTaglioChB.Checked = True Then
            TmpDisegnaV = True
            TmpScalaV = Val(InpOut.VirgPunt(ScalaVTxt.Text)) 'Rapporto tra 1 cm nel disegno e il valore effettivo di taglio
            ' DistV is not range-checked. A negative value puts the shear axis above the moment
            ' axis.
            TmpDistV = Val(InpOut.VirgPunt(DistVTxt.Text)) 'Distanza tra il diagramma di taglio e l'asta
            If TmpScalaV <= 0 Then
                MsgBox("Attenzione: la scala deve essere un numero positivo")
                Errore = True : Exit Sub
            End If
        Else
            TmpDisegnaV = False
        End If

        ' Every early exit above leaves Errore True.
        Errore = False

    End Sub

    'Prepara le linee che servono per andare a disegnare i diagrammi
    Private Sub PreparaDiagrammi(ByVal ScalaL As Single, ByVal ScalaM As Single, _
                                ByVal DisegnaV As Boolean, ByVal ScalaV As Single, _
                                ByVal DistV As Single, ByRef nLin As Short, _
                                ByRef x1a As Single(), ByRef y1a As Single(), _
                                ByRef x2a As Single(), ByRef y2a As Single())
        Dim j As Short
        Dim i As Short
        Dim PasLung As Single 'espresso in m. Vengono effettuate delle suddivisioni di 5 cm di lunghezza
        Dim z As Single
        Dim zPrec As Single
        Dim VInizio(nTra, nCC) As Single
        Dim VFine(nTra, nCC) As Single
        Dim xPrec, YPrec As Single
        Dim x, y As Single
        Dim x0(nTra) As Single 'Coordinata orizzontale dell'inizio di ogni singola trave
        Dim YFlex As Single
        Dim ScalaOriz As Single

        nLin = 0

        'Calcola le coordinate x di inizio delle varie travi individuali
        x0(1) = 0
        For i = 2 To nTra
            x0(i) = Ltra(i - 1) * 100 + x0(i - 1)
        Next

        'Calcolo dei valori del taglio alle estremità delle varie travi individuali
        For j = 1 To nCC
            For i = 1 To nTra
                ' These hold the shear at the start and end of each span and are used for the
                ' vertical jumps at supports.
                VInizio(i, j) = Vtrap(0, Ltra(i), Q1(i, j), Q1(i, j), Ms(i, j), Md(i, j))
                VFine(i, j) = Vtrap(Ltra(i), Ltra(i), Q1(i, j), Q1(i, j), Ms(i, j), Md(i, j))
            Next
        Next

        YFlex = 100 'ordinata dell'asse del diagramma
        ' Steps of 0.05 m give 20 segments per metre per load case. A 10 m beam with 5 cases gives
        ' 1000 lines.
        PasLung = 0.05    '0.05 è la distanza tra due punti del momento
        ' X coordinates are real centimetres, so ordinates are multiplied by ScalaL so they read 1
        ' cm = ScalaM once plotted at 1:ScalaL. For example, ScalaL=50 and ScalaM=20 give 2.5, so
        ' 40 kNm becomes 100 units, which is 2 cm on paper.
        ScalaOriz = ScalaL / ScalaM 'ScalaL e ScalaM le definiamo in input all'utente
        'viene assegnata la linea orizzontale
        Call Linea(x0(1), YFlex, x0(nTra) + Ltra(nTra) * 100, YFlex, nLin, x1a, y1a, x2a, y2a)

        'L'effettivo disegno dei diagrammi inizia qua
        'Per ogni trave il diagramma è approssimato da segmenti di lunghezza PasLung:
        'ogni segmento va dal punto precedente (xPrec,YPrec) al punto corrente (x,y)
        For j = 1 To nCC
            For i = 1 To nTra
                'si disegna una serie di segmenti da A(x,y) precedente a B(x,y)
                'quando la posizione arriva alla lunghezza della trave (Ltra(i)) si esce dal ciclo e si passa alla trave successiva

                zPrec = 0
                xPrec = x0(i)
                ' The moment is negated so positive moments plot below the axis, while shear is
                ' plotted unnegated.
                YPrec = -Ms(i, j) * ScalaOriz + YFlex
                'xPrec,YPrec sono le coordinate iniziali del segmento.
                'La variabile zPrec rappresenta la lunghezza accumulata lungo la trave

                'La prima linea la traccio se il momento non è nullo
                If i = 1 Then
                    'Disegna il diagramma per nodi con momento diverso da zero
                    If Ms(i, j) <> 0 Then Call Linea(xPrec, YFlex, xPrec, YPrec, nLin, x1a, y1a, x2a, y2a)
                Else
                    'Per le successive solo nel caso che il momento sia diverso dalla trave prima
                    If Ms(i, j) <> Md(i - 1, j) Then Call Linea(xPrec, -Md(i - 1, j) * ScalaOriz + YFlex, xPrec, YPrec, nLin, x1a, y1a, x2a, y2a)
                End If

                Do
                    z = zPrec + PasLung
                    ' The last step is clamped to the span length so the loop test below is met
                    ' exactly. Without the clamp, the accumulated steps would never equal Ltra(i)
                    ' and the loop would not end.
                    If z > Ltra(i) Then z = Ltra(i)

                    x = x0(i) + z * 100
                    ' Q1 is passed as both Qs and Qd, so each span carries a uniform load.
                    y = -Mtrap(z, Ltra(i), Q1(i, j), Q1(i, j), Ms(i, j), Md(i, j)) * ScalaOriz + YFlex
                    Call Linea(xPrec, YPrec, x, y, nLin, x1a, y1a, x2a, y2a)

                    zPrec = z       'Aggiorna le coordinate precedenti
                    xPrec = x
                    YPrec = y
                Loop Until z = Ltra(i)

                ' The diagram is closed back to the axis at the last support.
                If i = nTra Then
                    'Disegna il diagramma per nodi con momento diverso da zero
                    If Md(i, j) <> 0 Then Call Linea(xPrec, YFlex, xPrec, YPrec, nLin, x1a, y1a, x2a, y2a)
                End If

            Next
        Next

        'E' inserita la stessa traccia pe il taglio
        If DisegnaV = True Then

            ScalaOriz = ScalaL / ScalaV
            ' DistV is in paper centimetres, so it is scaled to drawing units. For example,
            ' DistV=5 and ScalaL=50 put the shear axis 250 below.
            YFlex = YFlex - DistV * ScalaL   'L'asse del diagramma del taglio è spostato rispetto a quello del momento

            'Viene assegnata la linea orizzontale
            Call Linea(x0(1), YFlex, x0(nTra) + Ltra(nTra) * 100, YFlex, nLin, x1a, y1a, x2a, y2a)

            For j = 1 To nCC
                For i = 1 To nTra

                    'si disegna una serie di segmenti da A(x,y) precedente a B(x,y)
                    zPrec = 0
                    xPrec = x0(i)
                    YPrec = VInizio(i, j) * ScalaOriz + YFlex

                    If i = 1 Then
                        'Disegna il diagramma per nodi con taglio diverso da zero
                        If VInizio(i, j) <> 0 Then Call Linea(xPrec, YFlex, xPrec, YPrec, nLin, x1a, y1a, x2a, y2a)
                    Else
                        'Per le successive solo nel caso che il taglio sia diverso dalla trave prima
                        If VInizio(i, j) <> VFine(i - 1, j) Then Call Linea(xPrec, VFine(i - 1, j) * ScalaOriz + YFlex, xPrec, YPrec, nLin, x1a, y1a, x2a, y2a)
                    End If

                    Do
                        z = zPrec + PasLung
                        If z > Ltra(i) Then z = Ltra(i)
                        x = x0(i) + z * 100
                        y = Vtrap(z, Ltra(i), Q1(i, j), Q1(i, j), Ms(i, j), Md(i, j)) * ScalaOriz + YFlex
                        Call Linea(xPrec, YPrec, x, y, nLin, x1a, y1a, x2a, y2a)

                        zPrec = z       'Aggiorna le coordinate precedenti
                        xPrec = x
                        YPrec = y
                    Loop Until z = Ltra(i)

                    If i = nTra Then
                        'Disegna il diagramma per nodi con taglio diverso da zero
                        If VFine(i, j) <> 0 Then Call Linea(xPrec, YFlex, xPrec, YPrec, nLin, x1a, y1a, x2a, y2a)
                    End If

                Next
            Next
        End If

    End Sub

    'Disegna delle linee
    Private Sub Linea(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, _
                      ByVal y2 As Single, ByRef nLin As Short, _
                      ByRef x1a As Single(), ByRef y1a As Single(), _
                      ByRef x2a As Single(), ByRef y2a As Single())

        nLin = nLin + 1
        ' The arrays grow by one on every line. Because nLin is Short, the count is limited to
        ' 32767.
        ReDim Preserve x1a(nLin), y1a(nLin), x2a(nLin), y2a(nLin)
        x1a(nLin) = x1
        y1a(nLin) = y1
        x2a(nLin) = x2
        y2a(nLin) = y2

    End Sub

    'Crea un file dxf con le linee indicate
    Private Sub CreaFileDxf(ByVal FileDxf As String)

        ResetTesto(TxtOut)

        ' Only an ENTITIES section is written.
        AggiungiRiga(TxtOut, "0")
        AggiungiRiga(TxtOut, "SECTION")
        AggiungiRiga(TxtOut, "2")
        AggiungiRiga(TxtOut, "ENTITIES")
        For i As Short = 1 To nLin
            Call LineDxf(x1a(i), y1a(i), x2a(i), y2a(i))
        Next
        AggiungiRiga(TxtOut, "0")
        AggiungiRiga(TxtOut, "ENDSEC")
        AggiungiRiga(TxtOut, "0")
        AggiungiRiga(TxtOut, "EOF")

        Call SalvaOutput(TxtOut, FileDxf)

    End Sub

    'Disegna linee nel file DXF
    Private Sub LineDxf(ByVal x1, ByVal y1, ByVal x2, ByVal y2)

        ' Group 0 starts the entity, 8 is the layer, 10/20 give the start x and y, and 11/21 give
        ' the end x and y.
        AggiungiRiga(TxtOut, "0")
        AggiungiRiga(TxtOut, "LINE")
        AggiungiRiga(TxtOut, "8")
        AggiungiRiga(TxtOut, "0")
        AggiungiRiga(TxtOut, "10")
        ' Str always writes a dot as the decimal separator, independent of locale.
        AggiungiRiga(TxtOut, Str(x1))
        AggiungiRiga(TxtOut, "20")
        AggiungiRiga(TxtOut, Str(y1))
        AggiungiRiga(TxtOut, "11")
        AggiungiRiga(TxtOut, Str(x2))
        AggiungiRiga(TxtOut, "21")
        AggiungiRiga(TxtOut, Str(y2))

    End Sub

    'Calcola il valore del momento all'interno di un diagramma triangolare
    Private Function Mtria(ByVal z As Single, ByVal lung As Single, _
                           ByVal q As Single, ByVal M As Single) As Single

        Dim zun As Single = z / lung
        Mtria = M * zun + q * lung ^ 2 / 6 * (zun - zun ^ 3)

    End Function

    'Calcola il valore del momento all'interno di un diagramma trapezio
    Private Function Mtrap(ByVal z As Single, ByVal lung As Single, _
                           ByVal Qs As Single, ByVal Qd As Single, _
                           ByVal Ms As Single, ByVal Md As Single) As Single

        ' Superposes two triangular loads, one with Md measured from the left and one with Ms from
        ' the right. Z=0 gives Ms and z=lung gives Md. With equal loads and zero end moments,
        ' midspan gives q*lung^2/8.
        Mtrap = Mtria(z, lung, Qd, Md) + Mtria((lung - z), lung, Qs, Ms)

    End Function

    'Calcola il valore del Taglio all'interno di un diagramma triangolare
    Private Function Vtria(ByVal z As Single, ByVal lung As Single, _
                           ByVal q As Single, ByVal M As Single) As Single

        Dim zun As Single = z / lung
        ' This is the derivative of Mtria with respect to z.
        Vtria = M / lung + q * lung / 6 * (1 - 3 * zun ^ 2)

    End Function

    'Calcola il valore del Taglio all'interno di un diagramma trapezio
    Private Function Vtrap(ByVal z As Single, ByVal lung As Single, _
                           ByVal Qs As Single, ByVal Qd As Single, _
                           ByVal Ms As Single, ByVal Md As Single) As Single

        ' This is the derivative of Mtrap, and the mirrored term changes sign. With equal loads
        ' and zero end moments, z=0 gives q*lung/6 + q*lung/3 = q*lung/2.
        Vtrap = Vtria(z, lung, Qd, Md) - Vtria((lung - z), lung, Qs, Ms)

    End Function

End Class
