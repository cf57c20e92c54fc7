''' <summary>
''' Draws a line graph of one column's 6000-sample wind speed series in a PictureBox, either the
''' full turbulent speed (TipoResp 2) or the turbulence-only part (TipoResp 3), read from arrays on
''' ARMAFormMdi. Load copies the column and series kind from ResultTablasForm once, so every later
''' repaint draws the same series even after ResultTablasForm moves on to another graph. Each Paint
''' rebuilds the whole picture in an off-screen buffer: background grid, a dark label panel and
''' header, the scaled curve, and five value labels whose heights match the panel's major grid
''' lines. Closing the window clears ResultTablasForm.G2.
''' </summary>
Public Class Graf2Form
    ' The column and kind of series (TipoResp 2 or 3) that this window was opened with; Load
    ' takes them from ResultTablasForm, whose own values change with the next graph.
    Private ColSelec, TipoResp As Integer

    ''' <summary>
    ''' The G2 flag on ResultTablasForm is reset only here, when this window closes.
    ''' </summary>
    Private Sub Graf2Form_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ResultTablasForm.G2 = False
    End Sub

    ''' <summary>
    ''' The title gets the column number appended; for a TipoResp other than 2 or 3 the designer's
    ''' title is kept.
    ''' </summary>
    Private Sub Graf2Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ColSelec = ResultTablasForm.ColSelec
        TipoResp = ResultTablasForm.TipoResp
        If ResultTablasForm.TipoResp = 2 Then
            Me.Text = "Gráfica VVT en el GL" & ResultTablasForm.ColSelec
        ElseIf ResultTablasForm.TipoResp = 3 Then
            Me.Text = "Gráfica VVTsT en el GL" & ResultTablasForm.ColSelec
        End If
    End Sub

    ''' <summary>
    ''' All drawing goes to a BufferedGraphics and is copied to the screen in one step at the end.
    ''' </summary>
    Private Sub GrafPicBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GrafPicBox.Paint
        Dim alto, ancho As Single, i, Linea As Integer

        alto = GrafPicBox.Height
        ancho = GrafPicBox.Width

        Dim contexto As BufferedGraphicsContext = BufferedGraphicsManager.Current
        Dim bufferGrafico As BufferedGraphics = contexto.Allocate(e.Graphics, GrafPicBox.ClientRectangle)

        With bufferGrafico
            .Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .Graphics.FillRectangle(New SolidBrush(Color.FromArgb(230, 230, 230)), Me.ClientRectangle)

            .Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, 80, 180)

            ' Faint grid lines every 10 px across the whole picture box, horizontal first and then
            ' vertical.
            For Linea = 1 To alto / 10
                .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), 0, Linea * 10, ancho, Linea * 10)
            Next

            For Linea = 1 To ancho / 10
                .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), Linea * 10, 0, Linea * 10, alto)
            Next

            ' Counting down from the bottom anchors the brighter 50 px lines to the lower edge:
            ' alto = 200 gives Linea 19, 14, 9, 4, which is y = 190, 140, 90, 40.
            For Linea = alto / 10 - 1 To 1 Step -5
                .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), 0, Linea * 10, ancho, Linea * 10)
            Next

            For Linea = 1 To ancho / 10 Step 5
                .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), Linea * 10, 0, Linea * 10, alto)
            Next

            ' Finer grid inside the 80 x 180 label panel drawn above.
            For Linea = 1 To 18
                .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), 0, Linea * 10, 79, Linea * 10)
            Next

            For Linea = 1 To 7
                .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), Linea * 10, 0, Linea * 10, 180)
            Next

            ' Linea 4, 7, 10, 13, 16 gives y = 40, 70, 100, 130, 160, the rows where the five axis
            ' labels below are centred (label y + 2).
            For Linea = 4 To 16 Step 3
                .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), 0, Linea * 10, 79, Linea * 10)
            Next

            ' With Step 5 only Linea = 4 runs, giving one vertical line at x = 40, near the
            ' labels' centre x of 38.
            For Linea = 4 To 7 Step 5
                .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), Linea * 10, 0, Linea * 10, 180)
            Next

            ' A 20 px header band across the full width holds the titles, which are centred
            ' vertically on y = 10.
            .Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, ancho, 20)

            .Graphics.DrawRectangle(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 0, ancho - 1, alto - 1)
            .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 20, ancho - 1, 20)
            .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), 100, 20, ancho - 1, 20)
            ' The axes at x = 90 and ancho - 10 frame the plot; 90 is also the x offset of the first
            ' sample.
            .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2), 90, 22, 90, alto - 2)
            .Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2), ancho - 10, 22, ancho - 10, alto - 2)

            Dim Valor As String
            Dim FuenteTitulo As New Font("Arial Narrow", 10.5, FontStyle.Bold Or FontStyle.Italic)
            Dim FuenteEjes As New Font("Arial Narrow", 11)

            If TipoResp = 2 Then
                .Graphics.DrawString("V. Vient. (m/s)", FuenteTitulo, Brushes.Yellow, 2, 10 - (FuenteTitulo.Height / 2))
                .Graphics.DrawString("Velocidades de Viento Turbulento en el GL " & ColSelec & "   (6000 Puntos)", FuenteTitulo, Brushes.Yellow, 90, 10 - (FuenteTitulo.Height / 2))
            ElseIf TipoResp = 3 Then
                .Graphics.DrawString("V. Vient. (m/s)", FuenteTitulo, Brushes.Yellow, 2, 10 - (FuenteTitulo.Height / 2))
                .Graphics.DrawString("Velocidades de Viento Turbulento, sólo Turbulencia, en el GL " & ColSelec & "   (6000 Puntos)", FuenteTitulo, Brushes.Yellow, 90, 10 - (FuenteTitulo.Height / 2))
            End If

            ' A shared stock pen, so it is left out of the disposals at the end.
            Dim Lapiz As Pen = System.Drawing.Pens.DarkCyan

            ' x = 0.14 * i + 90 spreads the samples from x = 90 (i = 0) to about 930 (i = 5999),
            ' so several samples share each pixel column. y maps a value to 100 - 70 * (deviation
            ' / maximum): a deviation equal to the maximum lands at y = 30, and one equal to minus
            ' the maximum lands at y = 170. The series arrays are read from index 1 to 6000. A
            ' zero maximum makes the quotient non-finite, and converting it to an Integer
            ' coordinate then fails.
            Dim Puntos(5999) As Point
            If TipoResp = 2 Then
                For i = 0 To 5999
                    Puntos(i) = New Point(0.14 * i + 90, 100 - 70 * ((ARMAFormMdi.VelVientoTurb(ColSelec, i + 1) - ARMAFormMdi.VelVientoMedia(ColSelec)) / ARMAFormMdi.VelVientoTurbMAX(ColSelec)))
                Next
            ElseIf TipoResp = 3 Then
                For i = 0 To 5999
                    Puntos(i) = New Point(0.14 * i + 90, 100 - 70 * (ARMAFormMdi.VelVientoSoloTurb(ColSelec, i + 1) / ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec)))
                Next
            End If

            ' A tension of 0 joins the points with straight segments. When TipoResp is neither 2
            ' nor 3, every point stays at the origin.
            .Graphics.DrawCurve(Lapiz, Puntos, 0)

            If TipoResp = 2 Then
                ' Labels reverse the curve's scaling: y = 40 is where 70 * f = 60, so f = 6/7 and
                ' the label reads mean + 6/7 of the maximum; y = 70 gives 3/7. Each label is
                ' rounded to 3 decimals and centred on x = 38 using its measured width.
                Valor = System.Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 98 - (FuenteEjes.Height / 2))

                Valor = System.Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (6 / 7), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 38 - (FuenteEjes.Height / 2))

                Valor = System.Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (3 / 7), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 68 - (FuenteEjes.Height / 2))

                Valor = System.Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (3 / 7), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 128 - (FuenteEjes.Height / 2))

                Valor = System.Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - ARMAFormMdi.VelVientoTurbMAX(ColSelec) * (6 / 7), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 158 - (FuenteEjes.Height / 2))
            ElseIf TipoResp = 3 Then
                ' Turbulence-only values are deviations already, so the centre row is labelled 0
                ' rather than a mean.
                Valor = 0
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 98 - (FuenteEjes.Height / 2))

                Valor = System.Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (6 / 7), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 38 - (FuenteEjes.Height / 2))

                Valor = System.Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (3 / 7), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 68 - (FuenteEjes.Height / 2))

                Valor = System.Math.Round(-ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (3 / 7), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 128 - (FuenteEjes.Height / 2))

                Valor = System.Math.Round(-ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * (6 / 7), 3)
                .Graphics.DrawString(Valor, FuenteEjes, Brushes.Yellow, 38 - (.Graphics.MeasureString(Valor, FuenteEjes, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2), 158 - (FuenteEjes.Height / 2))
            End If

            ' Render must come before Dispose, or nothing reaches the screen.
            .Render()
            .Dispose()
            FuenteTitulo.Dispose()
            FuenteEjes.Dispose()
        End With
    End Sub
End Class
