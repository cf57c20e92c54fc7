''' <summary>
''' Reads a property table from the main MDI form's grid and passes it to that form's calculation
''' routine. It then reports progress, locks the input controls and enables the result and save
''' controls before closing itself. The combo box index is mirrored into a field, which Load writes
''' back, so the first load selects index 0.
''' </summary>
Public Class CalcularForm
    ''' <summary>
    ''' Holds the last combo box index; Load restores it.
    ''' </summary>
    Private FDPESel As Integer = 0
  
    Private Sub CalcularForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        FDPECombBox.SelectedIndex = FDPESel

    End Sub

    Private Sub FDPECombBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles FDPECombBox.SelectedIndexChanged

        FDPESel = FDPECombBox.SelectedIndex

    End Sub


    Private Sub CalcAnalDinamBtn_Click(sender As System.Object, e As System.EventArgs) Handles CalcAnalDinamBtn.Click
        'Calculo Modelo

        Dim jj As Integer
        ' The up-down's Decimal value is implicitly converted to Integer.
        Dim NumGL As Integer = ARMAFormMdi.NumGLNumUpDwn.Value
        ' Upper bounds are inclusive, so the array has NumGL + 1 rows and 4 columns; row 0 and
        ' column 0 stay unused.
        Dim Propiedades(NumGL, 3) As Double


        ' Grid row jj - 1 fills array row jj. The grid must have at least NumGL rows, or Rows()
        ' throws.
        For jj = 1 To NumGL
            Propiedades(jj, 1) = ARMAFormMdi.PropDatGrdView.Rows(jj - 1).Cells(0).Value
            Propiedades(jj, 2) = ARMAFormMdi.PropDatGrdView.Rows(jj - 1).Cells(1).Value
            Propiedades(jj, 3) = ARMAFormMdi.PropDatGrdView.Rows(jj - 1).Cells(2).Value
        Next

        ISProgressBar.Value = 10

        ' Sleep(0) only yields the thread's time slice; it does not repaint the form.
        Threading.Thread.Sleep(0)

        'Realizar Calculo
        ARMAFormMdi.SubARMA(Propiedades)

        'Referencia Valores Maximos
        ARMAFormMdi.SubRefValoresMaximos()


        'Activacion y Desactivacion de Botones
        ARMAFormMdi.ResultNumModeloToolStrBtn.Enabled = True
        ARMAFormMdi.DesbloqToolStrBtn.Enabled = True
        ARMAFormMdi.GuardarToolStrBtn.Enabled = True
        ARMAFormMdi.GuardarEnArchivortfToolStripMenuItem.Enabled = True

        ' With results present, input controls are disabled so the table cannot diverge from the
        ' computed model.
        ARMAFormMdi.NuevoToolStripMenuItem.Enabled = False
        ARMAFormMdi.CargarArchivotxtToolStripBtn.Enabled = False
        ARMAFormMdi.CargarArchivotxtToolStripMenuItem.Enabled = False
        ARMAFormMdi.GenerarSeñalToolStrBtn.Enabled = False
        ARMAFormMdi.NumGLNumUpDwn.Enabled = False
        ARMAFormMdi.TipoTerrenoComboBox.Enabled = False
        ARMAFormMdi.PropDatGrdView.Enabled = False
        ARMAFormMdi.UnidadesTolStrCombBox.Enabled = False


        ISProgressBar.Value = 0

        Threading.Thread.Sleep(0)


        ARMAFormMdi.EstadoTolStrLbl.Text = "Modelo Calculado"

        Me.Close() 'Salir
    End Sub

    Private Sub CancelarBtn_Click(sender As System.Object, e As System.EventArgs) Handles CancelarBtn.Click

        Me.Close()
    End Sub
End Class
