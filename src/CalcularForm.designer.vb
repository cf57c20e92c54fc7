<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalcularForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalcularForm))
        Me.SimulVientoGrpBox = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.FDPECombBox = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CancelarBtn = New System.Windows.Forms.Button()
        Me.CalcAnalDinamBtn = New System.Windows.Forms.Button()
        Me.ISProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SimulVientoGrpBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'SimulVientoGrpBox
        '
        Me.SimulVientoGrpBox.Controls.Add(Me.Label24)
        Me.SimulVientoGrpBox.Controls.Add(Me.FDPECombBox)
        Me.SimulVientoGrpBox.Controls.Add(Me.Label13)
        Me.SimulVientoGrpBox.Controls.Add(Me.TextBox5)
        Me.SimulVientoGrpBox.Controls.Add(Me.Label14)
        Me.SimulVientoGrpBox.Controls.Add(Me.Label21)
        Me.SimulVientoGrpBox.Controls.Add(Me.Label22)
        Me.SimulVientoGrpBox.Controls.Add(Me.TextBox8)
        Me.SimulVientoGrpBox.Controls.Add(Me.Label23)
        Me.SimulVientoGrpBox.Controls.Add(Me.Label26)
        Me.SimulVientoGrpBox.ForeColor = System.Drawing.Color.MediumBlue
        Me.SimulVientoGrpBox.Location = New System.Drawing.Point(12, 12)
        Me.SimulVientoGrpBox.Name = "SimulVientoGrpBox"
        Me.SimulVientoGrpBox.Size = New System.Drawing.Size(346, 108)
        Me.SimulVientoGrpBox.TabIndex = 13
        Me.SimulVientoGrpBox.TabStop = False
        Me.SimulVientoGrpBox.Text = "Simulación de Viento Turbulento en el espacio"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(296, 78)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "Hz"
        '
        'FDPECombBox
        '
        Me.FDPECombBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FDPECombBox.FormattingEnabled = True
        Me.FDPECombBox.Items.AddRange(New Object() {"Kaimal", "Hojstrup"})
        Me.FDPECombBox.Location = New System.Drawing.Point(230, 23)
        Me.FDPECombBox.Name = "FDPECombBox"
        Me.FDPECombBox.Size = New System.Drawing.Size(86, 21)
        Me.FDPECombBox.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(202, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "ff ="
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(230, 75)
        Me.TextBox5.MaxLength = 9
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(60, 20)
        Me.TextBox5.TabIndex = 3
        Me.TextBox5.Text = "5"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(6, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(140, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Freuencia final del espectro:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(199, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "fo ="
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(296, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 13)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Hz"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(230, 49)
        Me.TextBox8.MaxLength = 9
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(60, 20)
        Me.TextBox8.TabIndex = 2
        Me.TextBox8.Text = "0.001"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(6, 52)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(153, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Frecuencia inicial del espectro:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(6, 26)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(218, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Función de Densidad de Potencia Espectral:"
        '
        'CancelarBtn
        '
        Me.CancelarBtn.Location = New System.Drawing.Point(252, 144)
        Me.CancelarBtn.Name = "CancelarBtn"
        Me.CancelarBtn.Size = New System.Drawing.Size(84, 22)
        Me.CancelarBtn.TabIndex = 12
        Me.CancelarBtn.Text = "Cancelar"
        Me.CancelarBtn.UseVisualStyleBackColor = True
        '
        'CalcAnalDinamBtn
        '
        Me.CalcAnalDinamBtn.BackColor = System.Drawing.Color.DimGray
        Me.CalcAnalDinamBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalcAnalDinamBtn.ForeColor = System.Drawing.Color.Yellow
        Me.CalcAnalDinamBtn.Location = New System.Drawing.Point(46, 130)
        Me.CalcAnalDinamBtn.Name = "CalcAnalDinamBtn"
        Me.CalcAnalDinamBtn.Size = New System.Drawing.Size(112, 44)
        Me.CalcAnalDinamBtn.TabIndex = 11
        Me.CalcAnalDinamBtn.Text = "Iniciar Simulación"
        Me.CalcAnalDinamBtn.UseVisualStyleBackColor = False
        '
        'ISProgressBar
        '
        Me.ISProgressBar.Location = New System.Drawing.Point(12, 185)
        Me.ISProgressBar.Name = "ISProgressBar"
        Me.ISProgressBar.Size = New System.Drawing.Size(346, 47)
        Me.ISProgressBar.TabIndex = 10
        '
        'CalcularForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 244)
        Me.Controls.Add(Me.SimulVientoGrpBox)
        Me.Controls.Add(Me.CancelarBtn)
        Me.Controls.Add(Me.CalcAnalDinamBtn)
        Me.Controls.Add(Me.ISProgressBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalcularForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Iniciar Simulación"
        Me.SimulVientoGrpBox.ResumeLayout(False)
        Me.SimulVientoGrpBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimulVientoGrpBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents FDPECombBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CancelarBtn As System.Windows.Forms.Button
    Friend WithEvents CalcAnalDinamBtn As System.Windows.Forms.Button
    Friend WithEvents ISProgressBar As System.Windows.Forms.ProgressBar
End Class
