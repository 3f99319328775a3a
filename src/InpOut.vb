''' <summary>
''' Reads a text input file into a list of trimmed, non-empty values, and keeps two 1-based line
''' buffers (StrTesto) in Main: TxtInp, which is consumed one value at a time through the RigaCorr
''' cursor, and TxtOut, which is built up line by line and then written out by SalvaOutput. The
''' LeggiScrivi routines use a single call for both directions: with Leggi set they pull the next
''' value from TxtInp into the variable, otherwise they append the variable to TxtOut. Every read
''' goes through PrelevaStringa, whose shared Main.ER flag stays set once the input runs out, so
''' later reads return empty values.
''' </summary>
Module InpOut

    ''' <summary>
    ''' Fills InpDati from index 1 upward, leaving index 0 unused, and returns the count in NumDati.
    ''' Each line is cut at its first apostrophe, and the rest is split on commas.
    ''' </summary>
    Public Sub LeggiDati(ByVal FI As String, ByRef InpDati() As String, ByRef NumDati As Integer)

        Dim FN As Integer
        Dim DatiTot As String
        Dim PosVir, PosSep, PosVirg As Integer
        Dim c, DatoCorr As String
        Dim Doppio As Boolean
        Dim i As Integer

        FN = FreeFile()
        FileOpen(FN, FI, OpenMode.Input)
        NumDati = 0
        Do While Not EOF(FN)
            DatiTot = LineInput(FN)
            PosVir = InStr(DatiTot, "'")
            If PosVir > 0 Then DatiTot = Left(DatiTot, PosVir - 1)
            If False Then

                Doppio = False
                c = ""
                i = 0
                Do
                    i = 2
                    If Mid(DatiTot, i, 1) = """" Then Doppio = Not (Doppio)
                    If Not (Doppio) And Mid(DatiTot, i, 1) = " " Then
                        If Not c = "" Then c = c & ","
                        While i < Len(DatiTot)
                            If Mid(DatiTot, i + 1, 1) = " " Then
                                i = i + 1
                            Else
                                Exit While
                            End If
                        End While
                    Else
                        c = c & Mid(DatiTot, i, 1)
                    End If
                    If (i = Len(DatiTot)) Then Exit Do
                Loop
                DatiTot = c
            End If
            ' For example, the text 3, "a b", 5 gives three values: 3, then a b with the quotes
            ' and its inner space kept, then 5.
            Do While Len(DatiTot) > 0
                PosVirg = InStr(DatiTot, ",")
                PosSep = InStr(DatiTot, """")
                ' A value is treated as quoted only when a double quote comes before the first
                ' comma still in the text. Its end is the closing quote, and the text after it is
                ' skipped up to the next comma.
                If PosSep > 0 And PosSep < PosVirg Then
                    DatiTot = Right(DatiTot, Len(DatiTot) - PosSep)
                    PosSep = InStr(DatiTot, """")
                    If PosSep = 0 Then
                        DatoCorr = DatiTot
                        DatiTot = ""
                    Else
                        DatoCorr = Left(DatiTot, PosSep - 1)
                        PosVirg = InStr(PosSep, DatiTot, ",")
                        DatiTot = Right(DatiTot, Len(DatiTot) - System.Math.Max(PosVirg, PosSep))
                    End If
                Else
                    PosVirg = InStr(DatiTot, ",")
                    If PosVirg = 0 Then
                        DatoCorr = DatiTot
                        DatiTot = ""
                    Else
                        DatoCorr = Left(DatiTot, PosVirg - 1)
                        DatiTot = Right(DatiTot, Len(DatiTot) - PosVirg)
                    End If
                End If
                DatoCorr = Trim(DatoCorr)
                ' Empty pieces, such as those between two adjacent commas, are dropped and not
                ' counted.
                If Not DatoCorr = "" Then
                    NumDati = NumDati + 1
                    ReDim Preserve InpDati(NumDati)
                    InpDati(NumDati) = DatoCorr
                End If
            Loop
        Loop
        FileClose(FN)

    End Sub

    Public Sub AggiungiRiga(ByRef Txt As Main.StrTesto, ByVal Dato As String)
        Txt.NumRighe = Txt.NumRighe + 1
        ReDim Preserve Txt.Testo(Txt.NumRighe)
        Txt.Testo(Txt.NumRighe) = Dato
    End Sub

    ''' <summary>
    ''' Adds the value to the current last line, after a comma separator, so that one output line
    ''' can hold several values that LeggiDati later splits apart again.
    ''' </summary>
    Public Sub AggiungiRigaInCoda(ByRef Txt As Main.StrTesto, ByVal Dato As String)
        Txt.Testo(Txt.NumRighe) = Txt.Testo(Txt.NumRighe) & ", " & Dato
    End Sub

    Public Sub DecrementaRiga(ByRef Txt As Main.StrTesto, ByVal nDecr As Short, ByRef ER As Boolean)
        ' The Else belongs to the inner If. If the cursor would go below zero, ER is set. If ER is
        ' already set, nothing happens.
        If Not ER Then If Txt.RigaCorr >= nDecr Then Txt.RigaCorr = Txt.RigaCorr - nDecr Else ER = True
    End Sub

    ''' <summary>
    ''' Leaves Testo with only element 0 allocated. The first AggiungiRiga then grows the array and
    ''' fills index 1.
    ''' </summary>
    Public Sub ResetTesto(ByRef Txt As Main.StrTesto)
        ReDim Txt.Testo(0)
        Txt.NumRighe = 0
        Txt.RigaCorr = 0
    End Sub

    Public Sub SalvaOutput(ByVal Txt As Main.StrTesto, ByVal FO As String)
        Dim i As Integer
        Dim f As Short
        f = FreeFile()
        FileOpen(f, FO, OpenMode.Output)
        For i = 1 To Txt.NumRighe
            PrintLine(f, Txt.Testo(i))
        Next
        FileClose(f)
    End Sub

    Public Sub LeggiScriviBoolean(ByVal Leggi As Boolean, ByRef Var As Boolean, ByVal InCoda As Boolean)
        If Leggi Then
            ' Only the exact text True reads as True. Anything else, including the empty string
            ' returned after an error, gives False.
            If PrelevaStringa(Main.TxtInp, Main.ER) = "True" Then Var = True Else Var = False
        Else
            Dim TmpDato As String
            If Var Then TmpDato = "True" Else TmpDato = "False"
            If InCoda Then AggiungiRigaInCoda(Main.TxtOut, TmpDato) Else AggiungiRiga(Main.TxtOut, TmpDato)
        End If
    End Sub

    Public Sub LeggiScriviShort(ByVal Leggi As Boolean, ByRef Var As Short, ByVal InCoda As Boolean)
        If Leggi Then
            Var = Val(PrelevaStringa(Main.TxtInp, Main.ER))
        Else
            ' Str puts a leading space before non-negative numbers. VirgPunt turns any comma into
            ' a period, so a written number cannot split into two values when LeggiDati reads it
            ' back.
            If InCoda Then AggiungiRigaInCoda(Main.TxtOut, VirgPunt(Str(Var))) Else AggiungiRiga(Main.TxtOut, VirgPunt(Str(Var)))
        End If
    End Sub

    Public Sub LeggiScriviInteger(ByVal Leggi As Boolean, ByRef Var As Integer, ByVal InCoda As Boolean)
        If Leggi Then
            Var = Val(PrelevaStringa(Main.TxtInp, Main.ER))
        Else
            If InCoda Then AggiungiRigaInCoda(Main.TxtOut, VirgPunt(Str(Var))) Else AggiungiRiga(Main.TxtOut, VirgPunt(Str(Var)))
        End If
    End Sub

    Public Sub LeggiScriviSingle(ByVal Leggi As Boolean, ByRef Var As Single, ByVal InCoda As Boolean)
        If Leggi Then
            Var = Val(PrelevaStringa(Main.TxtInp, Main.ER))
        Else
            If InCoda Then AggiungiRigaInCoda(Main.TxtOut, VirgPunt(Str(Var))) Else AggiungiRiga(Main.TxtOut, VirgPunt(Str(Var)))
        End If
    End Sub

    Public Sub LeggiScriviDouble(ByVal Leggi As Boolean, ByRef Var As Double, ByVal InCoda As Boolean)
        If Leggi Then
            Var = Val(PrelevaStringa(Main.TxtInp, Main.ER))
        Else
            If InCoda Then AggiungiRigaInCoda(Main.TxtOut, VirgPunt(Str(Var))) Else AggiungiRiga(Main.TxtOut, VirgPunt(Str(Var)))
        End If
    End Sub

    Public Sub LeggiScriviString(ByVal Leggi As Boolean, ByRef Var As String, ByVal InCoda As Boolean)
        If Leggi Then
            Var = PrelevaStringa(Main.TxtInp, Main.ER)
        Else
            If InCoda Then AggiungiRigaInCoda(Main.TxtOut, Var) Else AggiungiRiga(Main.TxtOut, Var)
        End If
    End Sub

    Public Function VirgPuntN(ByVal V) As String
        VirgPuntN = VirgPunt(Str(V))
    End Function
    ''' <summary>
    ''' Copies S one character at a time and replaces each comma with a period. For example, 2,5
    ''' becomes 2.5, which Val can then parse.
    ''' </summary>
    Public Function VirgPunt(ByVal S As String) As String
        Dim SoloUn As String
        Dim iCar, FinCar As Short
        Dim StrAnsi As String
        If Len(S) = 0 Then
            VirgPunt = 0
        Else
            StrAnsi = ""
            For iCar = 1 To Len(S)
                SoloUn = Mid(S, iCar, 1)
                If SoloUn = "," Then SoloUn = "."
                StrAnsi = StrAnsi & SoloUn
            Next
            VirgPunt = StrAnsi
        End If
    End Function

    ''' <summary>
    ''' RigaCorr is the index of the last line consumed. Once ER is set, this function and all later
    ''' reads return an empty string without moving the cursor.
    ''' </summary>
    Public Function PrelevaStringa(ByRef Txt As Main.StrTesto, ByRef ER As Boolean) As String
        PrelevaStringa = ""
        If ER Then Exit Function
        If Txt.RigaCorr >= Txt.NumRighe Then
            ER = True : Exit Function
        Else
            Txt.RigaCorr = Txt.RigaCorr + 1
            PrelevaStringa = Txt.Testo(Txt.RigaCorr)
        End If
    End Function

    Public Function AncoraDati(ByVal Txt As Main.StrTesto, ByVal ReqDati As Integer) As Boolean
        ' Checks whether ReqDati lines are still unread. For example, with RigaCorr 3 and NumRighe
        ' 5, a request for 2 gives True and a request for 3 gives False.
        If Txt.RigaCorr + ReqDati > Txt.NumRighe Then AncoraDati = False Else AncoraDati = True
    End Function

End Module
