' Paints a splash screen and then hands control to ARMAFormMdi. The Paint handler draws the whole
' picture off screen and copies it to the form in one step. Load sets two timer intervals 50 ms
' apart. Once the timers run, the earlier one shows and focuses the main form, and the later one
' makes that form the splash's owner and hides the splash. Because of this order the main form is
' already on screen before the splash goes away.
Imports System.Drawing.Drawing2D
Public NotInheritable Class Presentacion

    Private Sub Presentacion_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim dibujo2 As BufferedGraphicsContext = BufferedGraphicsManager.Current
        ' The buffer covers the whole client area, so every draw call below lands off screen and
        ' nothing shows until Render.
        Dim ventana As BufferedGraphics = dibujo2.Allocate(e.Graphics, Me.ClientRectangle)
        ventana.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim brocha As New HatchBrush(HatchStyle.SolidDiamond, Color.FromArgb(180, 0, 0), Color.FromArgb(173, 0, 0))
        ventana.Graphics.FillRectangle(brocha, Me.ClientRectangle)
        ' The six pale stripes get further apart going down: the gaps are 3, 4, 6, 8 and 10
        ' pixels.
        ventana.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2), New Point(0, 287), New Point(567, 287))
        ventana.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2), New Point(0, 290), New Point(567, 290))
        ventana.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2), New Point(0, 294), New Point(567, 294))
        ventana.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2), New Point(0, 300), New Point(567, 300))
        ventana.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2), New Point(0, 308), New Point(567, 308))
        ventana.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2), New Point(0, 318), New Point(567, 318))
        ' One surround colour is shared by all three gradient brushes, so each circle fades from
        ' white at its centre to the same grey at its edge.
        Dim Colores(0) As Color
        Colores(0) = Color.FromArgb(220, 220, 220)
        Dim Path As New GraphicsPath
        Path.AddEllipse(380, 20, 170, 170)
        Dim Camino As New PathGradientBrush(Path)
        Camino.CenterColor = Color.FromArgb(255, 255, 255)
        Camino.SurroundColors = Colores
        ventana.Graphics.FillPath(Camino, Path)
        Dim Path1 As New GraphicsPath
        Path1.AddEllipse(350, 70, 130, 130)
        Dim camino1 As New PathGradientBrush(Path1)
        camino1.CenterColor = Color.FromArgb(255, 255, 255)
        camino1.SurroundColors = Colores
        ventana.Graphics.FillPath(camino1, Path1)
        Dim Path2 As New GraphicsPath
        Path2.AddEllipse(405, 120, 100, 100)
        Dim camino2 As New PathGradientBrush(Path2)
        camino2.CenterColor = Color.FromArgb(255, 255, 255)
        camino2.SurroundColors = Colores
        ventana.Graphics.FillPath(camino2, Path2)
        Dim Fuente1 As New Font("Georgia", 90, FontStyle.Regular)
        Dim Fuente2 As New Font("Georgia", 90, FontStyle.Regular)
        Dim brocha1 As New HatchBrush(HatchStyle.Weave, Color.FromArgb(0, 155, 132), Color.FromArgb(0, 145, 122))
        ventana.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' The solid dark copies of the symbol and title go first, 7 pixels right of the hatched
        ' copies, so the hatched text covers them and they show as a shadow.
        ventana.Graphics.DrawString("∫", Fuente1, New SolidBrush(Color.FromArgb(0, 100, 77)), 7, 30)
        ventana.Graphics.DrawString("VTpro", Fuente1, New SolidBrush(Color.FromArgb(0, 100, 77)), 57, 42)
        ventana.Graphics.DrawString("∫", Fuente2, brocha1, 0, 30)
        ventana.Graphics.DrawString("VTpro", Fuente2, brocha1, 50, 42)
        Dim font As New Font("Microsoft Sans Serif", 14, FontStyle.Regular)
        ' The dark copy sits 2 pixels right of the light copy drawn next, which gives the subtitle
        ' a shadow.
        ventana.Graphics.DrawString("Simulación de Viento Turbulento empleando" & Chr(13) & Chr(10) & _
            "el Modelo ARMA y la FDPE de Kaimal", font, New SolidBrush(Color.FromArgb(60, 0, 0)), 17, 230)
        ventana.Graphics.DrawString("Simulación de Viento Turbulento empleando" & Chr(13) & Chr(10) & _
            "el Modelo ARMA y la FDPE de Kaimal", font, New SolidBrush(Color.FromArgb(220, 220, 220)), 15, 230)
        Dim font2 As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        ventana.Graphics.DrawString("Versión 1.0", font2, New SolidBrush(Color.White), 480, 258)
        ' Render copies the buffer to the screen, so it must come before the buffer and the
        ' brushes, paths and fonts are disposed.
        ventana.Render()
        ventana.Dispose()
        brocha.Dispose() : brocha1.Dispose() : Camino.Dispose() : camino1.Dispose() : camino2.Dispose() : Path.Dispose() : Path1.Dispose() : Path2.Dispose()
        Fuente1.Dispose() : Fuente2.Dispose() : font.Dispose() : font2.Dispose()
    End Sub

    Private Sub Presentacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Timer2 is set 50 ms later than Timer1 so the splash hides only after the main form has
        ' been shown.
        Timer1.Interval = 2500 '2.5 segundos
        Timer2.Interval = 2550 '2.55 s
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the tick act once; otherwise the main form would be
        ' shown again every 2.5 s.
        Timer1.Enabled = False
        ARMAFormMdi.Show()
        ARMAFormMdi.Focus()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        ' Once ARMAFormMdi owns the splash, the hidden splash is tied to that form's lifetime.
        Me.Owner = ARMAFormMdi
        Me.Hide()
    End Sub

End Class
