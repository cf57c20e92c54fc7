' Draws, in a double-buffered window, one of two 6000-sample wind speed series for the column
' picked in ResultTablasForm, reading the samples and their scales from shared arrays on
' ARMAFormMdi. Load copies the column and series kind once, Paint redraws the whole chart from
' them on every repaint, and Closed clears ResultTablasForm.G3 so the owner knows the window is
' gone. A fixed 80 by 180 panel on the left holds yellow labels that line up with the vertical
' scale used for the curve.
Option Explicit On
Option Infer Off

Imports System.Math
Imports System.Drawing.Drawing2D

''' <summary>
''' Plots the wind speed series of the column chosen in ResultTablasForm when it opens, either
''' the full speed (TipoResp 2) or the turbulence alone (TipoResp 3).
''' </summary>
Public Class Graf3Form
    ' The column and kind of series (TipoResp 2 or 3) that this window was opened with; Load
    ' takes them from ResultTablasForm, whose own values change with the next graph.
    Private ColSelec, TipoResp As Integer

    Private Sub Graf3Form_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ResultTablasForm.G3 = False 'Avisa de que la Graf3Form ya no existe.
    End Sub

    Private Sub Graf3Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ColSelec = ResultTablasForm.ColSelec
        TipoResp = ResultTablasForm.TipoResp

        ' The caption uses the same two kinds as Paint; for any other TipoResp value the caption
        ' is left as it was.
        If ResultTablasForm.TipoResp = 2 Then
            Text = "Gráfica VVT en el GL" & ResultTablasForm.ColSelec
        ElseIf ResultTablasForm.TipoResp = 3 Then
            Text = "Gráfica VVTsT en el GL" & ResultTablasForm.ColSelec
        End If

    End Sub
    Private Sub GrafPicBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GrafPicBox.Paint

        Dim i As Integer
        Dim alto As Single = GrafPicBox.Height
        Dim ancho As Single = GrafPicBox.Width

        ' All drawing goes to an off-screen buffer sized to the picture box, and Render copies it
        ' to the screen in one step at the end, so the layered fills and lines don't flicker.
        Dim hoja As BufferedGraphicsContext = BufferedGraphicsManager.Current
        Dim grafs As BufferedGraphics = hoja.Allocate(e.Graphics, GrafPicBox.ClientRectangle)

        grafs.Graphics.SmoothingMode = SmoothingMode.HighQuality


        ' Later fills paint over earlier ones, so the order of the layers matters: border colour,
        ' then left panel, then grid, then the title bar on top.
        grafs.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(230, 230, 230)), ClientRectangle)      'del Borde
        grafs.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, 80, 180)           'del fondo

        ' Fine grid every 10 px across the whole box; the loop bound is the box size divided by
        ' 10, so a box 300 px high gives 30 lines.
        For i = 1 To alto / 10
            grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), 0, i * 10, ancho, i * 10)      'minigrid horizontal
        Next
        For i = 1 To ancho / 10
            grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), i * 10, 0, i * 10, alto)        'minigrid vertical
        Next

        ' Heavier lines every 50 px, counted upward from the last fine line so they stay aligned
        ' with the bottom edge whatever the height.
        For i = alto / 10 - 1 To 1 Step -5
            grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), 0, i * 10, ancho, i * 10)      'grid horizontal
        Next
        For i = 1 To ancho / 10 Step 5
            grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), i * 10, 0, i * 10, alto)        'grid vertical
        Next

        ' Panel grid inside the fixed 80 by 180 label panel, drawn over its background in slightly
        ' lighter tones.
        For i = 1 To 18
            grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), 0, i * 10, 79, i * 10)
        Next
        For i = 1 To 7
            grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), i * 10, 0, i * 10, 180)
        Next

        ' i = 4, 7, 10, 13, 16 gives y = 40, 70, 100, 130, 160, the heights the curve gives to
        ' +6/7, +3/7, 0, -3/7 and -6/7 of the maximum, so these lines mark the labelled levels;
        ' the vertical loop runs only once, at x = 40.
        For i = 4 To 16 Step 3
            grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), 0, i * 10, 79, i * 10)         'lineas mas oscuras horizontal
        Next
        For i = 4 To 7 Step 5
            grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), i * 10, 0, i * 10, 180)
        Next


        ' Drawn after the grid so the top 20 px stay a plain title strip.
        grafs.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, ancho, 20)                       'barra titulo
        grafs.Graphics.DrawRectangle(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 0, ancho - 1, alto - 1)    'cuadro perímetro
        grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 20, ancho - 1, 20)              'linea horizontal 
        grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), 100, 20, ancho - 1, 20)
        ' Bars at x = 90 and 10 px from the right edge frame the plot area; the curve starts at x
        ' = 90.
        grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2), 90, 22, 90, alto - 2)
        grafs.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2), ancho - 10, 22, ancho - 10, alto - 2)

        Dim FuenteTitulo As New Font("Arial Narrow", 10.5, FontStyle.Bold Or FontStyle.Italic)
        Dim FuenteValores As New Font("Arial Narrow", 11)
        If TipoResp = 2 Then
            ' Each title is centred vertically on y = 10, the middle of the title strip.
            grafs.Graphics.DrawString("V. Vient. (m/s)", FuenteTitulo, Brushes.Yellow, 2, 10 - FuenteTitulo.Height / 2)
            grafs.Graphics.DrawString("Velocidades de Viento Turbulento en el GL " & ColSelec & "   (6000 Puntos)", FuenteTitulo, Brushes.Yellow, 90, 10 - FuenteTitulo.Height / 2)
        ElseIf TipoResp = 3 Then
            grafs.Graphics.DrawString("V. Vient. (m/s)", FuenteTitulo, Brushes.Yellow, 2, 10 - FuenteTitulo.Height / 2)
            grafs.Graphics.DrawString("Velocidades de Viento Turbulento, sólo Turbulencia, en el GL " & ColSelec & "   (6000 Puntos)", FuenteTitulo, Brushes.Yellow, 90, 10 - FuenteTitulo.Height / 2)
        End If

        Dim Lapiz As Pen = Pens.DarkCyan
        Dim Puntos(5999) As Point                                                                   'hay 6000 puntos para cada gráfica

        ' The x step of 0.14 px per sample spreads 6000 samples over about 840 px, from 90 to
        ' about 930. For TipoResp 2 the sample minus the column mean is divided by
        ' VelVientoTurbMAX, so a sample equal to mean + max lands at y = 30, the mean at y = 100
        ' and mean - max at y = 170; sample indices run from 1 to 6000.
        If TipoResp = 2 Then
            For i = 0 To 5999
                Puntos(i) = New Point(0.14 * i + 90, 100 - 70 * ((ARMAFormMdi.VelVientoTurb(ColSelec, i + 1) - ARMAFormMdi.VelVientoMedia(ColSelec)) / ARMAFormMdi.VelVientoTurbMAX(ColSelec)))
            Next
        ElseIf TipoResp = 3 Then
            ' The turbulence-only series is scaled by its own maximum alone, with no mean
            ' subtracted, so 0 falls at y = 100.
            For i = 0 To 5999
                Puntos(i) = New Point(0.14 * i + 90, 100 - 70 * (ARMAFormMdi.VelVientoSoloTurb(ColSelec, i + 1) / ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec)))
            Next
        End If

        ' A tension of 0 joins neighbouring points with straight segments instead of a smoothed
        ' spline.
        grafs.Graphics.DrawCurve(Lapiz, Puntos, 0)                                                                'dibuja la función


        Dim textoV As String                                                                            'dará los distintos Valores de la Gráfica
        ' Labels invert the curve's scale: the value written at a height is the one the curve maps
        ' there. Each is centred on x = 38 of the panel from its measured width and drawn 2 px
        ' above its grid line, e.g. mean + 6/7 of the maximum sits at 38 for the line at 40.
        If TipoResp = 2 Then
            textoV = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec), 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 98 - FuenteValores.Height / 2)
            textoV = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + ARMAFormMdi.VelVientoTurbMAX(ColSelec) * 6 / 7, 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 38 - FuenteValores.Height / 2)
            textoV = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + ARMAFormMdi.VelVientoTurbMAX(ColSelec) * 3 / 7, 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 68 - FuenteValores.Height / 2)
            textoV = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - ARMAFormMdi.VelVientoTurbMAX(ColSelec) * 3 / 7, 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 128 - FuenteValores.Height / 2)
            textoV = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - ARMAFormMdi.VelVientoTurbMAX(ColSelec) * 6 / 7, 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 158 - FuenteValores.Height / 2)
        ElseIf TipoResp = 3 Then
            ' The zero level needs no lookup; the integer becomes the text "0" by implicit
            ' conversion.
            textoV = 0
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 98 - FuenteValores.Height / 2)
            textoV = Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * 6 / 7, 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 38 - FuenteValores.Height / 2)
            textoV = Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * 3 / 7, 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 68 - FuenteValores.Height / 2)
            textoV = Math.Round(-ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * 3 / 7, 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 128 - FuenteValores.Height / 2)
            textoV = Math.Round(-ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * 6 / 7, 3)
            grafs.Graphics.DrawString(textoV, FuenteValores, Brushes.Yellow, 38 - grafs.Graphics.MeasureString(textoV, FuenteValores, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, 158 - FuenteValores.Height / 2)
        End If

        ' Render copies the finished buffer onto the picture box; the buffer and both fonts are
        ' disposed because every paint creates new ones.
        grafs.Render()
        grafs.Dispose()
        FuenteTitulo.Dispose()
        FuenteValores.Dispose()

    End Sub

End Class
