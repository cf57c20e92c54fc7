''' <summary>
''' Builds a plain-text report in the rich text box from the values currently held on ARMAFormMdi,
''' and lets the user save it as an .rtf file. The generate button clears the box and then calls the
''' section builders in a fixed order: title banner, project data, point coordinates with mean
''' velocities, and then the two optional velocity tables chosen by the check boxes. Each builder
''' appends to the box's Text, so the order of calls is the order of sections in the report. The
''' velocity tables read ARMAFormMdi.VelVientoTurb and VelVientoSoloTurb as (GL, point) arrays with
''' 6000 points per GL.
''' </summary>
Public Class ArchivoTexto
    Private Sub ArchivoTexto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts the form with an empty box so the export button finds nothing to save until a
        ' report is generated.
        ArchivoRichTxtBox.Clear()
    End Sub

#Region "SUBRUTINAS QUE GENERAN EL ARCHIVO"
    Private Sub GenerarArchBtn_Click(sender As Object, e As EventArgs) Handles GenerarArchBtn.Click
        ' The builders only append, so without this clear a second click would add a whole new
        ' report below the first.
        ArchivoRichTxtBox.Clear()
        SubGenArchTitulo()
        SubGenArchDatosOscilador()
        SubGenArchCoordVelMedia()
        ' The two velocity tables are independent; either, both or neither can be added, each
        ' after the coordinates section.
        If VVTchkbox.Checked Then
            SubGenArchVVT()
        End If
        If VVTsTchkbox.Checked Then
            SubGenArchVVTsT()
        End If
        ' The font is set after all text is in place, so it applies to the whole report.
        ArchivoRichTxtBox.Font = New System.Drawing.Font("Arial Narrow", 10, FontStyle.Regular)
    End Sub

    Private Sub ExpArchTxtToolStrBtn_Click(sender As Object, e As EventArgs) Handles ExpArchTxtToolStrBtn.Click
        ' An empty box means no report has been generated, so no save dialog is shown.
        If ArchivoRichTxtBox.TextLength < 1 Then Exit Sub
        With ArchivoTextoSaveFileDialog
            .Filter = "WordPad  (*.rtf) | *.rtf"
            .FilterIndex = 0
            .CheckPathExists = True
            ' The suggested file name comes from the project label on the main form.
            .FileName = ARMAFormMdi.ProyectoLabel.Text
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        If ArchivoTextoSaveFileDialog.FileName <> "" Then
            ' SaveFile with only a path writes the content in RTF format, which matches the .rtf
            ' filter.
            ArchivoRichTxtBox.SaveFile(ArchivoTextoSaveFileDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Appends the fixed title banner; it reads no data, so it can run before anything has been
    ''' computed.
    ''' </summary>
    Sub SubGenArchTitulo()
        Dim Texto As String
        Texto = "♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦" & vbCrLf
        Texto = Texto & "♠♣♥♦                                                                      " & vbCrLf
        Texto = Texto & "♠♣♥♦                                                                         SVTpro                            " & vbCrLf
        Texto = Texto & "♠♣♥♦                                                                      " & vbCrLf
        Texto = Texto & "♠♣♥♦                          Simulación de Viento Turbulento empleando el Modelo ARMA y la FDPE de Kaimal       " & vbCrLf
        Texto = Texto & "♠♣♥♦                                                                      " & vbCrLf
        Texto = Texto & "♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦♠♣♥♦" & vbCrLf & vbCrLf
        ArchivoRichTxtBox.Text &= Texto

    End Sub

    ''' <summary>
    ''' Appends the project name, the GL count and the file name, each copied as shown on the main
    ''' form's labels.
    ''' </summary>
    Sub SubGenArchDatosOscilador()
        Dim Texto As String
        Texto = "Proyecto: " & vbTab & ARMAFormMdi.ProyectoLabel.Text & vbCrLf
        Texto &= "No. de GL: " & vbTab & ARMAFormMdi.NoGLLabel.Text & vbCrLf
        Texto &= "Archivo: " & vbTab & vbTab & ARMAFormMdi.ArchivoLabel.Text & vbCrLf & vbCrLf
        ArchivoRichTxtBox.Text &= Texto
    End Sub

    Sub SubGenArchCoordVelMedia()
        ' The GL count comes from the numeric up-down, not from the label, and it sets how many
        ' grid rows are read.
        Dim NoGL As Integer = ARMAFormMdi.NumGLNumUpDwn.Value
        Dim Texto As String
        Dim i As Integer
        Texto = "Coordenadas de los puntos y sus Velocidades Medias:" & vbCrLf
        Texto &= "X  (m)" & vbTab & vbTab & "Y  (m)" & vbTab & vbTab & "Vm  (m/s)" & vbCrLf
        ' Reads grid rows 0 to NoGL-1, so the grid must hold at least NoGL rows; columns 0, 1 and
        ' 2 fill the X, Y and Vm columns of the header above.
        For i = 0 To NoGL - 1
            With ARMAFormMdi.PropDatGrdView
                Texto += .Rows(i).Cells(0).Value & vbTab & vbTab & .Rows(i).Cells(1).Value & vbTab & vbTab & .Rows(i).Cells(2).Value & vbTab & vbCrLf
            End With
        Next
        Texto &= vbCrLf
        ' The terrain type is written as the combo box's display text.
        Texto &= "Tipo de Terreno:  " & ARMAFormMdi.TipoTerrenoComboBox.Text & vbCrLf & vbCrLf
        ArchivoRichTxtBox.Text &= Texto
    End Sub

    ''' <summary>
    ''' Writes the turbulent wind velocity of every GL in blocks of up to five GLs side by side,
    ''' each block with its own header row and 6000 point rows.
    ''' </summary>
    Sub SubGenArchVVT()
        Dim NoGL As Integer = ARMAFormMdi.NumGLNumUpDwn.Value
        Dim Texto As String
        Dim Gls As Integer
        Dim i, j As Integer

        Texto = "▄▀▄▀▄▀  Velocidades de Viento Turbulento en cada GL (m/s)" & vbCrLf & "♠♣♥♦  Señal completa (6000 puntos)" & vbCrLf
        j = 0
        ' i is the first GL of each block (1, 6, 11, ...) and j is the block index, so NoGL - 5*j
        ' is the number of GLs left from i onward. For NoGL = 7: the first pass has 7 left and
        ' writes GL 1 to 5; the second pass, with i = 6 and j = 1, has 2 left and writes GL 6 and
        ' 7.
        For i = 1 To NoGL Step 5
            ' Five or more left gives a full block; the branches below handle a last block of 4,
            ' 3, 2 or 1 GLs so that no GL index beyond NoGL is read.
            If (NoGL - (5 * j)) >= 5 Then
                Texto += "Punto" & vbTab & vbTab & "GL " & i & vbTab & vbTab & "GL " & i + 1 & vbTab & vbTab & _
                        "GL " & i + 2 & vbTab & vbTab & "GL " & i + 3 & vbTab & vbTab & "GL " & i + 4 & vbCrLf
                ' Point numbers run from 1 to 6000 and are used directly as the second array
                ' index, so the array must hold at least 6000 points for each GL from 1 to NoGL.
                For Gls = 1 To 6000
                    ' Each value is rounded to 3 decimals and padded with spaces and a tab to keep
                    ' the columns aligned.
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 1, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 2, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 3, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 4, Gls), 3) & "         " & vbCrLf
                Next
            ElseIf (NoGL - (5 * j)) = 4 Then
                Texto += "Punto" & vbTab & vbTab & "GL " & i & vbTab & vbTab & "GL " & i + 1 & vbTab & vbTab & _
                        "GL " & i + 2 & vbTab & vbTab & "GL " & i + 3 & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 1, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 2, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 3, Gls), 3) & "         " & vbCrLf
                Next
            ElseIf (NoGL - (5 * j)) = 3 Then
                Texto += "Punto" & vbTab & vbTab & "GL " & i & vbTab & vbTab & "GL " & i + 1 & vbTab & vbTab & _
                        "GL " & i + 2 & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 1, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 2, Gls), 3) & "         " & vbCrLf
                Next
            ElseIf (NoGL - (5 * j)) = 2 Then
                Texto += "Punto" & vbTab & vbTab & "GL " & i & vbTab & vbTab & "GL " & i + 1 & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i + 1, Gls), 3) & "         " & vbCrLf
                Next
            ElseIf (NoGL - (5 * j)) = 1 Then
                Texto += "Punto" & vbTab & vbTab & "GL " & i & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoTurb(i, Gls), 3) & "         " & vbCrLf
                Next
            End If
            ' A blank line separates consecutive blocks.
            Texto += vbCrLf
            ' j must advance once per pass in step with i, or the remaining-GL count would be
            ' wrong.
            j = j + 1
        Next
        ' The whole table is built in a local string and appended to the box only once.
        ArchivoRichTxtBox.Text &= Texto
    End Sub

    ''' <summary>
    ''' Uses the same block layout and remaining-GL logic as SubGenArchVVT, but reads
    ''' VelVientoSoloTurb, the turbulence-only velocity, and writes a different section heading.
    ''' </summary>
    Sub SubGenArchVVTsT()
        Dim NoGL As Integer = ARMAFormMdi.NumGLNumUpDwn.Value
        Dim Texto As String
        Dim Gls As Integer
        Dim i, j As Integer

        Texto = "▄▀▄▀▄▀  Velocidades de Viento, sólo Turbulencia en cada GL (m/s)" & vbCrLf & "♠♣♥♦  Señal completa (6000 puntos)" & vbCrLf
        j = 0
        ' Same stepping as the turbulent table: with NoGL = 12 the blocks are GL 1 to 5, GL 6 to
        ' 10 and then a two-GL block, GL 11 and 12.
        For i = 1 To NoGL Step 5
            If (NoGL - (5 * j)) >= 5 Then
                Texto += "Punto" & vbTab & vbTab & "GL " & i & vbTab & vbTab & "GL " & i + 1 & vbTab & vbTab & _
                         "GL " & i + 2 & vbTab & vbTab & "GL " & i + 3 & vbTab & vbTab & "GL " & i + 4 & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 1, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 2, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 3, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 4, Gls), 3) & "         " & vbCrLf
                Next
            ElseIf (NoGL - (5 * j)) = 4 Then
                Texto += "Punto" & vbTab & vbTab & "GL " & i & vbTab & vbTab & "GL " & i + 1 & vbTab & vbTab & _
                        "GL " & i + 2 & vbTab & vbTab & "GL " & i + 3 & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 1, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 2, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 3, Gls), 3) & "         " & vbCrLf
                Next
            ElseIf (NoGL - (5 * j)) = 3 Then
                Texto += "Punto" & vbTab & vbTab & "GL " & i & vbTab & vbTab & "GL " & i + 1 & vbTab & vbTab & _
                        "GL " & i + 2 & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 1, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 2, Gls), 3) & "         " & vbCrLf
                Next
            ElseIf (NoGL - (5 * j)) = 2 Then
                Texto &= "Punto" & vbTab & vbTab & "GL " & i & vbTab & vbTab & "GL " & i + 1 & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i, Gls), 3) & "         " & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i + 1, Gls), 3) & "         " & vbCrLf
                Next
            ElseIf (NoGL - (5 * j)) = 1 Then
                Texto &= "Punto" & vbTab & vbTab & "GL " & i & vbCrLf
                For Gls = 1 To 6000
                    Texto += Gls & vbTab & vbTab &
                             Math.Round(ARMAFormMdi.VelVientoSoloTurb(i, Gls), 3) & "         " & vbCrLf
                Next
            End If
            Texto += vbCrLf
            j = j + 1
        Next
        ' Appended last, so when both boxes are checked this table follows the turbulent velocity
        ' table.
        ArchivoRichTxtBox.Text &= Texto
    End Sub
#End Region

End Class
