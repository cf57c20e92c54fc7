' Plots 6000 turbulent wind speed samples of one column as a line graph inside GrafPicBox.
' TipoResp 2 plots the full speed around its mean, and TipoResp 3 plots the turbulence-only series
' around zero. Load copies the selection from ResultTablasForm, and Paint then reads the series
' and their scale values from ARMAFormMdi. Paint draws the grids, title bar, curve and five axis
' labels into an off-screen buffer before showing it. Closed sets ResultTablasForm.G4 back to
' False.
Imports System.Drawing.Drawing2D

Public Class Graf4Form
    ' The column and kind of series (TipoResp 2 or 3) that this window was opened with; Load
    ' takes them from ResultTablasForm, whose own values change with the next graph.
    Private ColSelec, TipoResp As Integer

    Private Sub Graf4Form_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ResultTablasForm.G4 = False
    End Sub

    Private Sub Graf4Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ColSelec = ResultTablasForm.ColSelec
        TipoResp = ResultTablasForm.TipoResp
        ' Any TipoResp other than 2 or 3 keeps the designer title, and Paint then fills neither
        ' the series nor the axis labels.
        If ResultTablasForm.TipoResp = 2 Then
            Me.Text = "Gráfica VVT en el GL" & ResultTablasForm.ColSelec
        ElseIf ResultTablasForm.TipoResp = 3 Then
            Me.Text = "Gráfica VVTsT en el GL" & ResultTablasForm.ColSelec
        End If
    End Sub

    Private Sub GrafPicBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GrafPicBox.Paint

        Dim alto As Single = GrafPicBox.Height
        Dim ancho As Single = GrafPicBox.Width
        ' Every drawing call below goes to this buffer instead of to e.Graphics. Render shows the
        ' finished picture at once, which avoids flicker while the many lines are drawn.
        Dim contexto As BufferedGraphicsContext = BufferedGraphicsManager.Current
        Dim bufferGrafico As BufferedGraphics = contexto.Allocate(e.Graphics, GrafPicBox.ClientRectangle)

        bufferGrafico.Graphics.SmoothingMode = SmoothingMode.HighQuality
        ' Me.ClientRectangle belongs to the form, but only the part inside the buffer, the picture
        ' box client area, is painted.
        bufferGrafico.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(230, 230, 230)), Me.ClientRectangle)

        ' This dark 80x180 block at the top left is the panel behind the y-axis labels drawn at
        ' the end.
        bufferGrafico.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, 80, 180)

        ' The Single bound is converted to Integer with banker's rounding, so a height of 205
        ' gives 20 lines and a height of 215 gives 22.
        For i As Integer = 1 To (alto / 10)
            bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), 0, (i * 10), ancho, (i * 10))
        Next

        For i As Integer = 1 To (ancho / 10)
            bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), (i * 10), 0, (i * 10), alto)
        Next

        ' These lighter lines fall every 50 px, counted up from the bottom. For a height of 200, i
        ' takes the values 19, 14, 9 and 4, giving y = 190, 140, 90 and 40.
        For i As Integer = (alto / 10) - 1 To 1 Step -5
            bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), 0, (i * 10), ancho, (i * 10))
        Next

        For i As Integer = 1 To (ancho / 10) Step 5
            bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), (i * 10), 0, (i * 10), alto)
        Next

        ' This grid repeats the 10 px grid inside the dark label panel, ending at x=79 and y=180
        ' so that it stays within the 80x180 block.
        For i As Integer = 1 To 18
            bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), 0, (i * 10), 79, (i * 10))
        Next

        For i As Integer = 1 To 7
            bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), (i * 10), 0, (i * 10), 180)
        Next

        ' With i = 4, 7, 10, 13 and 16 these lines lie at y = 40, 70, 100, 130 and 160, the same
        ' heights as the five axis labels and their curve levels.
        For i As Integer = 4 To 16 Step 3
            bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), 0, (i * 10), 79, (i * 10))
        Next

        ' Step 5 starting from 4 stops after one pass, so only x=40 is drawn.
        For i As Integer = 4 To 7 Step 5
            bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), (i * 10), 0, (i * 10), 180)
        Next

        ' The title bar is filled after the grids so that it covers their top 20 px.
        bufferGrafico.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, ancho, 20)
        bufferGrafico.Graphics.DrawRectangle(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 0, ancho - 1, alto - 1)
        bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 20, ancho - 1, 20)
        bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), 100, 20, ancho - 1, 20)

        ' These bars frame the plot area. The curve's x positions do not depend on the width: 0.14
        ' * 5999 + 90 gives about 930, so the data always spans x from 90 to 930.
        bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2), 90, 22, 90, alto - 2)
        bufferGrafico.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2), ancho - 10, 22, ancho - 10, alto - 2)

        Dim FuenteLeyenda As New Font("Arial Narrow", 10.5, FontStyle.Bold Or FontStyle.Italic)
        Dim FuenteValores As New Font("Arial Narrow", 11)

        If TipoResp = 2 Then
            ' Subtracting half the font height centres the text on y=10, the middle of the 20 px
            ' title bar.
            bufferGrafico.Graphics.DrawString("V. Vient. (m/s)", FuenteLeyenda, Brushes.Yellow, 2, 10 - (FuenteLeyenda.Height / 2))
            bufferGrafico.Graphics.DrawString("Velocidades de Viento Turbulento en el GL " & ColSelec & _
                                              "   (6000 Puntos)", FuenteLeyenda, Brushes.Yellow, 90, 10 - (FuenteLeyenda.Height / 2))
        ElseIf TipoResp = 3 Then
            bufferGrafico.Graphics.DrawString("V. Vient. (m/s)", FuenteLeyenda, Brushes.Yellow, 2, 10 - (FuenteLeyenda.Height / 2))
            bufferGrafico.Graphics.DrawString("Velocidades de Viento Turbulento, sólo Turbulencia, en el GL " & ColSelec & _
                                              "   (6000 Puntos)", FuenteLeyenda, Brushes.Yellow, 90, 10 - (FuenteLeyenda.Height / 2))
        End If

        Dim LapizPerfil As Pen = Pens.DarkCyan
        ' Element i corresponds to sample i + 1, because the series arrays are read starting at
        ' index 1.
        Dim puntos(5999) As Point

        If TipoResp = 2 Then
            For i2 As Integer = 0 To 5999
                ' The value is scaled around y=100, with VelVientoTurbMAX mapping to 70 px. For
                ' example, with a mean of 8, a maximum of 2 and a sample of 9.5, the ratio is 0.75
                ' and y = 100 - 52.5 = 47.5. This is stored as 48 when converted to Integer.
                puntos(i2) = New Point(0.14 * i2 + 90, 100 - (70 * ((ARMAFormMdi.VelVientoTurb(ColSelec, i2 + 1) - ARMAFormMdi.VelVientoMedia(ColSelec)) / ARMAFormMdi.VelVientoTurbMAX(ColSelec))))
            Next
        ElseIf TipoResp = 3 Then
            For i3 As Integer = 0 To 5999
                ' No mean is subtracted here, so a zero sample lies on y=100.
                puntos(i3) = New Point(0.14 * i3 + 90, 100 - (70 * (ARMAFormMdi.VelVientoSoloTurb(ColSelec, i3 + 1) / ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec))))
            Next
        End If

        ' A tension of 0 joins the 6000 points with straight segments instead of a smoothed
        ' spline.
        bufferGrafico.Graphics.DrawCurve(LapizPerfil, puntos, 0)

        Dim StrValores As String

        If TipoResp = 2 Then

            ' Each label is centred horizontally on x=38 using its typographic width. Its y of 98
            ' minus half the font height puts it about level with the y=100 zero line of the
            ' curve.
            StrValores = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 98 - (FuenteValores.Height / 2))

            ' A value of mean + 6/7 of the maximum maps to 100 - 70 * 6/7 = 40 px, so this label
            ' at y=38 marks that level. For example, a mean of 8 and a maximum of 2.1 give 9.8.
            StrValores = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + (ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (6 / 7)), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 38 - (FuenteValores.Height / 2))

            StrValores = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + (ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (3 / 7)), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 68 - (FuenteValores.Height / 2))

            StrValores = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - (ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (3 / 7)), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 128 - (FuenteValores.Height / 2))

            StrValores = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - (ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (6 / 7)), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 158 - (FuenteValores.Height / 2))

        ElseIf TipoResp = 3 Then

            ' The turbulence-only series is centred on zero, so the middle label is fixed at 0.
            StrValores = 0
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 98 - (FuenteValores.Height / 2))

            StrValores = Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (6 / 7), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 38 - (FuenteValores.Height / 2))

            StrValores = Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (3 / 7), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 68 - (FuenteValores.Height / 2))

            ' The lower labels are the negatives of the upper ones, so the axis is symmetric
            ' around the zero line.
            StrValores = Math.Round(-(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (3 / 7)), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 128 - (FuenteValores.Height / 2))

            StrValores = Math.Round(-(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (6 / 7)), 3)
            bufferGrafico.Graphics.DrawString(StrValores, FuenteValores, Brushes.Yellow, 38 - _
                (bufferGrafico.Graphics.MeasureString(StrValores, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2), 158 - (FuenteValores.Height / 2))

        End If

        ' Render copies the finished buffer to e.Graphics, and only then are the buffer and both
        ' fonts disposed.
        bufferGrafico.Render()
        bufferGrafico.Dispose()
        FuenteLeyenda.Dispose()
        FuenteValores.Dispose()

    End Sub

End Class
