' Collects a set of points (x, y, mean wind speed) in a grid, draws them to scale in a picture
' box, and turns them into simulated wind-speed series. The grid is filled by typing, which
' CellEndEdit checks, or from a tab-separated text file, and NumGLNumUpDwn sets the point count:
' its ValueChanged handler adds or removes grid rows and redraws. SubARMA reads a point table
' passed to it and fills the public arrays VelVientoMedia, VelVientoTurb and VelVientoSoloTurb.
' SubRefValoresMaximos reads those arrays, so it needs SubARMA to have run first with the same
' point count. Every grid cell must hold a string, never Nothing, because drawing and checking
' read each cell with ToString.
Imports System.Math
Imports Matrix

Public Class ARMAFormMdi
    Public R, C As Integer
    ''' <summary>
    ''' Starts at 0, so the first ValueChanged, fired from Load, adds every row.
    ''' </summary>
    Public NumGLAnterior As Integer
    ''' <summary>
    ''' Indexed 1 to the point count; index 0 is never written. SubARMA copies the third column of
    ''' its input here.
    ''' </summary>
    Public VelVientoMedia() As Double
    ''' <summary>
    ''' Mean-free fluctuation per point (first index) and time step (second index, 1 to 6000),
    ''' written by SubARMA.
    ''' </summary>
    Public VelVientoSoloTurb(,) As Double
    ''' <summary>
    ''' Same layout as VelVientoSoloTurb, but holding the mean speed plus the fluctuation.
    ''' </summary>
    Public VelVientoTurb(,) As Double
    ''' <summary>
    ''' Per point, the largest absolute distance from the mean in VelVientoTurb, set by
    ''' SubRefValoresMaximos.
    ''' </summary>
    Public VelVientoTurbMAX() As Double
    Public VelVientoSoloTurbMAX() As Double
    ''' <summary>
    ''' Setting the count fires NumGLNumUpDwn_ValueChanged, which adds the grid rows the following
    ''' lines fill, so it must come first. The values are strings, as typed ones are: Mono's grid
    ''' parses an edit to the type of the value the cell already holds.
    ''' </summary>
    Private Sub ARMAFormMdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumGLNumUpDwn.Value = 3
        ProyectoLabel.Text = ""
        ArchivoLabel.Text = "Ninguno"
        PropDatGrdView.Rows(0).Cells(0).Value = "1"
        PropDatGrdView.Rows(1).Cells(0).Value = "2"
        PropDatGrdView.Rows(2).Cells(0).Value = "3"
        PropDatGrdView.Rows(0).Cells(1).Value = "5"
        PropDatGrdView.Rows(1).Cells(1).Value = "10"
        PropDatGrdView.Rows(2).Cells(1).Value = "15"
        PropDatGrdView.Rows(0).Cells(2).Value = "16"
        PropDatGrdView.Rows(1).Cells(2).Value = "18"
        PropDatGrdView.Rows(2).Cells(2).Value = "20"
        ' Selecting index 0 fires SelectedIndexChanged, which sets the metric column headers.
        UnidadesTolStrCombBox.SelectedIndex = 0
        ' Index 1 makes SubARMA use a terrain factor of 0.3.
        TipoTerrenoComboBox.SelectedIndex = 1
        DibujaPuntos()
    End Sub
    ''' <summary>
    ''' Draws into a buffer and renders in one step to avoid flicker. DibujaPuntos draws the same
    ''' picture, so keep the two in step. The buffer covers the whole box, as in every form's Paint:
    ''' Mono draws a buffer for a smaller clip rectangle from that rectangle's corner.
    ''' </summary>
    Private Sub PuntosPicBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PuntosPicBox.Paint
        Dim i As Integer
        Dim GL As Integer = NumGLNumUpDwn.Value
        Dim h, w As Single
        h = PuntosPicBox.Height
        w = PuntosPicBox.Width
        ' Obtener doble buffer
        Dim currentContext As BufferedGraphicsContext = BufferedGraphicsManager.Current
        Dim bufferedGraphics As BufferedGraphics = currentContext.Allocate(e.Graphics, PuntosPicBox.ClientRectangle)
        ' Dibujar doble buffer
        Dim BackBrush As New SolidBrush(Color.FromArgb(230, 230, 230)), TitleBrush As New SolidBrush(Color.FromArgb(61, 68, 88)), PointBrush As New SolidBrush(Color.FromArgb(200, 0, 0))
        Dim GridPen As New Pen(Color.FromArgb(235, 235, 235)), MajorGridPen As New Pen(Color.FromArgb(242, 242, 242)), BorderPen As New Pen(Color.FromArgb(39, 45, 56))
        bufferedGraphics.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' The form's client rectangle is passed, but the buffer was allocated for the box, so the
        ' fill is clipped to the box.
        bufferedGraphics.Graphics.FillRectangle(BackBrush, Me.ClientRectangle)
        ' Dibuja los ejes y los pueden de distancia
        For i = 1 To (h / 10)
            bufferedGraphics.Graphics.DrawLine(GridPen, 0, i * 10, w, i * 10)
        Next
        For i = 1 To w / 10
            bufferedGraphics.Graphics.DrawLine(GridPen, i * 10, 0, i * 10, h)
        Next
        ' Major lines are counted up from the bottom row of the minor grid, every fifth line, so
        ' they line up with the axes drawn near the bottom-left corner.
        For i = (h / 10) - 1 To 1 Step -5
            bufferedGraphics.Graphics.DrawLine(MajorGridPen, 0, i * 10, w, i * 10)
        Next
        ' Vertical major lines start at the first minor line and repeat every fifth one: i = 1, 6,
        ' 11, and so on.
        For i = 1 To w / 10 Step 5
            bufferedGraphics.Graphics.DrawLine(MajorGridPen, i * 10, 0, i * 10, h)
        Next
        ' Dibujar Titulo (Puntos a analizar)
        bufferedGraphics.Graphics.FillRectangle(TitleBrush, 0, 0, w, 20)
        bufferedGraphics.Graphics.DrawRectangle(BorderPen, 0, 0, w - 1, h - 1)
        bufferedGraphics.Graphics.DrawLine(BorderPen, 0, 20, w - 1, 20)
        ' Dibuja ejes cartesianos (x,y)
        Dim GradBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(70, 0), Color.LimeGreen, Color.Green)
        Dim Pen1 As New Pen(GradBrush, 4)
        Dim GradBrush2 As New Drawing2D.LinearGradientBrush(New Point(10, h - 0), New Point(10, h - 70), Color.LimeGreen, Color.Green)
        Dim Pen2 As New Pen(GradBrush2, 4)
        Pen1.StartCap = Drawing2D.LineCap.DiamondAnchor
        Pen1.EndCap = Drawing2D.LineCap.ArrowAnchor
        Pen2.StartCap = Drawing2D.LineCap.DiamondAnchor
        Pen2.EndCap = Drawing2D.LineCap.ArrowAnchor
        bufferedGraphics.Graphics.DrawLine(Pen1, 10, h - 10, 70, h - 10)
        bufferedGraphics.Graphics.DrawLine(Pen2, 10, h - 10, 10, h - 70)
        Dim Font1 As Font = New Font("Arial Narrow", 10.5, FontStyle.Italic Or FontStyle.Bold)
        bufferedGraphics.Graphics.DrawString("Puntos a analizar", Font1, Brushes.Yellow, 5, 10 - Font1.Height / 2)
        Dim Font2 As Font = New Font("Arial Narrow", 10, FontStyle.Bold)        ' Dibuja coordenadas 
        bufferedGraphics.Graphics.DrawString("x", Font2, Brushes.Green, 75 - bufferedGraphics.Graphics.MeasureString("x", Font2, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, h - 11 - Font2.Height / 2)
        bufferedGraphics.Graphics.DrawString("y", Font2, Brushes.Green, 9 - bufferedGraphics.Graphics.MeasureString("y", Font2, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, h - 80 - Font2.Height / 2)
        ' Arrays run 0 to GL and only 1 to GL is used: point i comes from grid row i - 1.
        Dim Vm(GL) As Single
        Dim x(GL) As Single
        Dim y(GL) As Single
        Dim xmax As Single
        Dim ymax As Single
        ' Every cell is read with ToString, so no cell may hold Nothing; ValueChanged and
        ' CellEndEdit store "" for empty cells.
        For i = 1 To GL
            ' An empty cell counts as 0, so a partly filled row still shows up as a point.
            If PropDatGrdView.Rows(i - 1).Cells(0).Value.ToString = "" Then
                x(i) = 0
            Else : x(i) = PropDatGrdView.Rows(i - 1).Cells(0).Value
            End If
            If PropDatGrdView.Rows(i - 1).Cells(1).Value.ToString = "" Then
                y(i) = 0
            Else : y(i) = PropDatGrdView.Rows(i - 1).Cells(1).Value
            End If
            If PropDatGrdView.Rows(i - 1).Cells(2).Value.ToString = "" Then
                Vm(i) = 0
            Else : Vm(i) = PropDatGrdView.Rows(i - 1).Cells(2).Value
            End If
            ' xmax and ymax start at 0, so only positive coordinates widen the scale.
            If xmax < x(i) Then
                xmax = x(i)
            End If
            If ymax < y(i) Then
                ymax = y(i)
            End If
        Next i
        ' All points at x = 0 (or empty) would divide by zero below; 1 keeps every point on the
        ' left edge.
        If xmax = 0 Then
            xmax = 1
        End If
        If ymax = 0 Then
            ymax = 1
        End If
        Dim Font3 As Font = New Font("Arial Narrow", 10, FontStyle.Bold)
        ' Each coordinate maps onto 0 to 88% of the box, so the largest point leaves room for its
        ' 12-pixel dot and label. For example, w = 400, x = 2, xmax = 3 gives 4 + 400 * 0.88 * 2 /
        ' 3 ≈ 238.7. With h = 300, y = 10, ymax = 15 it gives 300 - 16 - 176 = 108.
        For i = 1 To GL
            ' Dibuja los puntos a analizar
            bufferedGraphics.Graphics.FillEllipse(PointBrush, CSng(4 + w * 0.88 * (x(i) / xmax)), CSng(h - 16 - h * 0.88 * (y(i) / ymax)), 12, 12)
            ' Dibuja los datos de Vm(x,y) de cada punto a analizar
            bufferedGraphics.Graphics.DrawString("Vm = " & Vm(i), Font3, PointBrush, 14 + w * 0.88 * (x(i) / xmax), h - 14 - Font3.Height - h * 0.88 * (y(i) / ymax))
            bufferedGraphics.Graphics.DrawString("(" & x(i) & ", " & y(i) & ")", Font3, PointBrush, 14 + w * 0.88 * (x(i) / xmax), h - 14 - 2 * Font3.Height - h * 0.88 * (y(i) / ymax))
        Next i
        ' Render copies the buffer to e.Graphics in one step. The buffer and every pen, brush and
        ' font are then disposed, since each Paint creates new ones.
        bufferedGraphics.Render()
        bufferedGraphics.Dispose()
        BackBrush.Dispose() : TitleBrush.Dispose() : PointBrush.Dispose() : GridPen.Dispose() : MajorGridPen.Dispose() : BorderPen.Dispose()
        GradBrush.Dispose() : Pen1.Dispose() : GradBrush2.Dispose() : Pen2.Dispose() : Font1.Dispose() : Font2.Dispose() : Font3.Dispose()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The hidden splash screen Presentacion is the application's main form, so closing it ends the
    ''' program; Mono does not close it with this window, its owner.
    ''' </summary>
    Private Sub ARMAFormMdi_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Presentacion.Close()
    End Sub
    Private Sub NombreDelProyectoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NombreDelProyectoToolStripMenuItem.Click
        Dim x As String
        Dim DefaultValue As String
        DefaultValue = ProyectoLabel.Text
' InputBox returns "" both for an empty reply and for Cancel, so the prompt repeats until a name
' is given.
AA:     x = InputBox("Introduzca el Nombre o Título del Proyecto", "Título del Proyecto", DefaultValue)
        If x = "" Then
            GoTo AA
        ElseIf x.Length > 100 Then
            MsgBox("El numero de caracteres" & vbCrLf & "debe ser menor a 100", , "Error")
        Else
            ProyectoLabel.Text = x
        End If
    End Sub
    ''' <summary>
    ''' NumGLAnterior holds the previous count, so DiffGL is the number of rows to add or remove. It
    ''' must be updated only after the rows change.
    ''' </summary>
    Private Sub NumGLNumUpDwn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumGLNumUpDwn.ValueChanged
        Dim DiffGL As Integer = NumGLNumUpDwn.Value - NumGLAnterior
        ' A zero difference changes no rows but still refreshes the label, the picture and the
        ' file label.
        If DiffGL = 0 Then
        ElseIf DiffGL > 0 Then
            PropDatGrdView.Rows.Add(DiffGL)
            ' New rows get "" in every cell so that later ToString reads never meet Nothing.
            For i As Integer = NumGLAnterior To NumGLNumUpDwn.Value - 1
                PropDatGrdView.Rows(i).Cells(0).Value = ""
                PropDatGrdView.Rows(i).Cells(1).Value = ""
                PropDatGrdView.Rows(i).Cells(2).Value = ""
            Next i
        ElseIf DiffGL < 0 Then
            ' The loop runs -DiffGL times, each time removing the row at the new count. For
            ' example, going from 5 to 3 gives DiffGL = -2: i = 0 and -1 each remove row index 3,
            ' so rows 4 and 5 go.
            For i As Integer = 0 To DiffGL + 1 Step -1
                PropDatGrdView.Rows.RemoveAt(NumGLNumUpDwn.Value)
            Next i
        End If
        NoGLLabel.Text = (NumGLNumUpDwn.Value).ToString
        NumGLAnterior = NumGLNumUpDwn.Value
        DibujaPuntos()
        ' Any change to the count means the grid no longer matches a loaded file.
        ArchivoLabel.Text = "Ninguno"
    End Sub
    ''' <summary>
    ''' Each character is checked on its own. Digits and at most one decimal point pass, but not a
    ''' point alone; any other character clears the cell, before the message shows: the picture
    ''' may repaint behind it and reads every cell as a number.
    ''' </summary>
    Private Sub PropDatGrdView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PropDatGrdView.CellEndEdit
        Dim i, j As Integer
        Dim PropDatVal As String
        ' The cell just edited is the current cell. A cleared cell's Nothing becomes a String that
        ' compares equal to "", so it takes the Else branch below and is stored as "".
        Dim CurText As String = PropDatGrdView.CurrentCell.Value
        If CurText <> "" Then
            For i = 0 To Len(PropDatGrdView.CurrentCell.Value.ToString) - 1
                ' Takes the character at position i of the cell text.
                PropDatVal = PropDatGrdView.CurrentCell.Value.ToString(i)
                If IsNumeric(PropDatVal) Then
                ElseIf PropDatVal = "." And Len(CurText) > 1 Then
                    For j = i + 1 To Len(PropDatGrdView.CurrentCell.Value.ToString) - 1
                        PropDatVal = PropDatGrdView.CurrentCell.Value.ToString(j)
                        If PropDatVal = "." Then
                            PropDatGrdView.CurrentCell.Value = ""
                            MsgBox("Número Inválido", vbExclamation + vbOKOnly, "Error")
                            Exit Sub
                        End If
                    Next j
                Else
                    If IsNumeric(PropDatVal) Then
                    Else
                        PropDatGrdView.CurrentCell.Value = ""
                        MsgBox("Número Inválido", vbExclamation + vbOKOnly, "Error")
                        Exit Sub
                    End If
                End If
            Next i
        Else : PropDatGrdView.CurrentCell.Value = ""
            Exit Sub
        End If
        ' The picture is redrawn only after a value that passed the check; every rejection above
        ' exits before this line.
        DibujaPuntos()
    End Sub
    Private Sub PropDatGrdView_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles PropDatGrdView.CellMouseClick
    End Sub
    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        NumGLNumUpDwn.Focus()
        ' Setting the count fires ValueChanged, which brings the grid to exactly two rows. If it
        ' was already 2 no rows change, which is why both rows are cleared explicitly next.
        NumGLNumUpDwn.Value = 2
        PropDatGrdView.Rows(0).Cells(0).Value = ""
        PropDatGrdView.Rows(1).Cells(0).Value = ""
        PropDatGrdView.Rows(0).Cells(1).Value = ""
        PropDatGrdView.Rows(1).Cells(1).Value = ""
        PropDatGrdView.Rows(0).Cells(2).Value = ""
        PropDatGrdView.Rows(1).Cells(2).Value = ""
    End Sub
    Private Sub CargarArchivotxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargarArchivotxtToolStripMenuItem.Click
        ' Any runtime error in this handler jumps to the message at the end and resets the grid.
        ' Examples are a file read failure, a line with fewer than three tab-separated fields, or
        ' a point count outside the up-down control's range.
        On Error GoTo RevisionArchivoTexto
        Dim ArchivoTexto, TextoArchivo, VarInputBox As String
        Dim i, n, NumPuntos As Integer
        Dim Lineas() As String
        With CargarArchivoOpenFD
            .Title = "Abrir documento"
            .FileName = ""
            .FilterIndex = 0
            .Filter = "Archivos de texto *.txt | *.txt"
            .CheckFileExists = True
            .ShowDialog()
        End With
        Dim message As String
        Dim title As String
        Dim defaultvalue As String
        message = "Introduzca el número de los primeros renglones" & vbCrLf
        message &= "que se omitirán"
        title = "Cargar Archivo de Texto *.txt" : defaultvalue = "3"
        ' FileName was cleared before the dialog, so it is still "" after Cancel.
        If CargarArchivoOpenFD.FileName = "" Then Exit Sub
        ArchivoTexto = CargarArchivoOpenFD.FileName
        TextoArchivo = My.Computer.FileSystem.ReadAllText(ArchivoTexto)
' An empty reply or Cancel asks again. A non-numeric reply shows a message and asks again.
w1:     VarInputBox = InputBox(message, title, defaultvalue)
        If VarInputBox = "" Then GoTo w1
        If IsNumeric(VarInputBox) Then
        Else
            MsgBox("Número inválido" & vbCrLf & vbCrLf & "El valor introducido no es un número", , "Cargar Archivo de Texto *.txt")
            GoTo w1
        End If
        n = CInt(VarInputBox)
        ' Lines are split only on CR LF pairs.
        Lineas = Split(TextoArchivo, vbCrLf)
        ' The last piece after the split is not read; it is empty when the file ends with a line
        ' break. For example, 3 header lines plus 4 data lines ending in CR LF give 8 pieces, and
        ' 8 - (3 + 1) = 4 points.
        NumPuntos = Lineas.Length - (n + 1)
        NuevoToolStripMenuItem_Click(sender, e)
        ' Fires ValueChanged, which grows the grid from two rows to NumPuntos rows.
        NumGLNumUpDwn.Value = NumPuntos
        Dim Campos As String()
        For i = 0 To NumPuntos - 1
            ' Point i comes from the line that follows the n skipped lines. Fields are
            ' tab-separated, and any field past the third is ignored.
            Campos = Split(Lineas(i + n), vbTab)
            If IsNumeric(Campos(0)) Then
            Else : GoTo RevisionArchivoTexto
            End If
            If IsNumeric(Campos(1)) Then
            Else : GoTo RevisionArchivoTexto
            End If
            If IsNumeric(Campos(2)) Then
            Else : GoTo RevisionArchivoTexto
            End If
            ' Values are stored as the original strings, matching how Load and typed edits store
            ' them.
            PropDatGrdView.Rows(i).Cells(0).Value = Campos(0)
            PropDatGrdView.Rows(i).Cells(1).Value = Campos(1)
            PropDatGrdView.Rows(i).Cells(2).Value = Campos(2)
        Next i
        PropDatGrdView.Focus()
        DibujaPuntos()
        ArchivoLabel.Text = "Archivo de Texto cargado"
        Exit Sub
RevisionArchivoTexto:
        MsgBox("Error al cargar el archivo:" & vbCrLf & vbCrLf & "●   Existen valores no numéricos" & vbCrLf & "●   No cumple con el formato establecido", , "Cargar Archivo de Texto *.txt")
        ' A failed load leaves the grid as two empty rows.
        NuevoToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Follows the same steps as the menu handler CargarArchivotxtToolStripMenuItem_Click; keep the
    ''' two in step.
    ''' </summary>
    Private Sub CargarArchivotxtToolStripBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargarArchivotxtToolStripBtn.Click
        On Error GoTo RevisionArchivoTexto
        Dim ArchivoTexto, TextoArchivo, VarInputBox As String
        Dim i, n, NumPuntos As Integer
        Dim Lineas() As String
        With CargarArchivoOpenFD
            .Title = "Abrir documento"
            .FileName = ""
            .FilterIndex = 0
            .Filter = "Archivos de texto *.txt | *.txt"
            .CheckFileExists = True
            .ShowDialog()
        End With
        Dim message As String
        Dim title As String
        Dim defaultvalue As String
        message = "Introduzca el número de los primeros renglones" & vbCrLf
        message &= "que se omitirán"
        title = "Cargar Archivo de Texto *.txt" : defaultvalue = "3"
        If CargarArchivoOpenFD.FileName = "" Then Exit Sub
        ArchivoTexto = CargarArchivoOpenFD.FileName
        TextoArchivo = My.Computer.FileSystem.ReadAllText(ArchivoTexto)
w1:     VarInputBox = InputBox(message, title, defaultvalue)
        If VarInputBox = "" Then GoTo w1
        If IsNumeric(VarInputBox) Then
        Else
            MsgBox("Número inválido" & vbCrLf & vbCrLf & "El valor introducido no es un número", , "Cargar Archivo de Texto *.txt")
            GoTo w1
        End If
        n = CInt(VarInputBox)
        Lineas = Split(TextoArchivo, vbCrLf)
        NumPuntos = Lineas.Length - (n + 1)
        NuevoToolStripMenuItem_Click(sender, e)
        NumGLNumUpDwn.Value = NumPuntos
        Dim Campos As String()
        For i = 0 To NumPuntos - 1
            Campos = Split(Lineas(i + n), vbTab)
            If IsNumeric(Campos(0)) Then
            Else : GoTo RevisionArchivoTexto
            End If
            If IsNumeric(Campos(1)) Then
            Else : GoTo RevisionArchivoTexto
            End If
            If IsNumeric(Campos(2)) Then
            Else : GoTo RevisionArchivoTexto
            End If
            PropDatGrdView.Rows(i).Cells(0).Value = Campos(0)
            PropDatGrdView.Rows(i).Cells(1).Value = Campos(1)
            PropDatGrdView.Rows(i).Cells(2).Value = Campos(2)
        Next i
        PropDatGrdView.Focus()
        DibujaPuntos()
        ArchivoLabel.Text = "Archivo de Texto cargado"
        Exit Sub
RevisionArchivoTexto:
        MsgBox("Error al cargar el archivo:" & vbCrLf & vbCrLf & "●   Existen valores no numéricos" & vbCrLf & "●   No cumple con el formato establecido", , "Cargar Archivo de Texto *.txt")
        NuevoToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub PropDatGrdView_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles PropDatGrdView.RowPostPaint
        Try
            ' Pads the row number with zeros to the width of the row count. For example, with 12
            ' rows the third row shows "03".
            Dim Str As String = (e.RowIndex + 1).ToString()
            While (Str.Length < PropDatGrdView.RowCount.ToString().Length)
                Str = "0" + Str
            End While
            Dim txtSize As SizeF = e.Graphics.MeasureString(Str, Font)
            ' The header column only ever grows, to the text width plus 20 pixels, so it fits the
            ' widest number drawn so far.
            If (PropDatGrdView.RowHeadersWidth < CInt(txtSize.Width + 20)) Then
                PropDatGrdView.RowHeadersWidth = CInt(txtSize.Width + 20)
            End If
            Dim Brush As Brush = SystemBrushes.ControlText
            ' Drawn 15 pixels in from the row's left edge and centred vertically in the row.
            e.Graphics.DrawString(Str, Font, Brush, e.RowBounds.Location.X + 15, _
            (e.RowBounds.Location.Y + ((e.RowBounds.Height - txtSize.Height) / 2)))
        Catch ex As Exception
            MessageBox.Show(ex.Message(), "vb.net", _
             MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub UnidadesTolStrCombBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnidadesTolStrCombBox.SelectedIndexChanged
        ' Re-selecting the unit already shown does nothing. Otherwise only the headers change;
        ' values in the grid are not converted.
        If CoordX.HeaderText = "X     (m)" And UnidadesTolStrCombBox.SelectedIndex = 0 Then
            Exit Sub
        ElseIf CoordX.HeaderText = "X     (ft)" And UnidadesTolStrCombBox.SelectedIndex = 1 Then
            Exit Sub
        ElseIf UnidadesTolStrCombBox.SelectedIndex = 0 Then
            CoordX.HeaderText = "X     (m)"
            CoordY.HeaderText = "Y     (m)"
            VelMed.HeaderText = "Vm     (m/s)"
        ElseIf UnidadesTolStrCombBox.SelectedIndex = 1 Then
            CoordX.HeaderText = "X     (ft)"
            CoordY.HeaderText = "Y     (ft)"
            VelMed.HeaderText = "Vm     (ft/s)"
        End If
        PropDatGrdView.Focus()
    End Sub
    Private Sub GenerarSeñalToolStrBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarSeñalToolStrBtn.Click
        Dim GL As Integer = NumGLNumUpDwn.Value
        Dim i As Integer
        EstadoTolStrLbl.Text = "Calculando..."
        ' Every cell of every row must be filled before the calculation dialog opens; the first
        ' empty cell jumps to the message.
        For i = 1 To GL
            If PropDatGrdView.Rows(i - 1).Cells(0).Value.ToString = "" Then
                GoTo CeldasVacias
            End If
            If PropDatGrdView.Rows(i - 1).Cells(1).Value.ToString = "" Then
                GoTo CeldasVacias
            End If
            If PropDatGrdView.Rows(i - 1).Cells(2).Value.ToString = "" Then
                GoTo CeldasVacias
            End If
        Next
        ' Opened modally, so this handler waits until CalcularForm closes.
        CalcularForm.ShowDialog()
        Exit Sub
CeldasVacias:
        MsgBox("Existen celdas vacias", , "Generar Señal")
        EstadoTolStrLbl.Text = "Definiendo Propiedades del Modelo"
    End Sub
    Private Sub DesbloqToolStrBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesbloqToolStrBtn.Click
        Dim Respuesta As DialogResult = MessageBox.Show("Se borrarán los cálculos realizados", "Desbloquear controles", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        ' On OK only enabled states and the status text change; the result arrays keep their
        ' values until the next calculation.
        If Respuesta = DialogResult.OK Then
            ResultNumModeloToolStrBtn.Enabled = False
            DesbloqToolStrBtn.Enabled = False
            GuardarToolStrBtn.Enabled = False
            GuardarEnArchivortfToolStripMenuItem.Enabled = False
            NuevoToolStripMenuItem.Enabled = True
            CargarArchivotxtToolStripBtn.Enabled = True
            CargarArchivotxtToolStripMenuItem.Enabled = True
            GenerarSeñalToolStrBtn.Enabled = True
            NumGLNumUpDwn.Enabled = True
            TipoTerrenoComboBox.Enabled = True
            PropDatGrdView.Enabled = True
            UnidadesTolStrCombBox.Enabled = True
            EstadoTolStrLbl.Text = "Definiendo Propiedades del Modelo"
        End If
    End Sub
    Private Sub ResultNumModeloToolStrBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultNumModeloToolStrBtn.Click
        ResultTablasForm.ShowDialog()
    End Sub
    Private Sub GuardarToolStrBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStrBtn.Click
        ' The name prompt runs first when the project has no name. The save form opens afterwards
        ' in any case, even if the name was rejected.
        If ProyectoLabel.Text = "" Then
            MsgBox("Especifique un nombre al proyecto", vbExclamation, "Error")
            NombreDelProyectoToolStripMenuItem_Click(sender, e)
        End If
        ArchivoTexto.ShowDialog()
    End Sub
    Private Sub GuardarEnArchivortfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarEnArchivortfToolStripMenuItem.Click
        ' Same steps as GuardarToolStrBtn_Click.
        If ProyectoLabel.Text = "" Then
            MsgBox("Especifique un nombre al proyecto", vbExclamation, "Error")
            NombreDelProyectoToolStripMenuItem_Click(sender, e)
        End If
        ArchivoTexto.ShowDialog()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        InfoForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' ParamXYVm rows 1 to GL hold x, y and mean speed in columns 1 to 3; it is only read. Progress
    ''' goes to CalcularForm.ISProgressBar, and the spectrum formula is chosen by
    ''' CalcularForm.FDPECombBox. After each stage, Thread.Sleep(0) gives up the rest of the
    ''' thread's time slice.
    ''' </summary>
    Sub SubARMA(ByRef ParamXYVm(,) As Double)
        Dim GL As Integer = NumGLNumUpDwn.Value
        Dim i, j, k, l, d, p, q, NumInt, DimX, DimY As Integer
        Dim a, mu, h, hx, hy, dw, dv, hw As Single
        ' The frequency integral runs over NumInt points from dv in steps of dw: 0.001 to 0.001 +
        ' 4999 * 0.001 = 5.0. Lags are multiples of the step h. hx and hy are both 5 lags, and hw
        ' = 6000 is the number of output samples.
        a = 10 : mu = 16 : hx = 5 : hy = 5 : h = 0.1 : NumInt = 5000 : dw = 0.001 : dv = 0.001 : hw = 6000
        Dim x(GL), y(GL), Vm(GL) As Single
        ReDim VelVientoMedia(GL)
        Dim fr, fv, fv0 As Double
        For k = 1 To GL
            x(k) = ParamXYVm(k, 1)
            y(k) = ParamXYVm(k, 2)
            Vm(k) = ParamXYVm(k, 3)
            VelVientoMedia(k) = ParamXYVm(k, 3)
        Next k
        ' BB(i, j, d) holds the correlation between points i and j at lag d - 1, that is, at time
        ' (d - 1) * h.
        Dim BB(GL, GL, 1 + hx) As Double
        Dim B(GL, hx * GL) As Double
        Dim Bm(hx * GL, hx * GL) As Double
        Dim BB0(GL, hx * GL) As Double
        Dim BV0(GL, GL, hx) As Double
        Dim Cii(GL) As Double
        Dim B1c(GL, GL) As Double
        Dim B1(GL, GL) As Double
        Dim B11(GL, GL) As Double
        Dim B1i(GL, GL) As Double
        Dim BB1(GL, GL, 1 + hy) As Double
        Dim CC0(GL, GL) As Double
        Dim Bv(GL, hy * GL) As Double
        Dim CC0v(GL, hy * GL) As Double
        Dim Bc(hy * GL, hy * GL) As Double
        Dim Bcv(hy * GL, hy * GL) As Double
        Dim Bv00(hy * GL, hy * GL) As Double
        Dim Bm0(hy * GL, hy * GL) As Double
        Dim BBc(hy * GL * 2, hy * GL * 2) As Double
        Dim BBv(GL, hy * GL * 2) As Double
        Dim BANDADN(GL, GL * hy * 2) As Double
        Dim BV1(GL, GL, hy) As Double
        Dim BV2(GL, GL, hy) As Double
        Dim BANDADCN(GL, hw + 10) As Double
        Dim BANDADCNC(GL, hw + 10) As Double
        Dim AX(GL, 1) As Double
        Dim C0c(GL, 1) As Double
        Dim BB00(GL, GL) As Double
        Dim Wv(GL, GL) As Double
        Dim BBB(GL, 1) As Double
        Dim WV0(GL, 1) As Double
        Dim BB0c(GL, GL) As Double
        Dim BB01(GL, 1) As Double
        Dim Ax1(GL, 1) As Double
        Dim WLE(GL) As Double
        Dim W2(GL, hw + 10) As Double
        Dim W(GL, hw + 10) As Double
        Dim WLS(GL) As Double
        Dim W4(GL) As Double
        Dim W1(GL) As Double
        CalcularForm.ISProgressBar.Value = 20
        System.Threading.Thread.Sleep(0)
        ' Computes each correlation from the two points' spectra, a spatial coherence term and
        ' cos(2πfτ), integrated over frequency.
        For d = 1 To 1 + hx
            For i = 1 To GL
                For j = 1 To GL
                    Dim ACUM0 As Double = 0
                    Dim ACUM1 As Double = 0
                    For k = 1 To NumInt
                        fr = dv + (k - 1) * dw
                        ' Index 0 and index 1 choose two spectrum formulas, each depending on the
                        ' point's height y and mean speed Vm.
                        If CalcularForm.FDPECombBox.SelectedIndex = 0 Then
                            fv = 22 * y(i) / Vm(i) / (1 + 33 * fr * y(i) / Vm(i)) ^ (5 / 3)
                            fv0 = 22 * y(j) / Vm(j) / (1 + 33 * fr * y(j) / Vm(j)) ^ (5 / 3)
                        ElseIf CalcularForm.FDPECombBox.SelectedIndex = 1 Then
                            fv = (7500 / Vm(i) / (1 + 2.2 * (fr * 3000 / Vm(i)) ^ (5 / 3)) + 52.5 * (y(i) / Vm(i)) / (1 + 33 * (fr * y(i) / Vm(i))) ^ (5 / 3)) * (1 / (6 + 44.4 * (y(i) / 3000) ^ (2 / 3)))
                            fv0 = (7500 / Vm(j) / (1 + 2.2 * (fr * 3000 / Vm(j)) ^ (5 / 3)) + 52.5 * (y(j) / Vm(j)) / (1 + 33 * (fr * y(j) / Vm(j))) ^ (5 / 3)) * (1 / (6 + 44.4 * (y(j) / 3000) ^ (2 / 3)))
                        End If
                        ' Coherence falls off exponentially with frequency and with the weighted
                        ' distance between the points, scaled by their average mean speed. For i =
                        ' j the distance is zero and the term is 1.
                        Dim fv1 As Double = Exp(-fr * Sqrt(a ^ 2 * (y(i) - y(j)) ^ 2 + mu ^ 2 * (x(i) - x(j)) ^ 2) / (0.5 * (Vm(i) + Vm(j))))
                        Dim fv2 As Double = Sqrt(fv * fv0) * fv1 * Cos(2 * PI * fr * (d - 1) * h)
                        ' Simpson's rule weights: 1 for the first and last point, then alternately
                        ' 4 and 2 for interior points, starting with 4. ACUM1 only flips between 0
                        ' and 1 to choose 4 or 2.
                        If k = 1 Or k = NumInt Then
                            ACUM0 = ACUM0 + fv2
                        Else
                            If ACUM1 = 0 Then
                                ACUM1 = 1
                                ACUM0 = ACUM0 + 4 * fv2
                            Else
                                ACUM1 = 0
                                ACUM0 = ACUM0 + 2 * fv2
                            End If
                        End If
                    Next k
                    BB(i, j, d) = ACUM0 * dw / 3
                    ' The lag-0 diagonal is each point's variance, stored before any
                    ' normalisation. Since d = 1 runs first, Cii is ready for every later lag.
                    If i = j And d = 1 Then Cii(i) = BB(i, j, 1)
                Next j
            Next i
            For i = 1 To GL
                For j = 1 To GL
                    ' Dividing by the variances turns covariances into correlation coefficients,
                    ' so BB(i, i, 1) becomes 1.
                    If i = j Then BB(i, j, d) = BB(i, j, d) / Cii(i) Else BB(i, j, d) = BB(i, j, d) / Sqrt(Abs(Cii(i) * Cii(j)))
                Next j
            Next i
            ' Lags 1 to hx are placed side by side in B, GL columns each. For example, GL = 3 puts
            ' lag 1 (d = 2) in columns 1 to 3 and lag 5 (d = 6) in columns 13 to 15.
            If d > 1 Then
                For p = 1 To GL
                    For q = 1 To GL
                        B(q, p + (d - 2) * GL) = BB(q, p, d)
                    Next q
                Next p
            End If
        Next d
        CalcularForm.ISProgressBar.Value = 30
        System.Threading.Thread.Sleep(0)
        ' Builds Bm as a block-Toeplitz matrix. The block at block row j, block column i holds lag
        ' j - i, and each block above the diagonal is the element-wise transpose of its mirror.
        ' For example, GL = 3, j = 2, i = 1 puts lag 1 in rows 4 to 6, columns 1 to 3.
        For i = 1 To hx
            Dim C0 As Double = (i - 1) * GL + 1
            For j = i To hx
                Dim C1 As Double = (j - 1) * GL + 1
                Dim CD As Double = j - i + 1
                For k = 1 To GL
                    Dim Fil As Double = C1 + k - 1
                    For l = 1 To GL
                        Dim Col As Double = C0 + l - 1
                        Bm(Fil, Col) = BB(k, l, CD)
                        If j > i Then Bm(Col, Fil) = Bm(Fil, Col)
                    Next l
                Next k
            Next j
        Next i
        CalcularForm.ISProgressBar.Value = 40
        System.Threading.Thread.Sleep(0)
        ' BB0 = -B · Bm⁺ solves X · Bm = -B in the least-squares sense, giving hx coefficient
        ' matrices of GL × GL side by side.
        BB0 = MatrixClass.Multiply(MatrixClass.ScalarMultiply(-1, B), (MatrixClass.PseudoInversePRO(Bm)))
        CalcularForm.ISProgressBar.Value = 45
        System.Threading.Thread.Sleep(0)
        For j = 1 To GL
            For i = 1 To GL
                B1c(i, j) = BB(i, j, 1)
            Next
        Next j
        ' Splits BB0 into its hx blocks BV0 and adds each block times the matching lag correlation
        ' to the lag-0 matrix. B1c ends as R0 + Σ A_i·R_i, the residual covariance factored next.
        For i = 1 To hx
            For j = 1 To GL
                For k = 1 To GL
                    BV0(k, j, i) = BB0(k, (i - 1) * GL + j)
                Next
            Next j
            For j = 1 To GL
                For k = 1 To GL
                    B1(k, j) = BV0(k, j, i)
                    B11(k, j) = BB(k, j, i + 1)
                Next
            Next j
            B1c = MatrixClass.Add(B1c, MatrixClass.Multiply(B1, B11))
        Next i
        CalcularForm.ISProgressBar.Value = 50
        System.Threading.Thread.Sleep(0)
        ' The Cholesky factor of the residual covariance becomes the lag-0 term BB1(·,·,1).
        CC0 = MatrixClass.Cholesky((B1c))
        CalcularForm.ISProgressBar.Value = 55
        System.Threading.Thread.Sleep(0)
        For j = 1 To GL
            For i = 1 To GL
                BB1(i, j, 1) = CC0(i, j)
            Next
        Next j
        For j = 1 To GL
            For i = 1 To GL
                B1c(i, j) = 0
            Next
        Next j
        ' For d = 2 to hy + 1, BB1(d) = -Σ BV0(i - 1)·BB1(d - i + 1) over i = 2 to d. For example,
        ' d = 3 gives -(A1·BB1(2) + A2·BB1(1)).
        For d = 2 To 1 + hy
            For j = 1 To GL
                For i = 1 To GL
                    B1c(i, j) = 0
                Next
            Next j
            For i = 2 To d
                For j = 1 To GL
                    For k = 1 To GL
                        B1(k, j) = BV0(k, j, i - 1)
                        B1i(k, j) = BB1(k, j, d - i + 1)
                    Next
                Next j
                B1c = MatrixClass.Add(B1c, MatrixClass.Multiply(B1, B1i))
            Next i
            For j = 1 To GL
                For i = 1 To GL
                    BB1(i, j, d) = -B1c(i, j)
                Next
            Next j
            For j = 1 To GL
                For i = 1 To GL
                    ' Bv holds BB1 for lags 1 to hy side by side, and CC0v holds the negated
                    ' correlations for the same lags.
                    Bv(i, (d - 2) * GL + j) = BB1(i, j, d)
                    CC0v(i, (d - 2) * GL + j) = -BB(i, j, d)
                Next i
            Next j
        Next d
        CalcularForm.ISProgressBar.Value = 60
        System.Threading.Thread.Sleep(0)
        ' Bm0 copies Bm, which has the right size here only because hy equals hx. Bc is set to the
        ' identity.
        For j = 1 To hy * GL
            For i = 1 To hy * GL
                Bm0(i, j) = Bm(i, j)
            Next
            Bc(j, j) = 1
        Next j
        ' Bcv is block lower triangular. Block (i, j) with j ≤ i holds the negated transpose of
        ' BB1 at lag i - j + 1; DimX steps from i down to that value. Blocks above the diagonal
        ' are zero.
        For i = 1 To hy
            DimX = i
            For j = 1 To hy
                If j > i Then
                    For k = 1 To GL
                        For l = 1 To GL
                            Bcv(k + (i - 1) * GL, l + (j - 1) * GL) = 0
                        Next
                    Next
                ElseIf j = i Then
                    For k = 1 To GL
                        For l = 1 To GL
                            Bcv(k + (i - 1) * GL, l + (j - 1) * GL) = -BB1(l, k, DimX)
                        Next
                    Next
                Else
                    For k = 1 To GL
                        For l = 1 To GL
                            Bcv(k + (i - 1) * GL, l + (j - 1) * GL) = -BB1(l, k, DimX)
                        Next
                    Next
                End If
                DimX = DimX - 1
            Next
        Next
        Bv00 = MatrixClass.Transpose(Bcv)
        ' Assembles BBc = [[I, Bcv], [Bcvᵀ, Bm]], of size 2·hy·GL, and the right-hand side BBv =
        ' [Bv, CC0v], with GL rows.
        For j = 1 To hy * GL
            For i = 1 To hy * GL
                BBc(i, j) = Bc(i, j)
                BBc(i, j + hy * GL) = Bcv(i, j)
                BBc(i + hy * GL, j) = Bv00(i, j)
                BBc(i + hy * GL, j + hy * GL) = Bm0(i, j)
            Next
            For k = 1 To GL
                BBv(k, j) = Bv(k, j)
                BBv(k, j + hy * GL) = CC0v(k, j)
            Next k
        Next j
        CalcularForm.ISProgressBar.Value = 65
        System.Threading.Thread.Sleep(0)
        ' The solution BANDADN = BBv · BBc⁺ is split below into two sets of hy coefficient blocks:
        ' BV1 from the first half and BV2 from the second.
        BANDADN = MatrixClass.Multiply(BBv, MatrixClass.PseudoInversePRO(BBc))
        CalcularForm.ISProgressBar.Value = 85
        System.Threading.Thread.Sleep(0)
        For j = 1 To hy
            For i = 1 To GL
                For k = 1 To GL
                    BV1(k, i, j) = BANDADN(k, (j - 1) * GL + i)
                    BV2(k, i, j) = BANDADN(k, (hy + j - 1) * GL + i)
                Next
            Next
        Next j
        ' Standard normal noise for GL points and hw + 10 = 6010 steps. The count is even, as
        ' FunDistNormal requires.
        BANDADCN = FunDistNormal(GL, hw + 10)
        ' The first hy steps of the output are seeded with the raw noise so the recursion has
        ' earlier values to read.
        For j = 1 To hy
            For i = 1 To GL
                BANDADCNC(i, j) = BANDADCN(i, j)
            Next i
        Next j
        For j = 1 To GL
            For i = 1 To GL
                BB0c(i, j) = BB1(i, j, 1)
            Next
        Next
        ' For each step t from hy + 1 on, output(t) = -Σ BV2_j·output(t - j) + Σ BV1_j·noise(t -
        ' j) + BB1(1)·noise(t), summed over j = 1 to hy. AX and C0c are reset at every step.
        For DimY = 1 + hy To hw + 10
            For k = 1 To GL
                C0c(k, 1) = 0
                AX(k, 1) = 0
                Ax1(k, 1) = BANDADCN(k, DimY)
            Next k
            For j = 1 To hy
                For k = 1 To GL
                    For l = 1 To GL
                        BB00(k, l) = BV2(k, l, j)
                        Wv(k, l) = BV1(k, l, j)
                    Next
                    BBB(k, 1) = BANDADCNC(k, DimY - j)
                    WV0(k, 1) = BANDADCN(k, DimY - j)
                Next k
                AX = MatrixClass.Add(MatrixClass.Multiply(MatrixClass.ScalarMultiply(-1, BB00), BBB), AX)
                C0c = MatrixClass.Add(MatrixClass.Multiply(Wv, WV0), C0c)
            Next j
            BB01 = MatrixClass.Add(AX, MatrixClass.Add(C0c, MatrixClass.Multiply(BB0c, Ax1)))
            For k = 1 To GL
                BANDADCNC(k, DimY) = BB01(k, 1)
            Next k
        Next DimY
        CalcularForm.ISProgressBar.Value = 90
        System.Threading.Thread.Sleep(0)
        Dim BOmega As Double
        ' The terrain factor depends on the selected index, 0 to 3. Any other index leaves it 0.
        If TipoTerrenoComboBox.SelectedIndex = 0 Then
            BOmega = 0.45
        ElseIf TipoTerrenoComboBox.SelectedIndex = 1 Then
            BOmega = 0.3
        ElseIf TipoTerrenoComboBox.SelectedIndex = 2 Then
            BOmega = 0.2
        ElseIf TipoTerrenoComboBox.SelectedIndex = 3 Then
            BOmega = 0.15
        End If
        For i = 1 To GL
            ' The factor falls with height. For example, index 1 at y = 10 gives 0.3, and at y =
            ' 20 gives 0.3 · 2^-0.167 ≈ 0.267. WLE is then the target standard deviation, such as
            ' 16 · 0.267 ≈ 4.27 for Vm = 16.
            WLS(i) = BOmega * ((y(i) / 10) ^ (-0.167))
            WLE(i) = Vm(i) * WLS(i)
        Next
        Dim EsperadoV1 As Double
        Dim DesviacionE As Double
        ' W4 is each simulated series' standard deviation, dividing by the sample count rather
        ' than count minus one.
        For d = 1 To GL
            EsperadoV1 = 0
            For j = 1 To hw + 10
                EsperadoV1 = EsperadoV1 + BANDADCNC(d, j)
            Next
            EsperadoV1 = EsperadoV1 / (hw + 10)
            DesviacionE = 0
            For j = 1 To hw + 10
                DesviacionE = DesviacionE + (BANDADCNC(d, j) - EsperadoV1) ^ 2
            Next j
            DesviacionE = (DesviacionE / (hw + 10)) ^ 0.5
            W4(d) = DesviacionE
        Next
        CalcularForm.ISProgressBar.Value = 95
        System.Threading.Thread.Sleep(0)
        Dim w5(GL, hw + 10) As Double
        ReDim VelVientoSoloTurb(GL, hw)
        ReDim VelVientoTurb(GL, hw)
        For i = 1 To GL
            For j = 1 To hw + 10
                ' Rescaling by WLE / W4 gives each series the target standard deviation.
                ' Subtracting the new mean W1 centres it, and w5 adds the point's mean speed back.
                W2(i, j) = WLE(i) * BANDADCNC(i, j) / W4(i)
            Next j
            Dim EsperadoW2 As Double = 0
            For k = 1 To hw + 10
                EsperadoW2 = EsperadoW2 + W2(i, k)
            Next k
            EsperadoW2 = EsperadoW2 / (hw + 10)
            W1(i) = EsperadoW2
            For j = 1 To hw + 10
                W(i, j) = W2(i, j) - W1(i)
                w5(i, j) = Vm(i) + W(i, j)
            Next j
        Next i
        ' The first 10 steps are dropped as warm-up: output index k holds step k + 10, for 6000
        ' samples.
        For i = 1 To GL
            For k = 1 To hw
                VelVientoTurb(i, k) = w5(i, k + 10)
                VelVientoSoloTurb(i, k) = W(i, k + 10)
            Next k
        Next i
        CalcularForm.ISProgressBar.Value = 100
        System.Threading.Thread.Sleep(0)
    End Sub
    ''' <summary>
    ''' Uses the polar form of the Box–Muller method. Each accepted pair (y1, y2) inside the unit
    ''' circle gives two independent standard normals, written to columns j and j + 1. mCols must
    ''' therefore be even, or j + 1 runs past the array. Row 0 and column 0 stay zero.
    ''' </summary>
    Function FunDistNormal(ByRef nRows As Integer, ByRef mCols As Integer) As Double(,)
        Dim i, j As Integer
        Dim y1, y2, W1, w2, w3, W4 As Double
        Dim M(nRows, mCols) As Double
        For i = 1 To nRows
            For j = 1 To mCols Step 2
1:              y1 = 2 * Rnd() - 1
                y2 = 2 * Rnd() - 1
                w3 = y1 ^ 2 + y2 ^ 2
                ' Pairs on or outside the unit circle are drawn again.
                If w3 >= 1 Then GoTo 1
                W4 = (-2 * Log(w3) / w3) ^ 0.5
                W1 = W4 * y1
                w2 = W4 * y2
                M(i, j) = W1
                M(i, j + 1) = w2
            Next j
        Next i
        Return M
    End Function
    ''' <summary>
    ''' Reads VelVientoTurb, VelVientoSoloTurb and VelVientoMedia for steps 1 to 6000, so SubARMA
    ''' must already have filled them for the current point count.
    ''' </summary>
    Sub SubRefValoresMaximos()
        ReDim VelVientoTurbMAX(CInt(NumGLNumUpDwn.Value))
        ReDim VelVientoSoloTurbMAX(CInt(NumGLNumUpDwn.Value))
        For i = 1 To CInt(NumGLNumUpDwn.Value)
            Dim MAX As Double = 0
            For k = 1 To 6000
                ' A running maximum of the absolute departure from the mean, starting at 0.
                If MAX < Math.Abs(VelVientoTurb(i, k) - VelVientoMedia(i)) Then
                    MAX = Math.Abs(VelVientoTurb(i, k) - VelVientoMedia(i))
                End If
            Next
            VelVientoTurbMAX(i) = MAX
        Next
        For i = 1 To CInt(NumGLNumUpDwn.Value)
            Dim MAX As Double = 0
            For k = 1 To 6000
                If MAX < Math.Abs(VelVientoSoloTurb(i, k)) Then
                    MAX = Math.Abs(VelVientoSoloTurb(i, k))
                End If
            Next
            VelVientoSoloTurbMAX(i) = MAX
        Next
    End Sub
    Sub DibujaPuntos()
        Dim i As Integer
        Dim GL As Integer = NumGLNumUpDwn.Value
        Dim h, w As Single
        h = PuntosPicBox.Height
        w = PuntosPicBox.Width
        ' Draws the same picture as the Paint handler, but straight onto the box through
        ' CreateGraphics, so grid edits appear at once. The Graphics created here is disposed at
        ' the end.
        Dim picGraphics As Graphics = PuntosPicBox.CreateGraphics
        Dim currentContext As BufferedGraphicsContext = BufferedGraphicsManager.Current
        Dim bufferedGraphics As BufferedGraphics = currentContext.Allocate(picGraphics, PuntosPicBox.ClientRectangle)
        Dim BackBrush As New SolidBrush(Color.FromArgb(230, 230, 230)), TitleBrush As New SolidBrush(Color.FromArgb(61, 68, 88)), PointBrush As New SolidBrush(Color.FromArgb(200, 0, 0))
        Dim GridPen As New Pen(Color.FromArgb(235, 235, 235)), MajorGridPen As New Pen(Color.FromArgb(242, 242, 242)), BorderPen As New Pen(Color.FromArgb(39, 45, 56))
        bufferedGraphics.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        bufferedGraphics.Graphics.FillRectangle(BackBrush, Me.ClientRectangle)
        For i = 1 To (h / 10)
            bufferedGraphics.Graphics.DrawLine(GridPen, 0, i * 10, w, i * 10)
        Next
        For i = 1 To w / 10
            bufferedGraphics.Graphics.DrawLine(GridPen, i * 10, 0, i * 10, h)
        Next
        For i = (h / 10) - 1 To 1 Step -5
            bufferedGraphics.Graphics.DrawLine(MajorGridPen, 0, i * 10, w, i * 10)
        Next
        For i = 1 To w / 10 Step 5
            bufferedGraphics.Graphics.DrawLine(MajorGridPen, i * 10, 0, i * 10, h)
        Next
        bufferedGraphics.Graphics.FillRectangle(TitleBrush, 0, 0, w, 20)
        bufferedGraphics.Graphics.DrawRectangle(BorderPen, 0, 0, w - 1, h - 1)
        bufferedGraphics.Graphics.DrawLine(BorderPen, 0, 20, w - 1, 20)
        Dim GradBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(70, 0), Color.LimeGreen, Color.Green)
        Dim Pen1 As New Pen(GradBrush, 4)
        Dim GradBrush2 As New Drawing2D.LinearGradientBrush(New Point(10, h - 0), New Point(10, h - 70), Color.LimeGreen, Color.Green)
        Dim Pen2 As New Pen(GradBrush2, 4)
        Pen1.StartCap = Drawing2D.LineCap.DiamondAnchor
        Pen1.EndCap = Drawing2D.LineCap.ArrowAnchor
        Pen2.StartCap = Drawing2D.LineCap.DiamondAnchor
        Pen2.EndCap = Drawing2D.LineCap.ArrowAnchor
        bufferedGraphics.Graphics.DrawLine(Pen1, 10, h - 10, 70, h - 10)
        bufferedGraphics.Graphics.DrawLine(Pen2, 10, h - 10, 10, h - 70)
        Dim Font1 As Font = New Font("Arial Narrow", 10.5, FontStyle.Italic Or FontStyle.Bold)
        bufferedGraphics.Graphics.DrawString("Puntos a analizar", Font1, Brushes.Yellow, 5, 10 - Font1.Height / 2)
        Dim Font2 As Font = New Font("Arial Narrow", 10, FontStyle.Bold)
        bufferedGraphics.Graphics.DrawString("x", Font2, Brushes.Green, 75 - bufferedGraphics.Graphics.MeasureString("x", Font2, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, h - 11 - Font2.Height / 2)
        bufferedGraphics.Graphics.DrawString("y", Font2, Brushes.Green, 9 - bufferedGraphics.Graphics.MeasureString("y", Font2, Integer.MaxValue, StringFormat.GenericTypographic).Width / 2, h - 80 - Font2.Height / 2)
        Dim Vm(GL) As Single
        Dim x(GL) As Single
        Dim y(GL) As Single
        Dim xmax As Single
        Dim ymax As Single
        ' Cells are read with the same rules as in the Paint handler: "" counts as 0, and no cell
        ' may be Nothing.
        For i = 1 To GL
            If PropDatGrdView.Rows(i - 1).Cells(0).Value.ToString = "" Then
                x(i) = 0
            Else : x(i) = PropDatGrdView.Rows(i - 1).Cells(0).Value
            End If
            If PropDatGrdView.Rows(i - 1).Cells(1).Value.ToString = "" Then
                y(i) = 0
            Else : y(i) = PropDatGrdView.Rows(i - 1).Cells(1).Value
            End If
            If PropDatGrdView.Rows(i - 1).Cells(2).Value.ToString = "" Then
                Vm(i) = 0
            Else : Vm(i) = PropDatGrdView.Rows(i - 1).Cells(2).Value
            End If
            If xmax < x(i) Then
                xmax = x(i)
            End If
            If ymax < y(i) Then
                ymax = y(i)
            End If
        Next i
        If xmax = 0 Then
            xmax = 1
        End If
        If ymax = 0 Then
            ymax = 1
        End If
        Dim Font3 As Font = New Font("Arial Narrow", 10, FontStyle.Bold)
        For i = 1 To GL
            bufferedGraphics.Graphics.FillEllipse(PointBrush, CSng(4 + w * 0.88 * (x(i) / xmax)), CSng(h - 16 - h * 0.88 * (y(i) / ymax)), 12, 12)
            bufferedGraphics.Graphics.DrawString("Vm = " & Vm(i), Font3, PointBrush, 14 + w * 0.88 * (x(i) / xmax), h - 14 - Font3.Height - h * 0.88 * (y(i) / ymax))
            bufferedGraphics.Graphics.DrawString("(" & x(i) & ", " & y(i) & ")", Font3, PointBrush, 14 + w * 0.88 * (x(i) / xmax), h - 14 - 2 * Font3.Height - h * 0.88 * (y(i) / ymax))
        Next i
        bufferedGraphics.Render()
        bufferedGraphics.Dispose() : picGraphics.Dispose()
        BackBrush.Dispose() : TitleBrush.Dispose() : PointBrush.Dispose() : GridPen.Dispose() : MajorGridPen.Dispose() : BorderPen.Dispose()
        GradBrush.Dispose() : Pen1.Dispose() : GradBrush2.Dispose() : Pen2.Dispose() : Font1.Dispose() : Font2.Dispose() : Font3.Dispose()
    End Sub
    Private Sub AyudaTipoTerrBtn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AyudaTipoTerrBtn.MouseEnter
        ' Shows the help image at its own size, 24 pixels right of and 100 pixels above the mouse
        ' pointer, without blocking this form.
        AyudaForm.BackgroundImage = My.Resources.PerfTerrMETEXP
        AyudaForm.Size = My.Resources.PerfTerrMETEXP.Size
        AyudaForm.BackgroundImageLayout = ImageLayout.Stretch
        AyudaForm.Location = New Point(MousePosition.X + 24, MousePosition.Y - 100)
        AyudaForm.Show()
    End Sub
    Private Sub AyudaTipoTerrBtn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AyudaTipoTerrBtn.MouseLeave
        ' Close disposes the form; the next access to the default instance AyudaForm creates a new
        ' one.
        AyudaForm.Close()
    End Sub
End Class
