''' <summary>
''' The rules, branches and error paths that the jobs rest on.
''' </summary>
Public Class RegoleTests
    Inherits ProvaMomCad

    <Fact>
    Public Sub LeggiDati_DivideAVirgolaTieneLeVirgoleTraVirgolettePerdeCommentiECampiVuoti()
        Dim Cad = Path.Combine(Cartella, "campi.CAD")
        File.WriteAllLines(Cad, {"1, ""a,b"" x, 3 ' commento, 9", ",,4,"})
        Dim Dati() As String = Nothing, NumDati As Integer

        InpOut.LeggiDati(Cad, Dati, NumDati)

        Assert.Equal(4, NumDati)
        Assert.Equal({"1", "a,b", "3", "4"}, Dati.Skip(1))
    End Sub

    <Fact>
    Public Sub PrelevaStringa_OltreLaFineDaVuotoEResta()
        Dim Testo As Main.StrTesto, ER As Boolean
        InpOut.ResetTesto(Testo)
        InpOut.AggiungiRiga(Testo, "7")

        Assert.Equal("7", InpOut.PrelevaStringa(Testo, ER))
        ' Past the end, the call gives an empty string and sets ER.
        Assert.Equal("", InpOut.PrelevaStringa(Testo, ER))
        Assert.True(ER)
        InpOut.AggiungiRiga(Testo, "8")
        ' A line added after that is not reached, and the call still gives an empty string.
        Assert.Equal("", InpOut.PrelevaStringa(Testo, ER))
    End Sub

    <Fact>
    Public Sub VirgPunt_VuotoDaZeroELaVirgolaDiventaPunto()
        ' An empty box reads as 0, so DatGenFrm turns an empty count into 0 and rejects it.
        Assert.Equal("0", InpOut.VirgPunt(""))
        Assert.Equal("2.5", InpOut.VirgPunt("2,5"))
    End Sub

    <Fact>
    Public Sub AttivaMenu_IlDxfVuoleUnCaricoETutteLeLunghezze()
        Trave(0, 4, 5)
        Assert.True(Forms.MomCad.LunghezzaTrattiToolStripMenuItem.Enabled)
        Assert.False(Forms.MomCad.CreaFileDXFToolStripMenuItem.Enabled)
        ' A moment alone, without any load, is enough to turn the DXF item on.
        Main.Md(2, 1) = -10
        Forms.MomCad.AttivaMenu()
        Assert.True(Forms.MomCad.CreaFileDXFToolStripMenuItem.Enabled)
        ' One zero length turns the DXF item off again, whatever the loads.
        Main.Ltra(2) = 0
        Forms.MomCad.AttivaMenu()
        Assert.False(Forms.MomCad.CreaFileDXFToolStripMenuItem.Enabled)
        Main.nCC = 0
        Forms.MomCad.AttivaMenu()
        Assert.False(Forms.MomCad.CaricoEMomentiFlettentiToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub DatGenFrm_ConteggiErratiDannoUnAvvisoEAnnullaNonCambiaNulla()
        Trave(10, 4)
        Dim F = Forms.DatGenFrm
        F.Show()
        ' Each pair trips one check: nTra 0 is below 1, 51 is meant to exceed nTraMax, and an
        ' empty nCC reads as 0.
        For Each Conteggi In {({"0", "1"}), ({"51", "1"}), ({"2", ""})}
            F.nTraTxt.Text = Conteggi(0) : F.nCCTxt.Text = Conteggi(1)
            ' This is started before each click, since the MsgBox waits; Exit Sub then keeps the
            ' dialog open.
            Dim Avviso = Rispondi("OK")
            F.OkBtn.PerformClick()
            Assert.True(Risposto(Avviso))
            Assert.True(F.Visible)
        Next
        F.EscBtn.PerformClick()

        ' The checks come before Assegna, so no count is stored and nothing is marked as changed.
        Assert.Equal(1S, Main.nTra) : Assert.Equal(1S, Main.nCC)
        Assert.False(Main.DatiDaSalvare)
    End Sub

    <Fact>
    Public Sub LungFrm_UnaLunghezzaVuotaDaUnAvvisoENonSalvaNulla()
        Trave(0, 4, 5)
        Forms.LungFrm.Show()
        Forms.LungFrm.LungDgv.Item(0, 0).Value = "6"
        ' One empty length blocks the whole save, so span 1 keeps 4 even though 6 was typed.
        Forms.LungFrm.LungDgv.Item(0, 1).Value = ""
        Dim Avviso = Rispondi("OK")
        Forms.LungFrm.OkBtn.PerformClick()

        Assert.True(Risposto(Avviso))
        Assert.True(Forms.LungFrm.Visible)
        Assert.Equal({0, 4.0!, 5.0!}, Main.Ltra)
    End Sub

    <Fact>
    Public Sub LungFrmECarMomFrm_AnnullaDalMenuNonCambiaNulla()
        Trave(10, 4, 5)
        Dim Errore As Exception = Nothing
        Dim Annulla = Sub(Griglia As DataGridView, Esc As Button)
                          Griglia.Item(0, 0).Value = "9"
                          ' The click runs inside a timer tick, so any exception is kept for the
                          ' assert below instead of being thrown there.
                          Try
                              Esc.PerformClick()
                          Catch Ex As Exception
                              Errore = Ex
                          End Try
                      End Sub
        Dim Risposta = Quando(Function(F) F Is Forms.LungFrm, Sub(F) Annulla(Forms.LungFrm.LungDgv, Forms.LungFrm.EscBtn))
        Forms.MomCad.LunghezzaTrattiToolStripMenuItem.PerformClick()
        Assert.True(Risposto(Risposta))
        Risposta = Quando(Function(F) F Is Forms.CarMomFrm, Sub(F) Annulla(Forms.CarMomFrm.CarMomDgv, Forms.CarMomFrm.EscBtn))
        Forms.MomCad.CaricoEMomentiFlettentiToolStripMenuItem.PerformClick()
        Assert.True(Risposto(Risposta))

        Assert.Null(Errore)
        ' A cell edited and then cancelled leaves the lengths, the loads and the changed flag as
        ' Trave set them.
        Assert.Equal({0, 4.0!, 5.0!}, Main.Ltra)
        Assert.Equal(10.0!, Main.Q1(1, 1))
        Assert.False(Main.DatiDaSalvare)
    End Sub

    <Fact>
    Public Sub CreaDxfFrm_UnaScalaNonPositivaDaUnAvvisoENonScriveNulla()
        Trave(10, 4)
        Dim F = Forms.CreaDxfFrm
        F.Show()
        F.ScalaMTxt.Text = "20"
        Dim Avviso = Rispondi("OK")
        F.OkBtn.PerformClick()
        Assert.True(Risposto(Avviso))

        F.ScalaLTxt.Text = "50"
        F.DiagrTaglioChB.Checked = True
        ' With the shear diagram on, a zero shear scale warns even though both other scales are
        ' valid.
        F.ScalaVTxt.Text = "0"
        Avviso = Rispondi("OK")
        F.OkBtn.PerformClick()
        Assert.True(Risposto(Avviso))

        Assert.True(F.Visible)
        Assert.Equal(0.0!, Main.ScalaL)
        Assert.False(Main.DatiDaSalvare)
    End Sub

    <Fact>
    Public Sub CreaDxf_LaLineaDelTaglioAlloAppoggioIncontraLaCurvaSenzaArrotondare()
        ' One span of 5 m with q = 5: the end shears are +-12.5 kN, drawn at 50 / 10 units a kN
        ' from the shear axis, 2 cm * 50 below the moment axis (y 100).
        Trave(5, 5)
        Dim Dxf = Path.Combine(Cartella, "taglio.dxf")
        Dim F = Forms.CreaDxfFrm
        F.Show()
        F.ScalaLTxt.Text = "50" : F.ScalaMTxt.Text = "20"
        F.DiagrTaglioChB.Checked = True
        F.ScalaVTxt.Text = "10" : F.DistVTxt.Text = "2"
        Dim Risposta = ScegliFile(Dxf)
        F.OkBtn.PerformClick()

        Assert.True(Risposto(Risposta))
        Dim Linee = LineeDxf(Dxf)
        ' The support line rises from the shear axis at y 0 (100 - 2 * 50) to 12.5 * 5 = 62.5.
        Assert.Contains({0, 0, 0, 62.5!}, Linee)
        Assert.Contains({500, 0, 500, -62.5!}, Linee)
        ' The values are compared exactly, so the shear curve must start at the very point where
        ' the support line ends.
        Assert.Contains(Linee, Function(L) L(0) = 0 And L(1) = 62.5!)
    End Sub

    <Fact>
    Public Sub LeggiScriviDati_UnFileBuonoDopoUnoCortoSiLeggeIntero()
        Dim Corto = Path.Combine(Cartella, "corto.CAD"), Buono = Path.Combine(Cartella, "buono.CAD")
        File.WriteAllLines(Corto, {"1, 1", "4"})
        File.WriteAllLines(Buono, {"1, 1", "6", "8, 8, 0, 0", "50, 20, False, 0, 0"})
        Main.FileInp = Corto
        Forms.MomCad.LeggiScriviDati(True)

        Main.FileInp = Buono
        ' Whatever the short read left behind must not stop or cut short this read.
        Forms.MomCad.LeggiScriviDati(True)

        ' All four lines of the good file arrive: length 6, load 8 and ScalaM 20.
        Assert.Equal({0, 6.0!}, Main.Ltra)
        Assert.Equal(8.0!, Main.Q1(1, 1))
        Assert.Equal(20.0!, Main.ScalaM)
    End Sub

End Class
