Imports System.IO

''' <summary>
''' Calculating the model and what is built on it: tables, graphs and the report.
''' </summary>
Public Class ModeloTests
    ''' <summary>
    ''' Title of the numeric results window, which EnTablas waits for with Ui.Responder before it
    ''' clicks the toolbar button.
    ''' </summary>
    Private Const Tablas As String = "Resultados del Modelo ARMA"

    ' Lag-0 correlations of the points (1, 5, 16), (2, 10, 18) and (3, 15, 20), pairs 1-2, 1-3 and
    ' 2-3, that SubARMA integrates into BB(:, :, 1) from each spectrum and the coherence. The
    ' correlations of 6000 samples scatter around them by a few hundredths.
    Private Shared ReadOnly Kaimal As Double() = {0.585, 0.485, 0.671}
    ''' <summary>
    ''' Same pairs in the same order as Kaimal, for the Hojstrup spectrum; each pair's value is
    ''' higher than its Kaimal value, so Correlaciones tells the two spectra apart with a margin of
    ''' 0.07.
    ''' </summary>
    Private Shared ReadOnly Hojstrup As Double() = {0.764, 0.695, 0.803}

    ''' <summary>
    ''' Takes row i from column 1 to 6000 and skips column 0, since the arrays are 1-based: rows are
    ''' points and columns are samples. The result is 0-based, so sample 1 lands at index 0. An
    ''' array with fewer than 6001 columns throws here.
    ''' </summary>
    Private Shared Function Serie(ByVal Datos(,) As Double, ByVal i As Integer) As Double()
        Return Enumerable.Range(1, 6000).Select(Function(k) Datos(i, k)).ToArray()
    End Function

    ''' <summary>
    ''' Population standard deviation: the squared deviations are averaged, so it divides by n and
    ''' not by n - 1. For {1, 3} the mean is 2, the squared deviations are 1 and 1, their average is
    ''' 1, and the result is 1.
    ''' </summary>
    Private Shared Function Desviacion(ByVal x As Double()) As Double
        Return Math.Sqrt(x.Select(Function(v) (v - x.Average()) ^ 2).Average())
    End Function

    ''' <summary>
    ''' Pearson correlation of the turbulence-only series for each pair, in the order of the Kaimal
    ''' and Hojstrup arrays. The covariance is divided by 6000, which matches Desviacion's division
    ''' by n, so each result lies between -1 and 1. Indices run 0 to 5999 because Serie returns
    ''' 0-based arrays.
    ''' </summary>
    Private Shared Function Correlaciones(ByVal m As ARMA___VIENTO_TURBULENTO.ARMAFormMdi) As Double()
        Dim Pares As Integer()() = {New Integer() {1, 2}, New Integer() {1, 3}, New Integer() {2, 3}}
        Return Pares.Select(Function(p)
                                Dim a = Serie(m.VelVientoSoloTurb, p(0)), b = Serie(m.VelVientoSoloTurb, p(1))
                                Return Enumerable.Range(0, 6000).Sum(Function(k) (a(k) - a.Average()) * (b(k) - b.Average())) / 6000 / Desviacion(a) / Desviacion(b)
                            End Function).ToArray()
    End Function

    ''' <summary>
    ''' Checks that each Real(i) is within plus or minus Margen of Esperado(i), with both ends
    ''' included. Only Esperado's length is walked, so a shorter Real throws and any extra elements
    ''' of Real go unchecked.
    ''' </summary>
    Private Shared Sub Cerca(ByVal Esperado As Double(), ByVal Real As Double(), ByVal Margen As Double)
        For i As Integer = 0 To Esperado.Length - 1
            Assert.InRange(Real(i), Esperado(i) - Margen, Esperado(i) + Margen)
        Next
    End Sub

    ''' <summary>Each point's standard deviation over BOmega·(y/10)^-0.167·Vm, which is 1.</summary>
    Private Shared Function Razones(ByVal m As ARMA___VIENTO_TURBULENTO.ARMAFormMdi, ByVal BOmega As Double) As Double()
        ' The full wind VelVientoTurb still has its mean, which does not change the deviation. The
        ' height y comes from grid column 1 of row i - 1, because grid rows are 0-based and points
        ' are 1-based. For point 2, with y = 10, the factor (10/10)^-0.167 is 1, so the expected
        ' deviation is BOmega·VelVientoMedia(2).
        Return {1, 2, 3}.Select(Function(i) Desviacion(Serie(m.VelVientoTurb, i)) / (BOmega * (m.VelVientoMedia(i) * (CDbl(m.PropDatGrdView.Rows(i - 1).Cells(1).Value) / 10) ^ -0.167))).ToArray()
    End Function

    ''' <summary>
    ''' Calculates the default points and opens the numeric results from the toolbar; Accion gets
    ''' the main window and the results window, which is closed after it.
    ''' </summary>
    Private Shared Sub EnTablas(ByVal Accion As Action(Of ARMA___VIENTO_TURBULENTO.ARMAFormMdi, ARMA___VIENTO_TURBULENTO.ResultTablasForm))
        ' Ui.Run is needed because the form's default instances belong to one thread and the
        ' window is answered by a timer on that thread's loop.
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Ui.Calcular(m, "Kaimal")
                   ' Setting the default instance to Nothing makes the next access create a fresh
                   ' results window, so no state is left over from earlier calls.
                   Programa.Forms.ResultTablasForm = Nothing
                   ' The answer is queued before the click because the window opens during the
                   ' click. If the click returned with the answer still queued, Ui.Run would fail
                   ' with a window-not-shown error.
                   Ui.Responder(Tablas, Sub(f)
                                            Accion(m, Programa.Forms.ResultTablasForm)
                                            f.Close()
                                        End Sub)
                   m.ResultNumModeloToolStrBtn.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Calcular_BloqueaEntradasYGeneraElVientoDelModelo()
        ' After calculating, the inputs are locked, the result and unlock buttons are enabled, and
        ' the three generated series keep the relations checked below.
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Ui.Calcular(m, "Kaimal")
                   Assert.Equal("Modelo Calculado", m.EstadoTolStrLbl.Text)
                   Assert.False(m.PropDatGrdView.Enabled OrElse m.NumGLNumUpDwn.Enabled OrElse m.TipoTerrenoComboBox.Enabled OrElse m.GenerarSeñalToolStrBtn.Enabled OrElse m.CargarArchivotxtToolStripBtn.Enabled OrElse m.NuevoToolStripMenuItem.Enabled)
                   Assert.True(m.ResultNumModeloToolStrBtn.Enabled AndAlso m.GuardarToolStrBtn.Enabled AndAlso m.GuardarEnArchivortfToolStripMenuItem.Enabled AndAlso m.DesbloqToolStrBtn.Enabled)
                   For i As Integer = 1 To 3
                       ' The mean of 6000 samples must fall within 0.1 of the point's mean wind
                       ' speed.
                       Assert.InRange(Serie(m.VelVientoTurb, i).Average(), m.VelVientoMedia(i) - 0.1, m.VelVientoMedia(i) + 0.1)
                       ' The turbulence-only series is the full wind minus its mean; sample 100 is
                       ' checked to 9 decimals.
                       Assert.Equal(m.VelVientoTurb(i, 100) - m.VelVientoMedia(i), m.VelVientoSoloTurb(i, 100), 9)
                       ' VelVientoSoloTurbMAX holds the largest absolute turbulence value,
                       ' compared exactly.
                       Assert.Equal(Serie(m.VelVientoSoloTurb, i).Max(Function(v) Math.Abs(v)), m.VelVientoSoloTurbMAX(i))
                   Next
                   ' The default terrain pairs with BOmega 0.3. Index 0 pairs with 0.45 and index
                   ' 3 with 0.15, as in the next method.
                   Cerca({1, 1, 1}, Razones(m, 0.3), 0.03)
                   Cerca(Kaimal, Correlaciones(m), 0.07)
               End Sub)
    End Sub

    <Fact>
    Public Sub Calcular_EspectroYTerrenoCambianElViento()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   ' The terrain is chosen before calculating, because calculating disables
                   ' TipoTerrenoComboBox.
                   m.TipoTerrenoComboBox.SelectedIndex = 0
                   Ui.Calcular(m, "Hojstrup")
                   Cerca(Hojstrup, Correlaciones(m), 0.07)
                   ' The spectrum changes the correlations, while the deviation still follows the
                   ' terrain's BOmega alone.
                   Cerca({1, 1, 1}, Razones(m, 0.45), 0.03)
                   ' A new main window is needed to change the terrain, since the last calculation
                   ' left the combo box disabled.
                   m = Ui.Principal()
                   m.TipoTerrenoComboBox.SelectedIndex = 3
                   Ui.Calcular(m, "Kaimal")
                   Cerca(Kaimal, Correlaciones(m), 0.07)
                   Cerca({1, 1, 1}, Razones(m, 0.15), 0.03)
               End Sub)
    End Sub

    <Fact>
    Public Sub Calcular_CeldaVaciaDaErrorYCancelarNoCalcula()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   ' Empties Vm of the second point, so the calculation is refused before its
                   ' dialog opens.
                   m.PropDatGrdView.Rows(1).Cells(2).Value = ""
                   Ui.Avisa("Generar Señal", "Existen celdas vacias")
                   m.GenerarSeñalToolStrBtn.PerformClick()
                   ' The status text is unchanged, which shows that no model was calculated.
                   Assert.Equal("Definiendo Propiedades del Modelo", m.EstadoTolStrLbl.Text)
                   m.PropDatGrdView.Rows(1).Cells(2).Value = "18"
                   ' Here the dialog opens, and Cancel must close it without calculating: the
                   ' inputs stay enabled, results stay disabled, and VelVientoTurb stays Nothing.
                   Ui.Responder("Iniciar Simulación", Sub(f) Programa.Forms.CalcularForm.CancelarBtn.PerformClick())
                   m.GenerarSeñalToolStrBtn.PerformClick()
                   Assert.False(Programa.Forms.CalcularForm.Visible)
                   Assert.True(m.PropDatGrdView.Enabled)
                   Assert.False(m.ResultNumModeloToolStrBtn.Enabled)
                   Assert.Null(m.VelVientoTurb)
               End Sub)
    End Sub

    <Fact>
    Public Sub ResultadosNumericos_TablasYAjustes()
        EnTablas(Sub(m, r)
                     ' The window opens on the turbulence-only table with one row per sample and
                     ' one column per point.
                     Dim g As DataGridView = r.ResultModDatGrdView
                     Assert.Equal("Velocidad de Viento, solo Turbulencia", r.ResultCombBox.Text)
                     Assert.Equal({"GL 1", "GL 2", "GL 3"}, g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                     Assert.Equal(6000, g.Rows.Count)
                     ' Row 5999 is sample 6000, and cell 2 is GL 3; values are rounded to 5
                     ' decimals until the user changes it.
                     Assert.Equal(Math.Round(m.VelVientoSoloTurb(3, 6000), 5), g.Rows(5999).Cells(2).Value)
                     Ui.Teclear("Número de Decimales", "2")
                     r.NumDeDecimalesToolStripMenuItem1.PerformClick()
                     ' The 2 decimals set just before carry over to the full-wind table at index
                     ' 1.
                     r.ResultCombBox.SelectedIndex = 1
                     Assert.Equal(Math.Round(m.VelVientoTurb(2, 1), 2), g.Rows(0).Cells(1).Value)
                     ' Index 0 shows the input points, where row 1 is the second default point (2,
                     ' 10, 18).
                     r.ResultCombBox.SelectedIndex = 0
                     Assert.Equal({"X", "Y", "Vm"}, g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                     Assert.Equal({2.0, 10.0, 18.0}, g.Rows(1).Cells.Cast(Of DataGridViewCell).Select(Function(c) CDbl(c.Value)))
                     Ui.Teclear("Ancho de las Columnas", "120")
                     r.AnchoDeLasColumnasToolStripMenuItem1.PerformClick()
                     Assert.Equal(120, g.Columns(2).Width)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ResultadosNumericos_DecimalesDe0a15YAnchoDe50a200()
        EnTablas(Sub(m, r)
                     r.ResultCombBox.SelectedIndex = 0
                     ' 16 is above 15, -1 is below 0, and x is not a number; each one warns and
                     ' leaves Decimales at 5.
                     For Each Malo As String In {"16", "-1", "x"}
                         Ui.Teclear("Número de Decimales", Malo)
                         Ui.Avisa("ARMAVIENTOTURBULENTO", "Número Inválido")
                         r.NumDeDecimalesToolStripMenuItem1.PerformClick()
                         Assert.Equal(5, r.Decimales)
                     Next
                     ' 49 and 201 fall just outside 50 to 200, and each leaves AnchCol at 80.
                     For Each Malo As String In {"49", "201", "x"}
                         Ui.Teclear("Ancho de las Columnas", Malo)
                         Ui.Avisa("ARMAVIENTOTURBULENTO", "Número Inválido")
                         r.AnchoDeLasColumnasToolStripMenuItem1.PerformClick()
                         Assert.Equal(80, r.AnchCol)
                     Next
                     ' Both upper bounds are accepted, so the ranges include their ends.
                     Ui.Teclear("Número de Decimales", "15")
                     r.NumDeDecimalesToolStripMenuItem1.PerformClick()
                     Ui.Teclear("Ancho de las Columnas", "200")
                     r.AnchoDeLasColumnasToolStripMenuItem1.PerformClick()
                     Assert.Equal({15, 200}, {r.Decimales, r.AnchCol})
                 End Sub)
    End Sub

    <Fact>
    Public Sub Graficas_ClicDerechoGraficaLaColumna()
        EnTablas(Sub(m, r)
                     ' The arguments are column 1 and row 10, so the right click lands on GL 2 and
                     ' opens the cell's context menu.
                     Ui.Disparar(r.ResultModDatGrdView, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(1, 10, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
                     Assert.True(r.DatGrdViewContMenStr.Visible)
                     r.GrafColToolStripMenuItem.PerformClick()
                     ' The first graph goes to Graf1Form. Its title joins the table's abbreviation
                     ' with the column number plus one.
                     Dim Grafica = Programa.Forms.Graf1Form
                     Assert.True(Grafica.Visible)
                     Assert.Equal("Gráfica VVTsT en el GL2", Grafica.Text)
                     Dim Caja As PictureBox = Grafica.GrafPicBox
                     Dim Dibujar = Function()
                                       Dim b As New Bitmap(Caja.Width, Caja.Height)
                                       Caja.DrawToBitmap(b, New Rectangle(0, 0, Caja.Width, Caja.Height))
                                       Return b
                                   End Function
                     Using Dibujo As Bitmap = Dibujar()
                         ' The curve puts sample k of GL 2 at x = 90 + 0.14·(k - 1).
                         Dim Cian As Integer = Color.DarkCyan.ToArgb()
                         ' By the mapping above, x = 510 = 90 + 0.14·3000 is sample 3001. The scan
                         ' covers y from 22 through Height - 3, looking for the curve's colour.
                         Assert.True(Enumerable.Range(22, Caja.Height - 24).Any(Function(y) Dibujo.GetPixel(510, y).ToArgb() = Cian))
                         ' A second graph of another table and column leaves the first one's picture as it was.
                         r.ResultCombBox.SelectedIndex = 1
                         ' Column 0 of the full-wind table (index 1) is graphed into the second
                         ' slot, Graf2Form.
                         Ui.Disparar(r.ResultModDatGrdView, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(0, 10, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
                         r.GrafColToolStripMenuItem.PerformClick()
                         Assert.Equal("Gráfica VVT en el GL1", Programa.Forms.Graf2Form.Text)
                         Using Otro As Bitmap = Dibujar()
                             ' Compares every pixel, so drawing a second graph must not touch the
                             ' first window's picture.
                             Assert.True(Enumerable.Range(0, Caja.Width).All(Function(x) Enumerable.Range(0, Caja.Height).All(Function(y) Otro.GetPixel(x, y) = Dibujo.GetPixel(x, y))))
                         End Using
                     End Using
                     Programa.Forms.Graf2Form.Close()
                     Grafica.Close()
                     ' Closing Graf1Form clears the G1 flag, which frees its slot.
                     Assert.False(r.G1)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Graficas_CincoComoMaximoYCerrarUnaLiberaSuLugar()
        EnTablas(Sub(m, r)
                     ' Five graphs of the current column fill slots 1 to 5.
                     For i As Integer = 1 To 5
                         r.GrafColToolStripMenuItem.PerformClick()
                     Next
                     Dim Graficas As Form() = {Programa.Forms.Graf1Form, Programa.Forms.Graf2Form, Programa.Forms.Graf3Form, Programa.Forms.Graf4Form, Programa.Forms.Graf5Form}
                     Assert.All(Graficas, Sub(g) Assert.True(g.Visible))
                     ' A sixth graph is refused with a warning.
                     Ui.Avisa("Gráficas", "máximo de 5")
                     r.GrafColToolStripMenuItem.PerformClick()
                     ' Graficas(2) is Graf3Form. Closing it frees slot 3, and the next graph
                     ' reopens there.
                     Graficas(2).Close()
                     r.GrafColToolStripMenuItem.PerformClick()
                     Assert.True(Programa.Forms.Graf3Form.Visible)
                     ' The forms are read again from Programa.Forms instead of Graficas, because
                     ' slot 3 now holds the window opened by the click above.
                     For Each g As Form In {Programa.Forms.Graf1Form, Programa.Forms.Graf2Form, Programa.Forms.Graf3Form, Programa.Forms.Graf4Form, Programa.Forms.Graf5Form}
                         g.Close()
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub Reporte_PideNombreEscribeElReporteYLoGuardaEnRtf()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Ui.Calcular(m, "Kaimal")
                   ' Resetting the default instance gives a fresh report window with its default
                   ' checkboxes.
                   Programa.Forms.ArchivoTexto = Nothing
                   Dim Ruta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".rtf")
                   ' With no project name yet, saving first warns and then asks for the title. The
                   ' answers are queued in that order, before the report window's own answer.
                   Ui.Avisa("Error", "Especifique un nombre al proyecto")
                   Ui.Teclear("Título del Proyecto", "Torre Norte")
                   Ui.Responder("ArchivoTexto", Sub(f)
                                                    Dim a = Programa.Forms.ArchivoTexto
                                                    a.GenerarArchBtn.PerformClick()
                                                    Dim Reporte As String = a.ArchivoRichTxtBox.Text
                                                    ' The report must hold the program name, the
                                                    ' project, point 2's row, the terrain, both table
                                                    ' headings and the last sample row with values
                                                    ' rounded to 3 decimals.
                                                    For Each Parte As String In {"SVTpro", "Proyecto: " & vbTab & "Torre Norte", "2" & vbTab & vbTab & "10" & vbTab & vbTab & "18", "Tipo de Terreno:  B",
                                                                                 "Velocidades de Viento Turbulento en cada GL", "sólo Turbulencia en cada GL",
                                                                                 "Punto" & vbTab & vbTab & "GL 1" & vbTab & vbTab & "GL 2" & vbTab & vbTab & "GL 3",
                                                                                 "6000" & vbTab & vbTab & Math.Round(m.VelVientoTurb(1, 6000), 3) & "         " & vbTab & Math.Round(m.VelVientoTurb(2, 6000), 3)}
                                                        Assert.Contains(Parte, Reporte)
                                                    Next
                                                    ' The Save As answer is queued inside the report
                                                    ' answer, just before the export click opens that
                                                    ' dialog.
                                                    Ui.Archivo("Save As", Ruta, "Save")
                                                    a.ExpArchTxtToolStrBtn.PerformClick()
                                                    f.Close()
                                                End Sub)
                   m.GuardarToolStrBtn.PerformClick()
                   ' The saved file starts with the RTF header and includes the project name.
                   Assert.StartsWith("{\rtf", File.ReadAllText(Ruta))
                   Assert.Contains("Torre Norte", File.ReadAllText(Ruta))
               End Sub)
    End Sub

    <Fact>
    Public Sub Reporte_BloquesDeCincoColumnasSoloTablasMarcadasYVacioNoSeGuarda()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   ' Seven points give a second block of columns. Rows 3 to 6 get points 4 to 7:
                   ' for i = 3 that is x 4, y 20, Vm 23, and for i = 6 it is x 7, y 35, Vm 26.
                   m.NumGLNumUpDwn.Value = 7
                   For i As Integer = 3 To 6
                       m.PropDatGrdView.Rows(i).SetValues(CStr(i + 1), CStr(5 * (i + 1)), CStr(20 + i))
                   Next
                   Ui.Calcular(m, "Kaimal")
                   ' Setting the label directly means the report does not ask for a project name.
                   m.ProyectoLabel.Text = "Torre"
                   Programa.Forms.ArchivoTexto = Nothing
                   Ui.Responder("ArchivoTexto", Sub(f)
                                                    Dim a = Programa.Forms.ArchivoTexto
                                                    a.VVTsTchkbox.Checked = False
                                                    a.GenerarArchBtn.PerformClick()
                                                    Dim Reporte As String = a.ArchivoRichTxtBox.Text
                                                    ' Carriage returns are removed so the check does not
                                                    ' depend on line endings. The first block ends after
                                                    ' GL 5, and the second starts a new Punto header
                                                    ' with GL 6 and GL 7.
                                                    Assert.Contains("GL 4" & vbTab & vbTab & "GL 5" & vbLf, Reporte.Replace(vbCr, ""))
                                                    Assert.Contains("Punto" & vbTab & vbTab & "GL 6" & vbTab & vbTab & "GL 7" & vbLf, Reporte.Replace(vbCr, ""))
                                                    ' With VVTsTchkbox unchecked, the turbulence-only
                                                    ' table is left out of the report.
                                                    Assert.DoesNotContain("sólo Turbulencia", Reporte)
                                                    ' No file dialog is queued, so exporting an empty
                                                    ' report must not open one.
                                                    a.ArchivoRichTxtBox.Clear()
                                                    a.ExpArchTxtToolStrBtn.PerformClick()
                                                    f.Close()
                                                End Sub)
                   m.GuardarEnArchivortfToolStripMenuItem.PerformClick()
               End Sub)
    End Sub
End Class
