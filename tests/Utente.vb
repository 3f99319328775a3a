<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Acts as the user on the windows that the program opens and waits on (ShowDialog, MsgBox and
''' the file dialogs): a timer, run by that window's own message loop, finds it and answers it.
''' </summary>
Module Utente

    Public Function Quando(ByVal Cerca As Func(Of Form, Boolean), ByVal Azione As Action(Of Form)) As Timer
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               Dim Trovata = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(F) F.Visible AndAlso Cerca(F))
                               If Trovata Is Nothing Then Exit Sub
                               T.Stop()
                               Azione(Trovata)
                           End Sub
        T.Start()
        Return T
    End Function

    ''' <summary>Answers the next message box with the button that reads Tasto.</summary>
    Public Function Rispondi(ByVal Tasto As String) As Timer
        Return Quando(Function(F) F.GetType().Name.Contains("MessageBox"), Sub(F) Pulsante(F, Tasto).PerformClick())
    End Function

    ''' <summary>Types Percorso as the file name of the next open or save dialog and confirms it.</summary>
    Public Function ScegliFile(ByVal Percorso As String) As Timer
        Return Quando(Function(F) F.GetType().Name = "DialogForm", _
                      Sub(F)
                          Controlli(F).OfType(Of ComboBox)().First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Percorso
                          Dim Conferma = If(Pulsante(F, "Save"), Pulsante(F, "Open"))
                          Conferma.PerformClick()
                      End Sub)
    End Function

    ''' <summary>True when the window that T waited for came and was answered.</summary>
    Public Function Risposto(ByVal T As Timer) As Boolean
        Risposto = Not T.Enabled
        T.Dispose()
    End Function

    Private Function Pulsante(ByVal F As Form, ByVal Testo As String) As Button
        Return Controlli(F).OfType(Of Button)().FirstOrDefault(Function(B) B.Text.Replace("&", "") = Testo)
    End Function

    Private Function Controlli(ByVal C As Control) As IEnumerable(Of Control)
        Return C.Controls.Cast(Of Control)().SelectMany(Function(Figlio) {Figlio}.Concat(Controlli(Figlio)))
    End Function

End Module

''' <summary>
''' Each test starts from a new session: no window but a new main window, and no data.
''' </summary>
Public MustInherit Class ProvaMomCad

    Friend ReadOnly Forms As MomCad_2012.My.MyProject.MyForms = MomCad_2012.My.MyProject.Forms
    Protected ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "MomCad" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        For Each F In Application.OpenForms.Cast(Of Form)().ToList()
            F.Dispose()
        Next
        Main.nTra = 0 : Main.nCC = 0 : Main.ER = False : Main.DatiDaSalvare = False
        ReDim Main.Ltra(0) : ReDim Main.Q1(Main.nTraMax, 0) : ReDim Main.Q2(Main.nTraMax, 0) : ReDim Main.Ms(Main.nTraMax, 0) : ReDim Main.Md(Main.nTraMax, 0)
        Main.ScalaL = 0 : Main.ScalaM = 0 : Main.DisegnaV = False : Main.ScalaV = 0 : Main.DistV = 0
        Main.FileInp = "" : Main.CaricoLineare = False
        Directory.CreateDirectory(Cartella)
        Forms.MomCad.Show()
    End Sub

    ''' <summary>One load diagram with the uniform load Q on every span of the given lengths.</summary>
    Protected Sub Trave(ByVal Q As Single, ByVal ParamArray Lunghezze() As Single)
        Main.nTra = Lunghezze.Length : Main.nCC = 1
        ReDim Main.Ltra(Main.nTra) : ReDim Main.Q1(Main.nTraMax, 1) : ReDim Main.Q2(Main.nTraMax, 1) : ReDim Main.Ms(Main.nTraMax, 1) : ReDim Main.Md(Main.nTraMax, 1)
        For i = 1 To Main.nTra
            Main.Ltra(i) = Lunghezze(i - 1) : Main.Q1(i, 1) = Q : Main.Q2(i, 1) = Q
        Next
        Forms.MomCad.AttivaMenu()
    End Sub

    ''' <summary>The LINE entities of a DXF file, each as x1, y1, x2, y2.</summary>
    Protected Function LineeDxf(ByVal NomeFile As String) As List(Of Single())
        Dim Righe = File.ReadAllLines(NomeFile)
        LineeDxf = New List(Of Single())
        For i = 0 To Righe.Length - 1
            If Righe(i) = "LINE" Then LineeDxf.Add({Val(Righe(i + 4)), Val(Righe(i + 6)), Val(Righe(i + 8)), Val(Righe(i + 10))})
        Next
    End Function

End Class
