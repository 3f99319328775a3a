''' <summary>
''' Previews a set of line segments, scaled to fit a picture box that stays 20 pixels smaller than
''' the form. Load and resize trigger a repaint. The Paint handler takes the bounding box of both
''' endpoints of segments 1 to nLin, picks one scale for both axes and centres the box midpoint
''' before drawing through DisegnaInsiemeLinee.
''' </summary>
Public Class AnteprimaFrm

    Private Sub AnteprimaFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PicGrafico.Width = Me.Width - 20
        PicGrafico.Height = Me.Height - 20
        Call AggiornaImmagine()
    End Sub

    Private Sub AnteprimaFrm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        PicGrafico.Width = Me.Width - 20
        PicGrafico.Height = Me.Height - 20
        Call AggiornaImmagine()
    End Sub

    Private Sub PicGrafico_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicGrafico.Paint
        Dim OriginePx As Point
        Dim Xmin As Double
        Dim Xmax As Double
        Dim Ymin As Double
        Dim Ymax As Double
        Dim VX As Double
        Dim VY As Double

        PixW = PicGrafico.Width
        PixH = PicGrafico.Height

        Xmin = Math.Min(Min1(1, nLin, x1a), Min1(1, nLin, x2a))
        Xmax = Math.Max(Max1(1, nLin, x1a), Max1(1, nLin, x2a))
        Ymin = Math.Min(Min1(1, nLin, y1a), Min1(1, nLin, y2a))
        Ymax = Math.Max(Max1(1, nLin, y1a), Max1(1, nLin, y2a))

        VX = (Xmax + Xmin) / 2.0
        VY = (Ymax + Ymin) / 2.0

        ScalaLx = AutoScaleL(Xmin, Xmax, Ymin, Ymax)
        ' One scale for both axes keeps the drawing's aspect ratio.
        ScalaLy = ScalaLx

        ' With VX=10, ScalaLx=ScalaPx=1 and PixW=200, the origin lands at 90 pixels, so the
        ' midpoint falls at the centre. Y takes the opposite sign because screen Y grows downward.
        OriginePx.X = (-VX / ScalaLx / ScalaPx) + PixW / 2
        OriginePx.Y = (VY / ScalaLy / ScalaPy) + PixH / 2

        DisegnaInsiemeLinee(e, nLin, x1a, y1a, x2a, y2a, OriginePx)
    End Sub

    Private Sub AggiornaImmagine()
        ' Hiding and reshowing the box makes it repaint, which reruns the Paint handler.
        PicGrafico.Visible = False
        PicGrafico.Visible = True
    End Sub
End Class
