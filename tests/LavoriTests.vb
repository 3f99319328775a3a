''' <summary>
''' One test a job of the program, each started from the main window's menus or the forms'
''' buttons as the user starts it.
''' </summary>
Public Class LavoriTests
    Inherits ProvaMomCad

    ''' <summary>
    ''' The constructor has zeroed nTra and nCC and shown a new main window, so this is the state
    ''' before any data is entered.
    ''' </summary>
    <Fact>
    Public Sub LaFinestraPrincipaleSiApreSenzaDati()
        With Forms.MomCad
            Assert.Equal("MomCad 2012", .Text)
            Assert.Equal("MomCad", .ProgrLbl.Text)
            Assert.Equal(Main.Vers, .VersLbl.Text)
            Assert.Equal({"File", "Impostazioni", "Dati", "?"}, .MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(M) M.Text))
            Assert.False(.LunghezzaTrattiToolStripMenuItem.Enabled)
            Assert.False(.CaricoEMomentiFlettentiToolStripMenuItem.Enabled)
            Assert.False(.CreaFileDXFToolStripMenuItem.Enabled)
        End With
    End Sub

    <Fact>
    Public Sub DatiGeneraliDimensionanoIDatiETengonoQuelliInseriti()
        ' One span of 4 m with q 10 on one diagram, so the dialog opens on the counts 1 and 1.
        Trave(10, 4)
        ' This is set up before the click, since the click returns only once the dialog has
        ' closed.
        Dim Risposta = Quando(Function(F) F Is Forms.DatGenFrm, _
                              Sub(F)
                                  Assert.Equal("1", Forms.DatGenFrm.nTraTxt.Text)
                                  Forms.DatGenFrm.nTraTxt.Text = "3"
                                  Forms.DatGenFrm.nCCTxt.Text = "2"
                                  ' 3 lies within 1..nTraMax and 2 is at least 1, so OkBtn_Click
                                  ' stores both counts and closes.
                                  Forms.DatGenFrm.OkBtn.PerformClick()
                              End Sub)
        Forms.MomCad.DatiGeneraliToolStripMenuItem.PerformClick()

        Assert.True(Risposto(Risposta))
        Assert.Equal(3S, Main.nTra) : Assert.Equal(2S, Main.nCC)
        Assert.True(Main.DatiDaSalvare)
        ' ReDim Preserve may change only the last dimension, so the diagrams' second dimension
        ' grows to 2 while the first stays nTraMax.
        Assert.Equal(3, UBound(Main.Ltra)) : Assert.Equal(2, UBound(Main.Md, 2))
        ' Preserve keeps span 1's 4 m and q 10 from Trave.
        Assert.Equal(4.0!, Main.Ltra(1)) : Assert.Equal(10.0!, Main.Q1(1, 1))
        Assert.True(Forms.MomCad.LunghezzaTrattiToolStripMenuItem.Enabled)
        Assert.True(Forms.MomCad.CaricoEMomentiFlettentiToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub LunghezzaTrattiSalvaUnaLunghezzaATratto()
        Trave(0, 0, 0)
        Forms.LungFrm.Show()
        Assert.Equal(2, Forms.LungFrm.LungDgv.RowCount)
        Forms.LungFrm.LungDgv.Item(0, 0).Value = "4"
        ' The decimal comma is typed as a user would type it, and it must come back as 2.5.
        Forms.LungFrm.LungDgv.Item(0, 1).Value = "2,5"
        Forms.LungFrm.OkBtn.PerformClick()

        ' Ltra is used from index 1, so index 0 stays 0.
        Assert.Equal({0, 4.0!, 2.5!}, Main.Ltra)
        Assert.True(Main.DatiDaSalvare)
    End Sub

    <Fact>
    Public Sub CarichiEMomentiPerDiagrammaConUgualeEAttivanoIlDxf()
        Trave(0, 4, 5)
        Main.nCC = 2
        ' The arrays are made again without Preserve, so both diagrams start with every load and
        ' moment at zero.
        ReDim Main.Q1(Main.nTraMax, 2) : ReDim Main.Q2(Main.nTraMax, 2) : ReDim Main.Ms(Main.nTraMax, 2) : ReDim Main.Md(Main.nTraMax, 2)
        Forms.MomCad.AttivaMenu()
        ' With every load and moment zero, the DXF item stays off even though both lengths are
        ' set.
        Assert.False(Forms.MomCad.CreaFileDXFToolStripMenuItem.Enabled)

        Dim F = Forms.CarMomFrm
        F.Show()
        ' Column 0 feeds the load, column 1 Ms and column 2 Md, and row r is span r + 1.
        F.CarMomDgv.Item(0, 0).Value = "10"
        F.CarMomDgv.Item(2, 0).Value = "-20"
        F.CarMomDgv.Item(0, 1).Value = "10"
        ' Once the current cell moves, the "=" in span 2's Ms takes span 1's Md, here -20.
        F.CarMomDgv.Item(1, 1).Value = "="
        F.CarMomDgv.CurrentCell = F.CarMomDgv.Item(0, 1)
        Assert.Equal("-20", F.CarMomDgv.Item(1, 1).Value)
        F.ContaDiagrUd.Value = 2
        Assert.Equal("diagramma 2", F.NumDiagrLbl.Text)
        ' With a constant load, this one column sets both Q1 and Q2 of span 2 in diagram 2.
        F.CarMomDgv.Item(0, 1).Value = "5"
        F.OkBtn.PerformClick()

        Assert.Equal(10.0!, Main.Q1(1, 1)) : Assert.Equal(-20.0!, Main.Md(1, 1)) : Assert.Equal(-20.0!, Main.Ms(2, 1))
        ' Q1(1, 2) stays 0, so the switch did not copy diagram 1's values into diagram 2.
        Assert.Equal(5.0!, Main.Q1(2, 2)) : Assert.Equal(5.0!, Main.Q2(2, 2)) : Assert.Equal(0.0!, Main.Q1(1, 2))
        Assert.True(Main.DatiDaSalvare)
        Assert.True(Forms.MomCad.CreaFileDXFToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub CaricoCostanteELineareDisattivato()
        Main.CaricoLineare = True
        With Forms.MomCad
            .CostanteToolStripMenuItem.PerformClick()
            Assert.False(Main.CaricoLineare)
            Assert.True(.CostanteToolStripMenuItem.Checked)
            Assert.False(.LineareToolStripMenuItem.Checked)
            ' Choosing the constant load disables Lineare as well as unchecking it.
            Assert.False(.LineareToolStripMenuItem.Enabled)
        End With
    End Sub

    <Fact>
    Public Sub AnteprimaDisegnaIlDiagrammaCentratoEAncoraDopoIlRidimensionamento()
        ' 4 m with q 10 gives a midspan moment of 10 * 4 * 4 / 8 = 20 kNm.
        Trave(10, 4)
        Forms.CreaDxfFrm.Show()
        Forms.CreaDxfFrm.ScalaLTxt.Text = "50"
        Forms.CreaDxfFrm.ScalaMTxt.Text = "20"
        Dim Risposta = Quando(Function(F) F Is Forms.AnteprimaFrm, _
                              Sub(F)
                                  ControllaAnteprima(F)
                                  ' Growing the form checks that the picture is drawn again,
                                  ' centred and inside the new size.
                                  F.Size = New Size(F.Width + 200, F.Height + 100)
                                  ControllaAnteprima(F)
                                  F.Close()
                              End Sub)
        Forms.CreaDxfFrm.AnteprimaBtn.PerformClick()
        Assert.True(Risposto(Risposta))
    End Sub

    ''' <summary>
    ''' The axis (y 100) and the midspan point (x 200, y 100 - 20 kNm * 50 / 20) of one span of 4 m
    ''' with q 10 lie where the preview maps them, and no line reaches the visible picture's edge.
    ''' </summary>
    Private Sub ControllaAnteprima(ByVal F As Form)
        Dim Pic = Forms.AnteprimaFrm.PicGrafico
        Dim Immagine As New Bitmap(Pic.Width, Pic.Height)
        Pic.DrawToBitmap(Immagine, New Rectangle(0, 0, Pic.Width, Pic.Height))
        Dim Scuro = Function(X As Integer, Y As Integer) Immagine.GetPixel(X, Y).GetBrightness() < 0.5
        ' The picture can extend past the client area, so the edges are taken from the part that
        ' shows.
        Dim Visibile = Rectangle.Intersect(New Rectangle(Point.Empty, Pic.Size), F.ClientRectangle)
        For X = 0 To Pic.Width - 1
            For Y = 0 To Pic.Height - 1
                ' Dark pixels must keep off the first and last visible row and column, so a line
                ' clipped by the border fails.
                If Scuro(X, Y) Then Assert.True(X > 0 And Y > 0 And X < Visibile.Right - 1 And Y < Visibile.Bottom - 1, "linea al bordo: " & X & ", " & Y)
            Next
        Next
        ' The axis (y 100) and the midspan point (y 50) are 50 units apart, so each lies 25 units
        ' from the centre, turned into pixels here.
        Dim Metà = 25 / Main.ScalaLx / Main.ScalaPx
        Dim Px = CInt(Pic.Width / 2)
        ' y grows upward, so the axis sits above the centre, and the second pixel allows for
        ' rounding by one.
        Assert.True(Scuro(Px, CInt(Pic.Height / 2 - Metà)) Or Scuro(Px, CInt(Pic.Height / 2 - Metà) + 1), "asse")
        Assert.True(Scuro(Px, CInt(Pic.Height / 2 + Metà)) Or Scuro(Px, CInt(Pic.Height / 2 + Metà) - 1), "mezzeria")
    End Sub

    <Fact>
    Public Sub CreaDxfScriveLeLineeDelDiagramma()
        Trave(10, 4)
        Dim Dxf = Path.Combine(Cartella, "trave.dxf")
        Forms.CreaDxfFrm.Show()
        Forms.CreaDxfFrm.ScalaLTxt.Text = "50"
        Forms.CreaDxfFrm.ScalaMTxt.Text = "20"
        ' This is started before OK, since OK waits on the save dialog.
        Dim Risposta = ScegliFile(Dxf)
        Forms.CreaDxfFrm.OkBtn.PerformClick()

        Assert.True(Risposto(Risposta))
        Dim Linee = LineeDxf(Dxf)
        ' This is the moment axis, where 4 m become 400 units along y 100.
        Assert.Equal({0, 100, 400, 100}, Linee(0))
        ' At midspan x 200 the point is at y 100 - 20 * 50 / 20 = 50, within 0.01.
        Assert.Contains(Linee, Function(L) Math.Abs(L(2) - 200) < 0.01 And Math.Abs(L(3) - (100 - 20 * 50 / 20)) < 0.01)
        Assert.Equal(50.0!, Main.ScalaL) : Assert.True(Main.DatiDaSalvare)
    End Sub

    <Fact>
    Public Sub SalvaScriveIlFileDati()
        Trave(10, 4)
        Main.ScalaL = 50 : Main.ScalaM = 20 : Main.DatiDaSalvare = True
        Dim Cad = Path.Combine(Cartella, "trave.CAD")
        Dim NomeProposto As String = Nothing
        ' This timer only reads the proposed name; ScegliFile's timer then types the path and
        ' confirms.
        Dim Risposta = Quando(Function(F) F.GetType().Name = "DialogForm", Sub(F) NomeProposto = F.Controls.OfType(Of ComboBox)().First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text)
        Dim Salva = ScegliFile(Cad)
        Forms.MomCad.SalvaToolStripMenuItem1.PerformClick()

        Assert.True(Risposto(Risposta)) : Assert.True(Risposto(Salva))
        Assert.Equal("Dati.CAD", NomeProposto)
        Assert.Equal({" 1,  1", " 4", " 10,  10,  0,  0", " 50,  20, False,  0,  0"}, File.ReadAllLines(Cad))
        Assert.False(Main.DatiDaSalvare)
    End Sub

    <Fact>
    Public Sub ApriChiedeDiSalvareEPoiLeggeIlFileDati()
        Dim Cad = Path.Combine(Cartella, "due.CAD")
        ' These are spans of 4 and 5 m; in the order Q1, Q2, Ms, Md, span 1 has Md -20 and span 2
        ' has Ms -20.
        File.WriteAllLines(Cad, {"2, 1", "4, 5", "10, 10, 0, -20, 10, 10, -20, 0", "50, 20, True, 10, 3"})
        Trave(10, 4)
        Main.DatiDaSalvare = True
        ' Cancel on the save prompt stops the open, so nTra stays 1 and the data stay unsaved.
        Dim Annulla = Rispondi("Cancel"), Scelta = ScegliFile(Cad)
        Forms.MomCad.ApriToolStripMenuItem.PerformClick()
        Assert.True(Risposto(Scelta)) : Assert.True(Risposto(Annulla))
        Assert.Equal(1S, Main.nTra) : Assert.True(Main.DatiDaSalvare)

        ' No discards the unsaved data, and then the file is read.
        Dim No = Rispondi("No"), Risposta = ScegliFile(Cad)
        Forms.MomCad.ApriToolStripMenuItem.PerformClick()

        Assert.True(Risposto(Risposta)) : Assert.True(Risposto(No))
        Assert.Equal(Cad, Main.FileInp)
        Assert.Equal(2S, Main.nTra) : Assert.Equal(1S, Main.nCC)
        Assert.Equal({0, 4.0!, 5.0!}, Main.Ltra)
        Assert.Equal(-20.0!, Main.Md(1, 1)) : Assert.Equal(-20.0!, Main.Ms(2, 1)) : Assert.Equal(10.0!, Main.Q1(2, 1))
        Assert.Equal(50.0!, Main.ScalaL) : Assert.True(Main.DisegnaV) : Assert.Equal(3.0!, Main.DistV)
        Assert.True(Forms.MomCad.CreaFileDXFToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub NuovoChiedeDiSalvareEPoiCancellaIDati()
        Trave(10, 4)
        Main.DatiDaSalvare = True
        Dim Annulla = Rispondi("Cancel")
        Forms.MomCad.NuovoToolStripMenuItem.PerformClick()
        Assert.True(Risposto(Annulla))
        Assert.Equal(1S, Main.nTra)

        Dim No = Rispondi("No")
        Forms.MomCad.NuovoToolStripMenuItem.PerformClick()
        Assert.True(Risposto(No))
        ' No clears both counts and the changed flag, and with nTra at 0 the lengths menu goes
        ' off.
        Assert.Equal(0S, Main.nTra) : Assert.Equal(0S, Main.nCC)
        Assert.False(Main.DatiDaSalvare)
        Assert.False(Forms.MomCad.LunghezzaTrattiToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub EsciChiedeDiSalvareEAnnullaLasciaIlProgrammaAperto()
        Trave(10, 4)
        Main.DatiDaSalvare = True
        Dim Annulla = Rispondi("Cancel")
        Forms.MomCad.EsciToolStripMenuItem.PerformClick()

        Assert.True(Risposto(Annulla))
        ' Cancel keeps both the unsaved data and the main window.
        Assert.True(Main.DatiDaSalvare)
        Assert.True(Forms.MomCad.Visible)
    End Sub

    <Fact>
    Public Sub InformazioniMostraNomeEVersione()
        Dim Risposta = Quando(Function(F) F Is Forms.InfoFrm, _
                              Sub(F)
                                  Assert.Equal("MomCad", Forms.InfoFrm.ProgrLbl.Text)
                                  Assert.Equal(Main.Vers, Forms.InfoFrm.VersLbl.Text)
                                  Forms.InfoFrm.OkBtn.PerformClick()
                              End Sub)
        Forms.MomCad.InfoToolStripMenuItem.PerformClick()
        Assert.True(Risposto(Risposta))
    End Sub

End Class
