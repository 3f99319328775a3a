Module Grafica

    ''' <summary>
    ''' Smallest of V(Primo..Ultimo).
    ''' </summary>
    Public Function Min1(ByVal Primo As Integer, ByVal Ultimo As Integer, ByVal V() As Single) As Single
        Dim i As Integer
        Min1 = V(Primo)
        For i = Primo + 1 To Ultimo
            If V(i) < Min1 Then Min1 = V(i)
        Next
    End Function

    ''' <summary>
    ''' Largest of V(Primo..Ultimo).
    ''' </summary>
    Public Function Max1(ByVal Primo As Integer, ByVal Ultimo As Integer, ByVal V() As Single) As Single
        Dim i As Integer
        Max1 = V(Primo)
        For i = Primo + 1 To Ultimo
            If V(i) > Max1 Then Max1 = V(i)
        Next
    End Function

    ''' <summary>
    ''' Drawing units per paper unit at which the box Xmin..Xmax, Ymin..Ymax fills at most 80% of
    ''' the PixW x PixH picture on each axis, so that the drawing keeps a margin all round.
    ''' </summary>
    Public Function AutoScaleL(ByVal Xmin As Double, ByVal Xmax As Double, _
                               ByVal Ymin As Double, ByVal Ymax As Double) As Single
        Const Riempimento As Double = 0.8
        AutoScaleL = Math.Max((Xmax - Xmin) / (PixW * ScalaPx), (Ymax - Ymin) / (PixH * ScalaPy)) / Riempimento
    End Function

    ''' <summary>
    ''' Draws lines 1 to nLin; the point (x, y) goes to pixel (OriginePx.X + x / ScalaLx / ScalaPx,
    ''' OriginePx.Y - y / ScalaLy / ScalaPy), so y grows upward as in the DXF.
    ''' </summary>
    Public Sub DisegnaInsiemeLinee(ByVal e As PaintEventArgs, ByVal nLin As Integer, _
                                   ByVal x1a() As Single, ByVal y1a() As Single, _
                                   ByVal x2a() As Single, ByVal y2a() As Single, ByVal OriginePx As Point)
        Dim i As Integer
        For i = 1 To nLin
            e.Graphics.DrawLine(Pens.Black, OriginePx.X + x1a(i) / ScalaLx / ScalaPx, OriginePx.Y - y1a(i) / ScalaLy / ScalaPy, _
                                OriginePx.X + x2a(i) / ScalaLx / ScalaPx, OriginePx.Y - y2a(i) / ScalaLy / ScalaPy)
        Next
    End Sub

End Module
