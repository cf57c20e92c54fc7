' Plots 6000 wind-velocity samples for one column: either the velocity itself around its mean
' (TipoResp 2) or the turbulence-only series around zero (TipoResp 3). Load copies the column and
' series kind from ResultTablasForm. Paint then reads the sample arrays and their scale maxima
' from ARMAFormMdi, draws everything into an off-screen buffer and copies it to the picture box in
' one step. Closing the window sets ResultTablasForm.G1 back to False.
Imports System.Drawing.Drawing2D

Public Class Graf1Form
    ' The column and kind of series (TipoResp 2 or 3) that this window was opened with; Load
    ' takes them from ResultTablasForm, whose own values change with the next graph.
    Private ColSelec, TipoResp As Integer

    Private Sub Graf1Form_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Cleared on close so that G1 in ResultTablasForm is False once this window is gone.
        ResultTablasForm.G1 = False
    End Sub

    Private Sub Graf1Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ColSelec = ResultTablasForm.ColSelec
        TipoResp = ResultTablasForm.TipoResp
        ' Only kinds 2 and 3 set a caption; any other value leaves the window's existing title.
        If ResultTablasForm.TipoResp = 2 Then
            Me.Text = "Gráfica VVT en el GL" & ResultTablasForm.ColSelec
        ElseIf ResultTablasForm.TipoResp = 3 Then
            Me.Text = "Gráfica VVTsT en el GL" & ResultTablasForm.ColSelec
        End If
    End Sub

    Private Sub GrafPicBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GrafPicBox.Paint
        Dim i As Int32
        Dim LadoH As Single = GrafPicBox.Height
        Dim LadoW As Single = GrafPicBox.Width
        Dim CurrentContext As BufferedGraphicsContext = BufferedGraphicsManager.Current
        ' Drawing into a buffer sized to the picture box and rendering it once at the end avoids
        ' flicker from the many separate draw calls below.
        Dim G As BufferedGraphics = CurrentContext.Allocate(e.Graphics, GrafPicBox.ClientRectangle)
        G.Graphics.SmoothingMode = SmoothingMode.HighQuality

        G.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(230, 230, 230)), Me.ClientRectangle)
        G.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, 80, 180)

        For i = 1 To LadoH / 10
            G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), 0, i * 10, LadoW, i * 10)
        Next
        For i = 1 To LadoW / 10
            G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(235, 235, 235))), i * 10, 0, i * 10, LadoH)
        Next
        For i = LadoH / 10 - 1 To 1 Step -5
            G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), 0, i * 10, LadoW, i * 10)
        Next
        For i = 1 To LadoW / 10 Step 5
            G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(242, 242, 242))), i * 10, 0, i * 10, LadoH)
        Next

        ' The grid for the 80×180 label panel on the left is drawn over the background grid.
        For i = 1 To 18
            G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), 0, i * 10, 79, i * 10)
        Next
        For i = 1 To 7
            G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(66, 73, 93))), i * 10, 0, i * 10, 180)
        Next
        ' i = 4, 7, 10, 13 and 16 give y = 40, 70, 100, 130 and 160, the rows where the five scale
        ' labels sit.
        For i = 4 To 16 Step 3
            G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), 0, i * 10, 79, i * 10)
        Next
        ' With Step 5 this loop runs only once, for i = 4, giving one line at x = 40.
        For i = 4 To 7 Step 5
            G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), i * 10, 0, i * 10, 180)
        Next

        ' The 20-pixel header bar is painted after the grids so it covers their top rows.
        G.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(61, 68, 88)), 0, 0, LadoW, 20)
        G.Graphics.DrawRectangle(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 0, LadoW - 1, LadoH - 1)
        G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(39, 45, 56))), 0, 20, LadoW - 1, 20)
        G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(71, 78, 98))), 100, 20, LadoW - 1, 20)
        ' These two bars bound the plot area; x = 90 is where the first sample is placed.
        G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2), 90, 22, 90, LadoH - 2)
        G.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(61, 68, 88)), 2), LadoW - 10, 22, LadoW - 10, LadoH - 2)

        Dim FuenteTitulo As System.Drawing.Font = New System.Drawing.Font("Arial Narrow", 10.5!, (System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic))
        Dim FuenteValores As System.Drawing.Font = New System.Drawing.Font("Arial Narrow", 11.0!)
        If TipoResp = 2 Then
            ' Subtracting half the font height centres the text on y = 10, the middle of the
            ' header.
            G.Graphics.DrawString("V. Vient. (m/s)", FuenteTitulo, Brushes.Yellow, 2, 10 - FuenteTitulo.Height / 2)
            G.Graphics.DrawString("Velocidades de Viento Turbulento en el GL " & ColSelec & "   (6000 Puntos)", FuenteTitulo, Brushes.Yellow, 90, 10 - FuenteTitulo.Height / 2)
        ElseIf TipoResp = 3 Then
            G.Graphics.DrawString("V. Vient. (m/s)", FuenteTitulo, Brushes.Yellow, 2, 10 - FuenteTitulo.Height / 2)
            G.Graphics.DrawString("Velocidades de Viento Turbulento, sólo Turbulencia, en el GL " & ColSelec & "   (6000 Puntos)", FuenteTitulo, Brushes.Yellow, 90, 10 - FuenteTitulo.Height / 2)
        End If


        Dim GrafPen As Pen = Pens.DarkCyan
        ' Samples are taken from index 1 to 6000 of the series arrays, hence i + 1 below.
        Dim GPoint6000(5999) As Point


        If TipoResp = 2 Then
            For i = 0 To 5999
                ' x = 0.14·i + 90 spans 90 to about 930. y = 100 − 70·(deviation / max), so a
                ' deviation equal to the maximum lands at y = 30, its negative at y = 170, and
                ' zero at y = 100. The maximum must be nonzero for the ratio to give a finite
                ' coordinate.
                GPoint6000(i) = New Point(0.14 * i + 90, 100 - 70 * ((ARMAFormMdi.VelVientoTurb(ColSelec, i + 1) - ARMAFormMdi.VelVientoMedia(ColSelec)) / ARMAFormMdi.VelVientoTurbMAX(ColSelec)))
            Next
        ElseIf TipoResp = 3 Then
            For i = 0 To 5999
                GPoint6000(i) = New Point(0.14 * i + 90, 100 - 70 * (ARMAFormMdi.VelVientoSoloTurb(ColSelec, i + 1) / ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec)))
            Next
        End If
        ' With a tension of 0, DrawCurve joins the points with straight segments.
        G.Graphics.DrawCurve(GrafPen, GPoint6000, 0)

        Dim StrAux As String
        If TipoResp = 2 Then
            StrAux = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec), 3)
            ' The label is centred on x = 38 by subtracting half its measured width.
            ' GenericTypographic measures without the extra padding that the default format adds.
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 98 - FuenteValores.Height / 2)
            ' A value of mean + max·6/7 falls at y = 100 − 70·6/7 = 40, so its label is centred at
            ' 38, next to the grid line at y = 40. The 3/7 steps likewise match y = 70, 130 and
            ' 160.
            StrAux = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + ARMAFormMdi.VelVientoTurbMAX(ColSelec) * 6 / 7, 3)
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 38 - FuenteValores.Height / 2)
            StrAux = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) + ARMAFormMdi.VelVientoTurbMAX(ColSelec) * 3 / 7, 3)
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 68 - FuenteValores.Height / 2)
            StrAux = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - ARMAFormMdi.VelVientoTurbMAX(ColSelec) * 3 / 7, 3)
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 128 - FuenteValores.Height / 2)
            StrAux = Math.Round(ARMAFormMdi.VelVientoMedia(ColSelec) - ARMAFormMdi.VelVientoTurbMAX(ColSelec) * 6 / 7, 3)
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 158 - FuenteValores.Height / 2)
        ElseIf TipoResp = 3 Then
            ' The turbulence-only series is centred on zero, so the middle label is 0 instead of a
            ' mean.
            StrAux = 0
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 98 - FuenteValores.Height / 2)
            StrAux = Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * 6 / 7, 3)
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 38 - FuenteValores.Height / 2)
            StrAux = Math.Round(ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * 3 / 7, 3)
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 68 - FuenteValores.Height / 2)
            StrAux = Math.Round(-ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * 3 / 7, 3)
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 128 - FuenteValores.Height / 2)
            StrAux = Math.Round(-ARMAFormMdi.VelVientoSoloTurbMAX(ColSelec) * 6 / 7, 3)
            G.Graphics.DrawString(StrAux, FuenteValores, Brushes.Yellow, 38 - G.Graphics.MeasureString(StrAux, FuenteValores, Int32.MaxValue, StringFormat.GenericTypographic).Width / 2, 158 - FuenteValores.Height / 2)
        End If

        ' Render copies the finished buffer to the picture box. The buffer and both fonts are then
        ' disposed, because they are created anew on every paint.
        G.Render()
        G.Dispose()
        FuenteTitulo.Dispose()
        FuenteValores.Dispose()
    End Sub

End Class
