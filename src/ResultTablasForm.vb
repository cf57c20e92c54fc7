''' <summary>
''' Shows simulation results in one grid, as a table picked from a combo box: three parameter
''' columns copied from a grid on ARMAFormMdi, or one column per GL read from one of two velocity
''' arrays on that form. Every value is rounded to Decimales, and every column is sized to AnchCol.
''' Changing either setting from the menu re-runs the combo handler, which rebuilds the whole table
''' from the source data. Right-clicking a velocity cell records its position in public fields and
''' opens a context menu. The graph item then stores ColSelec and TipoResp and opens the first of
''' five graph forms not yet flagged in G1–G5.
''' </summary>
Public Class ResultTablasForm

    ''' <summary>
    ''' Digits passed to Math.Round when filling cells; the menu keeps it between 0 and 15, the
    ''' range Math.Round accepts.
    ''' </summary>
    Public Decimales As Integer = 5
    ''' <summary>
    ''' Number of GL columns in the velocity views and of rows in the parameter view; it is copied
    ''' only at load, so a later change on ARMAFormMdi is not seen by this form.
    ''' </summary>
    Public numGL As Integer
    ''' <summary>
    ''' Pixel width that SubAnchoCol gives each column; the menu keeps it between 50 and 200.
    ''' </summary>
    Public AnchCol As Integer = 80
    ''' <summary>
    ''' R and C are the last right-clicked cell, ColSelec is C plus one, and TipoResp is the combo
    ''' index plus one, so 2 or 3, because the parameter view blocks the menu.
    ''' </summary>
    Public R, C, TipoResp, ColSelec As Integer
    ''' <summary>
    ''' G1 to G5 mark graph forms already opened; nothing in this class resets them, so after five
    ''' graphs the menu only shows the limit message.
    ''' </summary>
    Public G1 As Boolean = False
    Public G2 As Boolean = False
    Public G3 As Boolean = False
    Public G4 As Boolean = False
    Public G5 As Boolean = False

    Private Sub ResultTablasForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim List(2) As String
        List(0) = "Parametros"
        List(1) = "Velocidad de Viento Turbulento"
        List(2) = "Velocidad de Viento, solo Turbulencia"

        ResultCombBox.Items.Clear()
        ResultCombBox.Items.AddRange(List)

        ResultModDatGrdView.Columns.Clear()

        ' Must be read before SelectedIndex is set, because that assignment raises
        ' SelectedIndexChanged, which builds columns from numGL.
        numGL = ARMAFormMdi.NumGLNumUpDwn.Value

        ' The list was just refilled, so this change fires the handler and the form opens on the
        ' turbulence-only table.
        ResultCombBox.SelectedIndex = 2

    End Sub

    Private Sub ResultModDatGrdView_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles ResultModDatGrdView.RowPostPaint
        Try
            Dim RowNumber As String
            ' Pads with zeros to the digit count of RowCount, e.g. with 6000 rows, index 6 is
            ' drawn as "0007".
            RowNumber = (e.RowIndex + 1).ToString()
            While RowNumber.Length < ResultModDatGrdView.RowCount.ToString().Length
                RowNumber = "0" & RowNumber
            End While
            Dim TxtSize As SizeF
            TxtSize = e.Graphics.MeasureString(RowNumber, Me.Font)
            ' The header only grows, to the widest label plus 20 px, so earlier labels are never
            ' clipped.
            If ResultModDatGrdView.RowHeadersWidth < CInt(TxtSize.Width + 20) Then
                ResultModDatGrdView.RowHeadersWidth = CInt(TxtSize.Width + 20)
            End If
            Dim Brush As Brush
            Brush = SystemBrushes.ControlText
            ' The label is drawn 15 px into the row and centred vertically in it.
            e.Graphics.DrawString(RowNumber, Me.Font, Brush,
                e.RowBounds.Location.X + 15,
                e.RowBounds.Location.Y + ((e.RowBounds.Height - TxtSize.Height) / 2))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "vb.net", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ResultCombBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ResultCombBox.SelectedIndexChanged
        ' Each branch rebuilds the grid, then sizes exactly the columns it created: 3 for
        ' parameters, numGL for velocities.
        If ResultCombBox.SelectedIndex = 0 Then
            'Resultados Parametros
            SubResultParametrosXYVm()
            SubAnchoCol(3)

        ElseIf ResultCombBox.SelectedIndex = 1 Then
            'Resultados Velocidad de Viento Turbulento
            SubResultVelVientoTurb()
            SubAnchoCol(numGL)

        ElseIf ResultCombBox.SelectedIndex = 2 Then
            'Resultados Velocidad de Viento, solo Turbulencia
            SubResultVelVientoSoloTurb()
            SubAnchoCol(numGL)

        End If

    End Sub

    Private Sub ResultModDatGrdView_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ResultModDatGrdView.CellMouseClick
        ' The parameter table has no graph option, so right-clicks there are ignored.
        If ResultCombBox.SelectedIndex = 0 Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            C = e.ColumnIndex
            R = e.RowIndex
            ' A negative index means a header cell was clicked, which has no value to graph.
            If C < 0 Then
                Exit Sub
            End If
            If R < 0 Then
                Exit Sub
            End If
            ' The clicked cell is left as the only selection, to show which column the menu acts
            ' on.
            ResultModDatGrdView.ClearSelection()
            ResultModDatGrdView.Rows(R).Cells(C).Selected = True
            DatGrdViewContMenStr.Show(MousePosition)
        End If
    End Sub

    Private Sub GrafColToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrafColToolStripMenuItem.Click
        ' One-based, matching the "GL i" headers and the first index of the velocity arrays.
        ColSelec = C + 1
        TipoResp = (ResultCombBox.SelectedIndex + 1)

        If G1 = False Then
            G1 = True
            Graf1Form.Show()
            Exit Sub
        End If
        If G2 = False Then
            G2 = True
            Graf2Form.Show()
            Exit Sub
        End If
        If G3 = False Then
            G3 = True
            Graf3Form.Show()
            Exit Sub
        End If
        If G4 = False Then
            G4 = True
            Graf4Form.Show()
            Exit Sub
        End If
        If G5 = False Then
            G5 = True
            Graf5Form.Show()
            Exit Sub
        End If
        MsgBox("Solo se puede mostrar un" & vbNewLine & _
               "máximo de 5 gráficas.", 0, "Gráficas")

    End Sub

    Public Sub SubResultVelVientoTurb()

        Dim i, j As Integer

        ResultModDatGrdView.Columns.Clear()
        ResultModDatGrdView.Rows.Clear()
        ' Columns.Add takes a name and a header; the integer i is turned into the column name.
        For i = 1 To numGL
            ResultModDatGrdView.Columns.Add(i, "GL " & i)
            ResultModDatGrdView.Columns(i - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Always 6000 rows, so both velocity arrays are read at indices 1..numGL by 1..6000 and
        ' must cover that range.
        ResultModDatGrdView.Rows.Add(6000)
        For i = 1 To numGL
            For j = 1 To 6000
                ResultModDatGrdView.Rows(j - 1).Cells(i - 1).Value = Math.Round(ARMAFormMdi.VelVientoTurb(i, j), Decimales)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Same layout as SubResultVelVientoTurb; only the source array differs.
    ''' </summary>
    Public Sub SubResultVelVientoSoloTurb()

        Dim i, j As Integer

        ResultModDatGrdView.Columns.Clear()
        ResultModDatGrdView.Rows.Clear()
        For i = 1 To numGL
            ResultModDatGrdView.Columns.Add(i, "GL " & i)
            ResultModDatGrdView.Columns(i - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ResultModDatGrdView.Rows.Add(6000)
        For i = 1 To numGL
            For j = 1 To 6000
                ResultModDatGrdView.Rows(j - 1).Cells(i - 1).Value = Math.Round(ARMAFormMdi.VelVientoSoloTurb(i, j), Decimales)
            Next
        Next

    End Sub

    Public Sub SubResultParametrosXYVm()

        Dim i, j As Integer

        ResultModDatGrdView.Columns.Clear()
        ResultModDatGrdView.Rows.Clear()
        ' Copies the first three columns and first numGL rows of PropDatGrdView, so that grid
        ' needs at least numGL rows.
        ResultModDatGrdView.Columns.Add(1, "X")
        ResultModDatGrdView.Columns.Add(2, "Y")
        ResultModDatGrdView.Columns.Add(3, "Vm")
        ResultModDatGrdView.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        ResultModDatGrdView.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        ResultModDatGrdView.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        ResultModDatGrdView.Rows.Add(numGL)
        For i = 1 To 3
            For j = 1 To numGL
                ResultModDatGrdView.Rows(j - 1).Cells(i - 1).Value = Math.Round(CDbl(ARMAFormMdi.PropDatGrdView.Rows(j - 1).Cells(i - 1).Value), Decimales)
            Next
        Next

    End Sub

    ''' <summary>
    ''' numCol must not exceed the current column count, or Columns(i - 1) throws.
    ''' </summary>
    Public Sub SubAnchoCol(ByRef numCol As Integer)
        Dim i As Integer
        For i = 1 To numCol
            ResultModDatGrdView.Columns(i - 1).Width = AnchCol
        Next
    End Sub

    Private Sub NumDeDecimalesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NumDeDecimalesToolStripMenuItem1.Click
        Dim texto As String
        texto = InputBox("Introduzca el número de Decimales" & vbNewLine & _
                         "que se mostrarán en los Resultados.", _
                         "Número de Decimales", Decimales)
        ' InputBox gives an empty string on Cancel, so the current value is kept.
        If texto = "" Then
            Exit Sub
        ElseIf IsNumeric(texto) Then
            ' CInt rounds before the range check, so "2.6" is taken as 3.
            If 0 <= CInt(texto) And CInt(texto) <= 15 Then
                Decimales = CInt(texto)
            Else
                MsgBox("Número Inválido" & vbNewLine & vbNewLine & _
                       "El valor tiene que ser" & vbNewLine & _
                       "entre 0 y 15.", 0)
                Exit Sub
            End If
        Else
            MsgBox("Número Inválido" & vbNewLine & vbNewLine & _
                       "El valor no es numérico", 0)
            Exit Sub
        End If
        ' The menu caption shows the value now in use.
        NumDeDecimalesToolStripMenuItem1.Text = "Num. de Decimales (" & Decimales & ")"

        ' Rebuilds from the source data rather than from the shown cells, so a larger value
        ' restores digits that an earlier rounding dropped.
        ResultCombBox_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub AnchoDeLasColumnasToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AnchoDeLasColumnasToolStripMenuItem1.Click
        Dim texto As String
        texto = InputBox("Introduzca el Ancho de columnas" & vbNewLine & _
                         "en pixeles.", _
                         "Ancho de las Columnas", AnchCol)
        If texto = "" Then
            Exit Sub
        ElseIf IsNumeric(texto) Then
            If 50 <= CInt(texto) And CInt(texto) <= 200 Then
                AnchCol = CInt(texto)
            Else
                MsgBox("Número Inválido" & vbNewLine & vbNewLine & _
                       "El valor tiene que ser" & vbNewLine & _
                       "entre 50 y 200.", 0)
                Exit Sub
            End If
        Else
            MsgBox("Número Inválido" & vbNewLine & vbNewLine & _
                       "El valor no es numérico", 0)
            Exit Sub
        End If
        AnchoDeLasColumnasToolStripMenuItem1.Text = "Ancho de las Columnas (" & AnchCol & ")"

        ' Rebuilding runs SubAnchoCol, which applies the new width to every column.
        ResultCombBox_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub ResultTablasForm_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Keeps the grid 40 px narrower and 108 px shorter than the form, so its margins stay
        ' fixed as the form is resized.
        ResultModDatGrdView.Size = New Size(Me.Width - 40, Me.Height - 108)
    End Sub

End Class
