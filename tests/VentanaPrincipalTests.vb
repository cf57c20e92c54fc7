Imports System.IO

''' <summary>
''' The main window's jobs, through the default form instances as the program joins them.
''' </summary>
Public Class VentanaPrincipalTests
    ''' <summary>
    ''' Title of the prompt that follows the file dialog when loading points. In the menu case OK is
    ''' pressed on the default with three lines before the data; in the toolbar case 1 is typed, and
    ''' that file has one line before the data.
    ''' </summary>
    Private Const Cargar As String = "Cargar Archivo de Texto *.txt"

    ''' <summary>
    ''' Joins a row's three cells with semicolons; an empty or Nothing cell adds nothing, so an
    ''' empty row gives ";;".
    ''' </summary>
    Private Shared Function Fila(ByVal m As ARMA___VIENTO_TURBULENTO.ARMAFormMdi, ByVal i As Integer) As String
        With m.PropDatGrdView.Rows(i)
            Return .Cells(0).Value & ";" & .Cells(1).Value & ";" & .Cells(2).Value
        End With
    End Function

    ''' <summary>
    ''' Edits cell (0, 0) the way a user would. Marking the cell dirty before EndEdit makes the grid
    ''' commit the text through its editing events, which is where the validation runs.
    ''' </summary>
    Private Shared Sub Teclea(ByVal m As ARMA___VIENTO_TURBULENTO.ARMAFormMdi, ByVal Texto As String)
        m.PropDatGrdView.CurrentCell = m.PropDatGrdView.Rows(0).Cells(0)
        m.PropDatGrdView.BeginEdit(True)
        m.PropDatGrdView.EditingControl.Text = Texto
        m.PropDatGrdView.NotifyCurrentCellDirty(True)
        m.PropDatGrdView.EndEdit()
    End Sub

    ''' <summary>
    ''' Writes the content to a new temporary file with a unique name and returns its path.
    ''' </summary>
    Private Shared Function Texto(ByVal Contenido As String) As String
        Dim Ruta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllText(Ruta, Contenido)
        Return Ruta
    End Function

    ''' <summary>
    ''' Resets both default instances and shows the splash screen, which then opens the main window.
    ''' The splash is returned so the caller can check it after the main window closes.
    ''' </summary>
    Private Shared Function Inicio() As ARMA___VIENTO_TURBULENTO.Presentacion
        Programa.Forms.ARMAFormMdi = Nothing
        Programa.Forms.Presentacion = Nothing
        Programa.Forms.Presentacion.Show()
        Dim Presentacion As ARMA___VIENTO_TURBULENTO.Presentacion = Programa.Forms.Presentacion
        ' Waits up to 5 seconds, pumping messages, for the splash screen to hide.
        Assert.True(Ui.Esperar(Function() Not Presentacion.Visible, 5))
        Return Presentacion
    End Function

    <Fact>
    Public Sub Inicio_PresentacionLuegoVentanaConTresPuntosDibujados()
        Ui.Run(Sub()
                   Dim Desde As Date = Date.Now
                   Inicio()
                   ' The splash screen stays up at least 2.5 seconds.
                   Assert.True((Date.Now - Desde).TotalSeconds >= 2.5)
                   Dim m = Programa.Forms.ARMAFormMdi
                   Assert.True(m.Visible)
                   Assert.Equal("SVTpro", m.Text)
                   Assert.Equal({"1;5;16", "2;10;18", "3;15;20"}, {Fila(m, 0), Fila(m, 1), Fila(m, 2)})
                   Assert.Equal("B", m.TipoTerrenoComboBox.Text)
                   Dim Caja As PictureBox = m.PuntosPicBox
                   Using Dibujo As New Bitmap(Caja.Width, Caja.Height)
                       Caja.DrawToBitmap(Dibujo, New Rectangle(0, 0, Caja.Width, Caja.Height))
                       ' The point (3, 15) has the largest x and y, so it sits at 88% of both.
                       Assert.Equal(Color.FromArgb(200, 0, 0).ToArgb(), Dibujo.GetPixel(CInt(10 + Caja.Width * 0.88), CInt(Caja.Height - 10 - Caja.Height * 0.88)).ToArgb())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub NombreDelProyecto()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Ui.Teclear("Título del Proyecto", "Torre Norte")
                   m.NombreDelProyectoToolStripMenuItem.PerformClick()
                   Assert.Equal("Torre Norte", m.ProyectoLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub NombreDelProyecto_CancelarPreguntaDeNuevoYMasDe100CaracteresDaError()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   ' The first prompt is cancelled and the prompt shows again; the second answer,
                   ' exactly 100 characters, is accepted.
                   Ui.Pulsar("Título del Proyecto", "Cancel")
                   Ui.Teclear("Título del Proyecto", New String("a"c, 100))
                   m.NombreDelProyectoToolStripMenuItem.PerformClick()
                   Assert.Equal(100, m.ProyectoLabel.Text.Length)
                   Ui.Teclear("Título del Proyecto", New String("b"c, 101))
                   ' At 101 characters an error is shown and the label keeps the previous title.
                   Ui.Avisa("Error", "debe ser menor a 100")
                   m.NombreDelProyectoToolStripMenuItem.PerformClick()
                   Assert.Equal(New String("a"c, 100), m.ProyectoLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub NumeroDePuntos_AgregaFilasVaciasYQuitaLasUltimas()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   ' Any change in the number of points resets this label to Ninguno.
                   m.ArchivoLabel.Text = "Archivo de Texto cargado"
                   ' Going from 3 to 5 points keeps the first three rows and adds empty ones.
                   m.NumGLNumUpDwn.UpButton()
                   m.NumGLNumUpDwn.UpButton()
                   Assert.Equal(5, m.PropDatGrdView.Rows.Count)
                   Assert.Equal({"3;15;20", ";;", ";;"}, {Fila(m, 2), Fila(m, 3), Fila(m, 4)})
                   Assert.Equal("5", m.NoGLLabel.Text)
                   Assert.Equal("Ninguno", m.ArchivoLabel.Text)
                   ' Going down to 2 keeps the first rows and drops the last ones.
                   m.NumGLNumUpDwn.Value = 2
                   Assert.Equal(2, m.PropDatGrdView.Rows.Count)
                   Assert.Equal({"1;5;16", "2;10;18"}, {Fila(m, 0), Fila(m, 1)})
                   Assert.Equal("2", m.NoGLLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EditarCelda_NumeroConPuntoPasa()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Teclea(m, "12.75")
                   Assert.Equal("12.75;5;16", Fila(m, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditarCelda_DosPuntosPuntoSoloOLetraDanErrorYVacianLaCelda()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   ' Two points, a letter, or a point alone each give a warning and empty the
                   ' cell.
                   For Each Malo As String In {"1.2.3", "7a", "."}
                       Ui.Avisa("Error", "Número Inválido")
                       Teclea(m, Malo)
                       Assert.Equal(";5;16", Fila(m, 0))
                   Next
                   ' No warning is queued, so an empty cell must pass without a message box.
                   Teclea(m, "")
                   Assert.Equal(";5;16", Fila(m, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub Nuevo_DosFilasVacias()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   m.NuevoToolStripMenuItem.PerformClick()
                   Assert.Equal(2, m.PropDatGrdView.Rows.Count)
                   Assert.Equal({";;", ";;"}, {Fila(m, 0), Fila(m, 1)})
               End Sub)
    End Sub

    <Fact>
    Public Sub CargarArchivo_DesdeElMenu()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   ' Three lines come before four tab-separated rows; 8.5 keeps its decimal point.
                   Dim Ruta As String = Texto("Puntos" & vbCrLf & "x y Vm" & vbCrLf & "--" & vbCrLf &
                                              "0" & vbTab & "4" & vbTab & "12" & vbCrLf & "6" & vbTab & "8.5" & vbTab & "14" & vbCrLf &
                                              "12" & vbTab & "12" & vbTab & "16" & vbCrLf & "18" & vbTab & "16" & vbTab & "18.5" & vbCrLf)
                   Ui.Archivo("Abrir documento", Ruta, "Open")
                   Ui.Pulsar(Cargar, "OK")
                   m.CargarArchivotxtToolStripMenuItem.PerformClick()
                   Assert.Equal(4, m.PropDatGrdView.Rows.Count)
                   Assert.Equal({"0;4;12", "6;8.5;14", "12;12;16", "18;16;18.5"}, {Fila(m, 0), Fila(m, 1), Fila(m, 2), Fila(m, 3)})
                   Assert.Equal("4", m.NoGLLabel.Text)
                   Assert.Equal("Archivo de Texto cargado", m.ArchivoLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CargarArchivo_DesdeLaBarra()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Dim Ruta As String = Texto("x y Vm" & vbCrLf & "1" & vbTab & "2" & vbTab & "3" & vbCrLf & "4" & vbTab & "5" & vbTab & "6" & vbCrLf)
                   Ui.Archivo("Abrir documento", Ruta, "Open")
                   Ui.Teclear(Cargar, "1")
                   m.CargarArchivotxtToolStripBtn.PerformClick()
                   Assert.Equal({"1;2;3", "4;5;6"}, {Fila(m, 0), Fila(m, 1)})
                   Assert.Equal(2, m.PropDatGrdView.Rows.Count)
                   Assert.Equal("Archivo de Texto cargado", m.ArchivoLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CargarArchivo_ValorNoNumericoOLineaCortaDanErrorYCancelarNoCambiaNada()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   ' Cancelling the file dialog leaves the default points untouched.
                   Ui.Pulsar("Abrir documento", "Cancel")
                   m.CargarArchivotxtToolStripMenuItem.PerformClick()
                   Assert.Equal({"1;5;16", "2;10;18", "3;15;20"}, {Fila(m, 0), Fila(m, 1), Fila(m, 2)})
                   For Each Linea As String In {"1" & vbTab & "x" & vbTab & "3", "1" & vbTab & "2"}
                       ' One header line, one good row, then a bad line that is either non-numeric
                       ' or has only two values.
                       Ui.Archivo("Abrir documento", Texto("a" & vbCrLf & "4" & vbTab & "5" & vbTab & "6" & vbCrLf & Linea & vbCrLf), "Open")
                       Ui.Teclear(Cargar, "1")
                       Ui.Avisa(Cargar, "No cumple con el formato establecido")
                       m.CargarArchivotxtToolStripMenuItem.PerformClick()
                       Assert.Equal(2, m.PropDatGrdView.Rows.Count)
                       ' A rejected file leaves two empty rows, not the good row read before the
                       ' error, and the label reads Ninguno.
                       Assert.Equal({";;", ";;"}, {Fila(m, 0), Fila(m, 1)})
                       Assert.Equal("Ninguno", m.ArchivoLabel.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Unidades_EncabezadosSiguenLaUnidadElegida()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Assert.Equal(1, m.UnidadesTolStrCombBox.Items.Count)
                   ' The header is changed on purpose, and the selection is moved away and back,
                   ' so the change of unit rewrites all three headers.
                   m.CoordX.HeaderText = "X"
                   m.UnidadesTolStrCombBox.SelectedIndex = -1
                   m.UnidadesTolStrCombBox.SelectedIndex = 0
                   Assert.Equal({"X     (m)", "Y     (m)", "Vm     (m/s)"}, {m.CoordX.HeaderText, m.CoordY.HeaderText, m.VelMed.HeaderText})
               End Sub)
    End Sub

    <Fact>
    Public Sub AyudaDelTerreno_SeMuestraJuntoAlPunteroYSeCierraAlSalir()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Ui.Disparar(m.AyudaTipoTerrBtn, "OnMouseEnter", EventArgs.Empty)
                   Dim Ayuda = Programa.Forms.AyudaForm
                   Assert.True(Ayuda.Visible)
                   ' The help window takes the size of its 492 by 343 image.
                   Assert.Equal(New Size(492, 343), Ayuda.BackgroundImage.Size)
                   Assert.Equal(Ayuda.BackgroundImage.Size, Ayuda.Size)
                   ' The window opens 24 pixels to the right of the pointer, and leaving the
                   ' button disposes it.
                   Assert.Equal(Control.MousePosition.X + 24, Ayuda.Location.X)
                   Ui.Disparar(m.AyudaTipoTerrBtn, "OnMouseLeave", EventArgs.Empty)
                   Assert.True(Ayuda.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub Desbloquear_CancelarMantieneYAceptarHabilitaLasEntradas()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Ui.Calcular(m, "Kaimal")
                   ' Cancel keeps the inputs locked and the results available.
                   Ui.Pulsar("Desbloquear controles", "Cancel")
                   m.DesbloqToolStrBtn.PerformClick()
                   Assert.False(m.PropDatGrdView.Enabled)
                   Assert.True(m.ResultNumModeloToolStrBtn.Enabled)
                   Ui.Pulsar("Desbloquear controles", "OK")
                   m.DesbloqToolStrBtn.PerformClick()
                   Assert.True(m.PropDatGrdView.Enabled AndAlso m.NumGLNumUpDwn.Enabled AndAlso m.TipoTerrenoComboBox.Enabled AndAlso m.GenerarSeñalToolStrBtn.Enabled)
                   ' Unlocking disables the results, save and unlock buttons again, and the status
                   ' returns to defining the model.
                   Assert.False(m.ResultNumModeloToolStrBtn.Enabled OrElse m.GuardarToolStrBtn.Enabled OrElse m.DesbloqToolStrBtn.Enabled)
                   Assert.Equal("Definiendo Propiedades del Modelo", m.EstadoTolStrLbl.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AcercaDe_DibujaLaVentana()
        Ui.Run(Sub()
                   Dim m = Ui.Principal()
                   Ui.Responder("Acerca de SVTpro", Sub(f)
                                                        Using Dibujo As New Bitmap(f.Width, f.Height)
                                                            ' The window is drawn and closed inside the answer,
                                                            ' so the modal call returns; the pixel is checked
                                                            ' afterwards.
                                                            f.DrawToBitmap(Dibujo, New Rectangle(0, 0, f.Width, f.Height))
                                                            f.Close()
                                                            Dim Fondo As Color = Dibujo.GetPixel(200, 278)
                                                            Assert.True(Fondo.R > 150 AndAlso Fondo.G < 20, Fondo.ToString())
                                                        End Using
                                                    End Sub)
                   m.AboutToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Salir_CierraLaVentanaYTerminaElPrograma()
        Ui.Run(Sub()
                   Dim Presentacion = Inicio()
                   Dim m = Programa.Forms.ARMAFormMdi
                   ' Exit disposes the main window and the splash screen.
                   m.ExitToolStripMenuItem.PerformClick()
                   Assert.True(m.IsDisposed)
                   ' The splash screen is the application's main form, so closing it ends the program.
                   Assert.True(Presentacion.IsDisposed)
               End Sub)
    End Sub
End Class
