''' <summary>
''' Paints the information window entirely from its Paint handler, drawing every layer into an
''' off-screen buffer the size of the client area and rendering it once. The layers go in order:
''' hatched background, light stripes, three gradient circles, a shadowed title, a description block
''' and credit lines, with each later layer covering what lies under it. All positions are fixed
''' pixel coordinates, so apart from the background fill the layout does not follow the form's size.
''' After Render, the buffer and the locally held brushes, paths and fonts are disposed.
''' </summary>
Public Class InfoForm

    Private Sub InfoForm_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim grafBuffer As BufferedGraphicsContext = BufferedGraphicsManager.Current
        ' The buffer is allocated against this Paint call's Graphics, so nothing reaches the
        ' screen until Render is called near the end.
        Dim grafgraf As BufferedGraphics = grafBuffer.Allocate(e.Graphics, Me.ClientRectangle)
        grafgraf.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        '########################################################################################


        Dim hatchFondo As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.SolidDiamond, Color.FromArgb(180, 0, 0), Color.FromArgb(173, 0, 0))
        ' The two reds differ only slightly, so the diamond hatch shows as a faint texture over
        ' the whole client rectangle.
        grafgraf.Graphics.FillRectangle(hatchFondo, Me.ClientRectangle)
        ' Six 2 px stripes run across a fixed width of 567 px, with the gaps growing by 3, 4, 6, 8
        ' and 10 px from y 287 down to y 318.
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2.0F), New PointF(0, 287), New PointF(567, 287))
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2.0F), New PointF(0, 290), New PointF(567, 290))
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2.0F), New PointF(0, 294), New PointF(567, 294))
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2.0F), New PointF(0, 300), New PointF(567, 300))
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2.0F), New PointF(0, 308), New PointF(567, 308))
        grafgraf.Graphics.DrawLine(New Pen(New SolidBrush(Color.FromArgb(232, 232, 232)), 2.0F), New PointF(0, 318), New PointF(567, 318))

        '########################################
        Dim u(0) As Color : u(0) = (Color.FromArgb(220, 220, 220))
        ' A bounding box at (380, 5) of size 170 gives a circle centred at (465, 90) with radius
        ' 85. The next two are centred at (415, 120) and (455, 155), and each later fill covers
        ' part of the earlier ones.
        Dim gpath As New Drawing2D.GraphicsPath : gpath.AddEllipse(380, 5, 170, 170)
        ' Because u holds a single colour, each gradient runs from white at the path's centre to
        ' the same light grey all round its edge.
        Dim pbrush1 As New Drawing2D.PathGradientBrush(gpath) : pbrush1.CenterColor = Color.FromArgb(255, 255, 255) : pbrush1.SurroundColors = u
        grafgraf.Graphics.FillPath(pbrush1, gpath)

        Dim gpath1 As New Drawing2D.GraphicsPath : gpath1.AddEllipse(350, 55, 130, 130)
        Dim pbrush2 As New Drawing2D.PathGradientBrush(gpath1) : pbrush2.CenterColor = Color.FromArgb(255, 255, 255) : pbrush2.SurroundColors = u
        grafgraf.Graphics.FillPath(pbrush2, gpath1)

        Dim gpath2 As New Drawing2D.GraphicsPath : gpath2.AddEllipse(405, 105, 100, 100)
        Dim pbrush3 As New Drawing2D.PathGradientBrush(gpath2) : pbrush3.CenterColor = Color.FromArgb(255, 255, 255) : pbrush3.SurroundColors = u
        grafgraf.Graphics.FillPath(pbrush3, gpath2)
        '########################################
        Dim fuente1 As New Font("Georgia", 45, FontStyle.Regular)
        Dim fuente2 As New Font("Georgia", 45, FontStyle.Regular)

        Dim hatchIntegral As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.Weave, Color.FromArgb(0, 155, 132), Color.FromArgb(0, 145, 122))

        grafgraf.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        ' The title is drawn twice with identical fonts. A solid dark copy goes down first, 3 px
        ' to the right, and the hatched copy is drawn over it, so the dark one shows as a shadow
        ' along the right edge.
        grafgraf.Graphics.DrawString("∫", fuente1, New SolidBrush(Color.FromArgb(0, 100, 77)), 3, 0)
        grafgraf.Graphics.DrawString("VTpro", fuente1, New SolidBrush(Color.FromArgb(0, 100, 77)), 28, 9)

        grafgraf.Graphics.DrawString("∫", fuente2, hatchIntegral, 0, 0)
        grafgraf.Graphics.DrawString("VTpro", fuente2, hatchIntegral, 25, 9)
        '########################################

        Dim fuente3 As New Font("Microsoft Sans Serif", 11.5, FontStyle.Regular)
        Dim texto As String = "Programa para la simulación de Viento Turbulento" & vbCrLf
        texto = texto & "en  el espacio  empleando  el  Modelo  ARMA  y la" & vbCrLf
        ' DrawString is given a point rather than a rectangle, so it does not wrap text. The
        ' vbCrLf separators are what break the text into three lines.
        texto = texto & "Función de Densidad Espectral (FDPE) de Kaimal." & vbCrLf : grafgraf.Graphics.DrawString(texto, fuente3, New SolidBrush(Color.FromArgb(220, 220, 220)), 5, 90)

        Dim fuente4 As New Font("Microsoft Sans Serif", 10.5, FontStyle.Regular)
        Dim fuente5 As New Font("Microsoft Sans Serif", 8.5, FontStyle.Regular)
        Dim fuente6 As New Font("Microsoft Sans Serif", 9.5, FontStyle.Regular)
        Dim fuente7 As New Font("Microsoft Sans Serif", 9.5, FontStyle.Bold)

        grafgraf.Graphics.DrawString("Versión 1.0   Noviembre, 2016", fuente5, New SolidBrush(Color.White), 400, 270)

        grafgraf.Graphics.DrawString("Los derechos de éste programa pertenecen a la" & vbCrLf & "Fundación Ficticia de Ingeniería.", fuente6, New SolidBrush(Color.FromArgb(220, 220, 220)), 5, 160)
        ' The credit heading and the lines below it form two columns, at x 5 and x 250, with rows
        ' 15 px apart starting at y 230.
        grafgraf.Graphics.DrawString("Autores de SVTpro:", fuente7, New SolidBrush(Color.FromArgb(220, 220, 220)), 5, 210)
        grafgraf.Graphics.DrawString("M.I. Carlos Ruiz Medina", fuente4, New SolidBrush(Color.FromArgb(230, 230, 0)), 5, 230)
        grafgraf.Graphics.DrawString("Dr. Luis Herrera Campos", fuente4, New SolidBrush(Color.FromArgb(230, 230, 0)), 5, 245)
        grafgraf.Graphics.DrawString("carlos.ruiz@correo.example", fuente4, New SolidBrush(Color.FromArgb(230, 230, 0)), 250, 230)
        grafgraf.Graphics.DrawString("LHerreraC@instituto.example", fuente4, New SolidBrush(Color.FromArgb(230, 230, 0)), 250, 245)

        grafgraf.Render()
        ' The buffer is disposed only after Render, because disposing it first would leave nothing
        ' to copy to the form.
        grafgraf.Dispose() : hatchFondo.Dispose() : hatchIntegral.Dispose() : pbrush1.Dispose() : pbrush2.Dispose() : pbrush3.Dispose() : gpath.Dispose() : gpath1.Dispose() : gpath2.Dispose()
        fuente1.Dispose() : fuente2.Dispose() : fuente3.Dispose() : fuente4.Dispose() : fuente5.Dispose() : fuente6.Dispose() : fuente7.Dispose()
    End Sub

End Class
