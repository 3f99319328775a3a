''' <summary>
''' Holds the program-wide state shared by the forms and modules: the input and output text buffers
''' with the ER error flag, the segment count nTra with its lengths Ltra, and the 2-D arrays and
''' scale values. It also holds small helpers for comparing and assigning values, splitting file
''' names from their paths, and removing grid rows.
''' </summary>
Module Main

    Public Const Vers As String = "versione 3.3.b del 05.14"
    Public Formatta As Boolean = True
    Public CaricoLineare As Boolean = False
    ''' <summary>
    ''' Line buffer whose lines are stored in Testo(1..NumRighe). RigaCorr is the read cursor, equal
    ''' to the index of the last line consumed, and 0 before any read.
    ''' </summary>
    Public Structure StrTesto
        Public NumRighe As Integer
        Public RigaCorr As Integer
        Public Testo() As String
    End Structure
    Public TxtInp, TxtOut As StrTesto
    Public ER As Boolean
    Public Const nTraMax As Integer = 50
    Public FileInp, FileOut, FileDxf As String
    Public nTra, nCC As Short
    Public Ltra() As Single
    Public Q1(,), Q2(,), Ms(,), Md(,) As Single
    Public ScalaPx As Single = 0.2, ScalaPy As Single = 0.2, ScalaL, ScalaM As Single
    Public DisegnaV As Boolean, ScalaV As Single, DistV As Single
    Public TmpQ(,), TmpMs(,), TmpMd(,) As Single
    Public DatiDaSalvare As Boolean
    Public nDiagr As Short, ScalaLx, ScalaLy As Single, PixW, PixH As Integer
    Public nLin As Integer
    Public x1a(), y1a(), x2a(), y2a() As Single


    ''' <summary>
    ''' Uses late-bound comparison. Modificato is only ever set to True here, never cleared, so it
    ''' records whether any of a series of calls changed a value.
    ''' </summary>
    Public Sub Assegna(ByRef Var As Object, ByVal TmpVar As Object, ByRef Modificato As Object)

        If Var = TmpVar Then
        Else
            Var = TmpVar : Modificato = True
        End If

    End Sub

    Public Function NomeFileConEst(ByVal NF As String) As String

        'procedura che da <NF> con il suo percorso, toglie percorso, restituisce solo nome file con estensione

        Dim PosBS, LenNF As Short, isBS As Boolean
        Dim S As String

        LenNF = Len(NF)
        ' Reversing the path makes InStr find the last backslash. For example, C:\d\a.txt gives
        ' PosBS=6 and returns a.txt. A path that ends in a backslash returns an empty string.
        PosBS = InStr(RevStringa(NF), "\")
        NomeFileConEst = ""
        If PosBS = 0 Then
            NomeFileConEst = NF
        Else
            If PosBS > 1 Then NomeFileConEst = Right$(NF, PosBS - 1)
        End If

    End Function

    Public Function NomeFileSenzaEst(ByVal NF As String) As String

        Dim PosDot, LenNF As Short, isPT As Boolean
        Dim S As String

        S = NomeFileConEst(NF)
        LenNF = Len(S)
        ' Splits at the first dot, so a.b.txt gives a. A name that starts with a dot gives an
        ' empty string.
        PosDot = InStr(S, ".")
        NomeFileSenzaEst = ""
        If PosDot = 0 Then NomeFileSenzaEst = S
        If PosDot > 1 Then NomeFileSenzaEst = Left$(S, PosDot - 1)

    End Function

    Public Function RevStringa(ByVal Str As String) As String

        Dim iCr, LenStr As Short

        LenStr = Len(Str)
        RevStringa = ""
        For iCr = 1 To LenStr
            RevStringa = RevStringa & Mid(Str, LenStr + 1 - iCr, 1)
        Next

    End Function

    Public Function Val_Null(ByVal V) As String

        ' Zero and non-numeric input both return an empty string.
        If Val(V) = 0 Then Val_Null = "" Else Val_Null = Format(V, "")

    End Function

    Public Sub EliminaRighe(ByRef DGV As DataGridView, ByVal nRighe As Short)

        Dim iRig As Short

        ' Always removes the top row, so the grid must hold at least nRighe rows.
        For iRig = 0 To nRighe - 1
            DGV.Rows.RemoveAt(0)
        Next

    End Sub

End Module
