''' <summary>
''' Plots one 6000-sample wind velocity series, taken from ARMAFormMdi's arrays for one column, as a
''' line inside a picture box. Load copies the column and the series kind from ResultTablasForm and
''' sets the window title. Every Paint then rebuilds the whole picture in an off-screen buffer,
''' using those copies rather than ResultTablasForm's current values. Kind 2 plots each sample minus
''' the column mean, and kind 3 plots the stored turbulence-only values. Both are scaled by the
''' matching maximum, so the curve spans y 30 to 170 around a centre line at 100. Closing the window
''' sets ResultTablasForm.G5 back to False.
''' </summary>
Public Class Graf5Form
    ' The column and kind of series (TipoResp 2 or 3) that this window was opened with; Load
    ' takes them from ResultTablasForm, whose own values change with the next graph.
    Private ColSelec, TipoResp As Integer

    ''' <summary>
    ''' This runs however the window is closed, so ResultTablasForm.G5 is False after every close of
    ''' this window.
    ''' </summary>
    Private Sub Graf5Form_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ResultTablasForm.G5 = False
    End Sub

    Private Sub Graf5Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ColSelec = ResultTablasForm.ColSelec
        TipoResp = ResultTablasForm.TipoResp
        ' The title depends on the series kind, and for any TipoResp other than 2 or 3 it is left
        ' unchanged. ResultTablasForm is read directly here, and during Load its values equal the
        ' copies just taken.
        If ResultTablasForm.TipoResp = 2 Then
            Me.Text = "Gráfica VVT en el GL" & ResultTablasForm.ColSelec
        ElseIf ResultTablasForm.TipoResp = 3 Then
            Me.Text = "Gráfica VVTsT en el GL" & ResultTablasForm.ColSelec
        End If

    End Sub

    Private Sub GrafPicBox_Paint(sender As Object, e As PaintEventArgs) Handles GrafPicBox.Paint
        Dim i As Integer
        Dim alto, ancho As Single
        ' Width and height are read on every Paint. The background grid and the right plot frame
        ' follow the current size of the box, while the curve, panel and labels use fixed pixel
        ' positions.
        alto = GrafPicBox.Height : ancho = GrafPicBox.Width

        Dim grafBuffer As BufferedGraphicsContext = BufferedGraphicsManager.Current
        ' Everything is drawn into a buffer the size of the client rectangle and reaches the
        ' screen only when Render is called at the end, so the many layers never show half drawn.
        Dim grafgraf As BufferedGraphics = grafBuffer.Allocate(e.Graphics, GrafPicBox.ClientRectangle)
        grafgraf.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        grafgraf.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(230, 230, 230)), Me.ClientRectangle)
        ' This dark 80 by 180 panel at the top left holds the y-axis labels, and its own grid is
        ' drawn over it further down.
        grafgraf.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, 80, 180)

        'Líneas Horizontales Pequeñas
        Dim Hpeq As Integer = CInt(alto / 10) : For i = 1 To Hpeq
            ' The fine grid is spaced every 10 px. CInt rounds a .5 to the nearest even number, so
            ' a height of 185 gives 18 lines.
            grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), New PointF(0, i * 10), New PointF(ancho, i * 10))
        Next i
        'Líneas Verticales Pequeñas
        Dim Vpeq As Integer = CInt(ancho / 10) : For i = 1 To Vpeq
            grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), New PointF(i * 10, 0), New PointF(i * 10, alto))
        Next i
        'Líneas Horizontales Medianas
        Dim Hmed As Integer = CInt((alto / 10) - 1) : For i = Hmed To 1 Step -5
            ' The medium lines count down from one step above the last fine line, in steps of 5,
            ' so they are anchored to the bottom. For example, a height of 200 gives Hmed 19 and
            ' lines at y 190, 140, 90 and 40.
            grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), New PointF(0, i * 10), New PointF(ancho, i * 10))
        Next i
        'Líneas Verticales Medianas
        Dim Vmed As Integer = CInt(ancho / 10) : For i = 1 To Vmed Step 5
            ' These medium lines are anchored at the left edge instead, at x 10, 60, 110 and so
            ' on.
            grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), New PointF(i * 10, 0), New PointF(i * 10, alto))
        Next i

        'Lineas Horizontales Grandes
        For i = 1 To 18
            ' This grid is limited to x 0 to 79 and y up to 180, so it stays inside the label
            ' panel.
            grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), New PointF(0, i * 10), New PointF(79, i * 10))
        Next
        'Lineas Verticales Grandes
        For i = 1 To 7
            grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), New PointF(i * 10, 0), New PointF(i * 10, 180))
        Next
        'Líneas Horizontales Punteadas
        For i = 4 To 16 Step 3
            ' i = 4, 7, 10, 13 and 16 gives y 40, 70, 100, 130 and 160. These are the heights of
            ' the curve's centre and of the points at ±3/7 and ±6/7 of the maximum, so each line
            ' matches one axis label.
            grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), New PointF(0, i * 10), New PointF(79, i * 10))
        Next
        'Líneas Verticales Punteadas
        For i = 4 To 7 Step 5
            grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), New PointF(i * 10, 0), New PointF(i * 10, 180))
        Next


        ' The title band is drawn after the grid so that it covers the grid lines in the top 20
        ' px.
        grafgraf.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, ancho, 20)
        ' Subtracting 1 from width and height keeps the right and bottom edges of the border
        ' inside the client area.
        grafgraf.Graphics.DrawRectangle(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 0, ancho - 1, alto - 1)
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), New PointF(0, 0 + 20), New PointF(ancho - 1, 20))
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), New PointF(100, 20), New PointF(ancho - 1, 20))

        'Líneas Interiores negras
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2.0F), New PointF(90, 22), New PointF(90, alto - 2))
        ' The lines at x 90 and ancho - 10 frame the plot. The curve always runs from x 90 to x
        ' 930, so its end meets the right frame only when the box is 940 px wide.
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2.0F), New PointF(ancho - 10, 22), New PointF(ancho - 10, alto - 2))

        'Textos
        Dim fuenteLet As New Font("Arial Narrow", 10.5, FontStyle.Bold Or FontStyle.Italic)
        Dim fuenteNum As New Font("Arial Narrow", 11)

        If TipoResp = 2 Then
            ' Placing each string at 10 minus half the font height centres it vertically in the 20
            ' px title band.
            grafgraf.Graphics.DrawString("V. Vient. (m/s)", fuenteLet, Brushes.Yellow, 2.0!, CSng(10 - fuenteLet.Height / 2))
            grafgraf.Graphics.DrawString("Velocidades de Viento Turbulento en el GL " & ColSelec & "   (6000 Puntos)", fuenteLet, Brushes.Yellow, 90.0!, CSng(10 - fuenteLet.Height / 2))
        ElseIf TipoResp = 3 Then
            grafgraf.Graphics.DrawString("V. Vient. (m/s)", fuenteLet, Brushes.Yellow, 2.0!, CSng(10 - fuenteLet.Height / 2))
            grafgraf.Graphics.DrawString("Velocidades de Viento Turbulento, sólo Turbulencia, en el GL " & ColSelec & "   (6000 Puntos)", fuenteLet, Brushes.Yellow, 90.0!, CSng(10 - fuenteLet.Height / 2))
        End If

        'Aquí está la curva
        Dim Lapiz As Pen = Pens.DarkCyan : Dim Curva(5999) As Point

        ' Curva is filled only for kinds 2 and 3. For any other TipoResp all 6000 points stay at
        ' (0, 0).
        If TipoResp = 2 Then
            For i = 0 To 5999
                ' The time index is i + 1, so samples 1 to 6000 are read. For x, i = 0 gives 90
                ' and i = 5999 gives 930. For y, a deviation of 0 gives 100, +max gives 30 and
                ' -max gives 170. VelVientoTurbMAX must be nonzero, or the Integer conversion
                ' throws on an infinite or NaN value.
                Curva(i) = New Point(0.14 * i + 90, 100 - 70 * ((ARMAFormMdi.VelVientoTurb(ColSelec, i + 1) - ARMAFormMdi.VelVientoMedia(ColSelec)) / ARMAFormMdi.VelVientoTurbMAX(ColSelec)))
            Next
        ElseIf TipoResp = 3 Then
            For i = 0 To 5999
                ' Kind 3 values are used as stored, with no mean subtracted, so 0 maps to y 100
                ' and ±VelVientoSoloTurbMAX to y 30 and 170. The maximum must be nonzero here too.
                Curva(i) = New Point(0.14 * i + 90, 100 - 70 * (ARMAFormMdi.VelVientoSoloTurb(ColSelec, i + 1) / ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec)))
            Next
        End If

        ' A tension of 0 draws straight segments between consecutive points, so the result is a
        ' plain polyline through all 6000 samples.
        grafgraf.Graphics.DrawCurve(Lapiz, Curva, 0.0F)
        Dim unidadSizeF As SizeF, Valor As String

        If TipoResp = 2 Then
            ' Each label is a Double rounded to 3 decimals and converted to String with the
            ' current culture. It is centred on x 38 by subtracting half its measured width, and
            ' sits 2 px above its matching dashed line.
            Valor = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(98 - fuenteNum.Height / 2))
            ' For example, a mean of 10 and a maximum of 3 give 10 + 3·6/7 ≈ 12.571, drawn near y
            ' 40. That is where a sample of 12.571 plots, since 100 - 70·(2.571/3) = 40.
            Valor = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (6 / 7), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(38 - fuenteNum.Height / 2))
            Valor = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (3 / 7), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(68 - fuenteNum.Height / 2))
            Valor = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (3 / 7), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(128 - fuenteNum.Height / 2))
            Valor = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (6 / 7), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(158 - fuenteNum.Height / 2))
        ElseIf TipoResp = 3 Then
            ' The turbulence-only axis is centred on zero, so the middle label is the constant 0
            ' rather than a mean.
            Valor = 0
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(98 - fuenteNum.Height / 2))

            Valor = Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (6 / 7), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(38 - fuenteNum.Height / 2))
            Valor = Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (3 / 7), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(68 - fuenteNum.Height / 2))
            Valor = Math.Round(-ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (3 / 7), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(128 - fuenteNum.Height / 2))
            Valor = Math.Round(-ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (6 / 7), 3)
            unidadSizeF = grafgraf.Graphics.MeasureString(Valor, fuenteNum, Integer.MaxValue, StringFormat.GenericTypographic) : grafgraf.Graphics.DrawString(Valor, fuenteNum, Brushes.Yellow, 38.0! - unidadSizeF.Width / 2, CSng(158 - fuenteNum.Height / 2))
        End If

        ' Render copies the finished buffer to e.Graphics, and only then are the buffer and both
        ' fonts disposed, so each Paint allocates everything afresh.
        grafgraf.Render()
        grafgraf.Dispose() : fuenteLet.Dispose() : fuenteNum.Dispose()
    End Sub


End Class
