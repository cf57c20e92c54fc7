<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ARMAFormMdi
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ARMAFormMdi))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PropOscGrpBox = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AyudaTipoTerrBtn = New System.Windows.Forms.Button()
        Me.TipoTerrenoComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PropDatGrdView = New System.Windows.Forms.DataGridView()
        Me.CoordX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CoordY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VelMed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.NumGLNumUpDwn = New System.Windows.Forms.NumericUpDown()
        Me.ArchivoLabel = New System.Windows.Forms.Label()
        Me.PuntosPicBox = New System.Windows.Forms.PictureBox()
        Me.DescripModGrpBox = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AyudaOsciladorBtn = New System.Windows.Forms.Button()
        Me.NoGLLabel = New System.Windows.Forms.Label()
        Me.ProyectoLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.DesbloqToolStrBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CargarArchivotxtToolStripBtn = New System.Windows.Forms.ToolStripButton()
        Me.GenerarSeñalToolStrBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResultNumModeloToolStrBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GuardarToolStrBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NombreDelProyectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CargarArchivotxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.GuardarEnArchivortfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculoTolStrProgBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.UnidadesTolStrCombBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.EstadoTolStrLbl = New System.Windows.Forms.ToolStripLabel()
        Me.DatGrdViewContMenStr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CargarArchivoOpenFD = New System.Windows.Forms.OpenFileDialog()
        Me.PropOscGrpBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PropDatGrdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NumGLNumUpDwn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PuntosPicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DescripModGrpBox.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PropOscGrpBox
        '
        Me.PropOscGrpBox.Controls.Add(Me.GroupBox1)
        Me.PropOscGrpBox.Controls.Add(Me.GroupBox6)
        Me.PropOscGrpBox.Controls.Add(Me.GroupBox5)
        Me.PropOscGrpBox.ForeColor = System.Drawing.Color.MediumBlue
        Me.PropOscGrpBox.Location = New System.Drawing.Point(12, 147)
        Me.PropOscGrpBox.Name = "PropOscGrpBox"
        Me.PropOscGrpBox.Size = New System.Drawing.Size(337, 545)
        Me.PropOscGrpBox.TabIndex = 16
        Me.PropOscGrpBox.TabStop = False
        Me.PropOscGrpBox.Text = "Coordenadas y Velocidad Media"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AyudaTipoTerrBtn)
        Me.GroupBox1.Controls.Add(Me.TipoTerrenoComboBox)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(107, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(211, 45)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tipo de terreno:"
        '
        'AyudaTipoTerrBtn
        '
        Me.AyudaTipoTerrBtn.Cursor = System.Windows.Forms.Cursors.Help
        Me.AyudaTipoTerrBtn.ForeColor = System.Drawing.Color.Black
        Me.AyudaTipoTerrBtn.Image = CType(resources.GetObject("AyudaTipoTerrBtn.Image"), System.Drawing.Image)
        Me.AyudaTipoTerrBtn.Location = New System.Drawing.Point(181, 15)
        Me.AyudaTipoTerrBtn.Name = "AyudaTipoTerrBtn"
        Me.AyudaTipoTerrBtn.Size = New System.Drawing.Size(24, 24)
        Me.AyudaTipoTerrBtn.TabIndex = 7
        Me.AyudaTipoTerrBtn.TabStop = False
        Me.AyudaTipoTerrBtn.UseVisualStyleBackColor = True
        '
        'TipoTerrenoComboBox
        '
        Me.TipoTerrenoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoTerrenoComboBox.FormattingEnabled = True
        Me.TipoTerrenoComboBox.Items.AddRange(New Object() {"A", "B", "C", "D"})
        Me.TipoTerrenoComboBox.Location = New System.Drawing.Point(6, 18)
        Me.TipoTerrenoComboBox.Name = "TipoTerrenoComboBox"
        Me.TipoTerrenoComboBox.Size = New System.Drawing.Size(81, 21)
        Me.TipoTerrenoComboBox.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PropDatGrdView)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(9, 70)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(320, 469)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Coordenadas X, Y y Velocidad Media"
        '
        'PropDatGrdView
        '
        Me.PropDatGrdView.AllowUserToAddRows = False
        Me.PropDatGrdView.AllowUserToDeleteRows = False
        Me.PropDatGrdView.AllowUserToResizeColumns = False
        Me.PropDatGrdView.AllowUserToResizeRows = False
        Me.PropDatGrdView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer))
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PropDatGrdView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.PropDatGrdView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PropDatGrdView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CoordX, Me.CoordY, Me.VelMed})
        Me.PropDatGrdView.Location = New System.Drawing.Point(6, 19)
        Me.PropDatGrdView.Name = "PropDatGrdView"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PropDatGrdView.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.PropDatGrdView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.PropDatGrdView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.PropDatGrdView.Size = New System.Drawing.Size(303, 444)
        Me.PropDatGrdView.TabIndex = 1
        '
        'CoordX
        '
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.CoordX.DefaultCellStyle = DataGridViewCellStyle6
        Me.CoordX.HeaderText = "X     (m)"
        Me.CoordX.MaxInputLength = 15
        Me.CoordX.Name = "CoordX"
        Me.CoordX.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CoordX.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CoordX.ToolTipText = "Coordenada en X"
        Me.CoordX.Width = 80
        '
        'CoordY
        '
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.CoordY.DefaultCellStyle = DataGridViewCellStyle7
        Me.CoordY.HeaderText = "Y     (m)"
        Me.CoordY.MaxInputLength = 15
        Me.CoordY.Name = "CoordY"
        Me.CoordY.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CoordY.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CoordY.ToolTipText = "Coordenada en Y"
        Me.CoordY.Width = 80
        '
        'VelMed
        '
        Me.VelMed.HeaderText = "Vm     (m/s)"
        Me.VelMed.MaxInputLength = 15
        Me.VelMed.Name = "VelMed"
        Me.VelMed.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VelMed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.VelMed.ToolTipText = "Velocidad Media"
        Me.VelMed.Width = 80
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.NumGLNumUpDwn)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(9, 19)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(92, 45)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "No. de puntos"
        '
        'NumGLNumUpDwn
        '
        Me.NumGLNumUpDwn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumGLNumUpDwn.Location = New System.Drawing.Point(11, 19)
        Me.NumGLNumUpDwn.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumGLNumUpDwn.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumGLNumUpDwn.Name = "NumGLNumUpDwn"
        Me.NumGLNumUpDwn.Size = New System.Drawing.Size(47, 20)
        Me.NumGLNumUpDwn.TabIndex = 1
        Me.NumGLNumUpDwn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumGLNumUpDwn.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ArchivoLabel
        '
        Me.ArchivoLabel.AutoSize = True
        Me.ArchivoLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ArchivoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ArchivoLabel.Location = New System.Drawing.Point(80, 58)
        Me.ArchivoLabel.Name = "ArchivoLabel"
        Me.ArchivoLabel.Size = New System.Drawing.Size(145, 15)
        Me.ArchivoLabel.TabIndex = 0
        Me.ArchivoLabel.Text = "Archivo de texto: Cargado"
        '
        'PuntosPicBox
        '
        Me.PuntosPicBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PuntosPicBox.ErrorImage = Nothing
        Me.PuntosPicBox.InitialImage = Nothing
        Me.PuntosPicBox.Location = New System.Drawing.Point(355, 52)
        Me.PuntosPicBox.Name = "PuntosPicBox"
        Me.PuntosPicBox.Size = New System.Drawing.Size(644, 640)
        Me.PuntosPicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PuntosPicBox.TabIndex = 20
        Me.PuntosPicBox.TabStop = False
        '
        'DescripModGrpBox
        '
        Me.DescripModGrpBox.Controls.Add(Me.Label3)
        Me.DescripModGrpBox.Controls.Add(Me.ArchivoLabel)
        Me.DescripModGrpBox.Controls.Add(Me.AyudaOsciladorBtn)
        Me.DescripModGrpBox.Controls.Add(Me.NoGLLabel)
        Me.DescripModGrpBox.Controls.Add(Me.ProyectoLabel)
        Me.DescripModGrpBox.Controls.Add(Me.Label2)
        Me.DescripModGrpBox.Controls.Add(Me.Label1)
        Me.DescripModGrpBox.ForeColor = System.Drawing.Color.MediumBlue
        Me.DescripModGrpBox.Location = New System.Drawing.Point(12, 61)
        Me.DescripModGrpBox.Name = "DescripModGrpBox"
        Me.DescripModGrpBox.Size = New System.Drawing.Size(337, 80)
        Me.DescripModGrpBox.TabIndex = 18
        Me.DescripModGrpBox.TabStop = False
        Me.DescripModGrpBox.Text = "Descripción del Modelo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Archivo:"
        '
        'AyudaOsciladorBtn
        '
        Me.AyudaOsciladorBtn.Cursor = System.Windows.Forms.Cursors.Help
        Me.AyudaOsciladorBtn.ForeColor = System.Drawing.Color.Black
        Me.AyudaOsciladorBtn.Image = CType(resources.GetObject("AyudaOsciladorBtn.Image"), System.Drawing.Image)
        Me.AyudaOsciladorBtn.Location = New System.Drawing.Point(307, 50)
        Me.AyudaOsciladorBtn.Name = "AyudaOsciladorBtn"
        Me.AyudaOsciladorBtn.Size = New System.Drawing.Size(24, 24)
        Me.AyudaOsciladorBtn.TabIndex = 6
        Me.AyudaOsciladorBtn.TabStop = False
        Me.AyudaOsciladorBtn.UseVisualStyleBackColor = True
        '
        'NoGLLabel
        '
        Me.NoGLLabel.AutoSize = True
        Me.NoGLLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoGLLabel.ForeColor = System.Drawing.Color.Black
        Me.NoGLLabel.Location = New System.Drawing.Point(80, 39)
        Me.NoGLLabel.Name = "NoGLLabel"
        Me.NoGLLabel.Size = New System.Drawing.Size(21, 15)
        Me.NoGLLabel.TabIndex = 4
        Me.NoGLLabel.Text = "30"
        '
        'ProyectoLabel
        '
        Me.ProyectoLabel.AutoSize = True
        Me.ProyectoLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProyectoLabel.ForeColor = System.Drawing.Color.Black
        Me.ProyectoLabel.Location = New System.Drawing.Point(80, 20)
        Me.ProyectoLabel.Name = "ProyectoLabel"
        Me.ProyectoLabel.Size = New System.Drawing.Size(54, 15)
        Me.ProyectoLabel.TabIndex = 3
        Me.ProyectoLabel.Text = "Proyecto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "No. de GL:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Proyecto:"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DesbloqToolStrBtn, Me.ToolStripSeparator1, Me.CargarArchivotxtToolStripBtn, Me.GenerarSeñalToolStrBtn, Me.ToolStripSeparator2, Me.ResultNumModeloToolStrBtn, Me.ToolStripSeparator7, Me.GuardarToolStrBtn, Me.ToolStripSeparator3, Me.HelpToolStripButton})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'DesbloqToolStrBtn
        '
        Me.DesbloqToolStrBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DesbloqToolStrBtn.Enabled = False
        Me.DesbloqToolStrBtn.Image = CType(resources.GetObject("DesbloqToolStrBtn.Image"), System.Drawing.Image)
        Me.DesbloqToolStrBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DesbloqToolStrBtn.Name = "DesbloqToolStrBtn"
        Me.DesbloqToolStrBtn.Size = New System.Drawing.Size(23, 22)
        Me.DesbloqToolStrBtn.Text = "Desbloquear controles"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'CargarArchivotxtToolStripBtn
        '
        Me.CargarArchivotxtToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CargarArchivotxtToolStripBtn.Image = CType(resources.GetObject("CargarArchivotxtToolStripBtn.Image"), System.Drawing.Image)
        Me.CargarArchivotxtToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CargarArchivotxtToolStripBtn.Name = "CargarArchivotxtToolStripBtn"
        Me.CargarArchivotxtToolStripBtn.Size = New System.Drawing.Size(23, 22)
        Me.CargarArchivotxtToolStripBtn.Text = "Cargar archivo .txt"
        '
        'GenerarSeñalToolStrBtn
        '
        Me.GenerarSeñalToolStrBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GenerarSeñalToolStrBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GenerarSeñalToolStrBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GenerarSeñalToolStrBtn.Image = CType(resources.GetObject("GenerarSeñalToolStrBtn.Image"), System.Drawing.Image)
        Me.GenerarSeñalToolStrBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GenerarSeñalToolStrBtn.Name = "GenerarSeñalToolStrBtn"
        Me.GenerarSeñalToolStrBtn.Size = New System.Drawing.Size(23, 22)
        Me.GenerarSeñalToolStrBtn.Text = "Resultados Gráficos del Modelo"
        Me.GenerarSeñalToolStrBtn.ToolTipText = "Resultados Gráficos del Modelo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ResultNumModeloToolStrBtn
        '
        Me.ResultNumModeloToolStrBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ResultNumModeloToolStrBtn.Enabled = False
        Me.ResultNumModeloToolStrBtn.Image = CType(resources.GetObject("ResultNumModeloToolStrBtn.Image"), System.Drawing.Image)
        Me.ResultNumModeloToolStrBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ResultNumModeloToolStrBtn.Name = "ResultNumModeloToolStrBtn"
        Me.ResultNumModeloToolStrBtn.Size = New System.Drawing.Size(23, 22)
        Me.ResultNumModeloToolStrBtn.Text = "Resultados Numéricos del Modelo"
        Me.ResultNumModeloToolStrBtn.ToolTipText = "Resultados Numéricos del Modelo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'GuardarToolStrBtn
        '
        Me.GuardarToolStrBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GuardarToolStrBtn.Enabled = False
        Me.GuardarToolStrBtn.Image = CType(resources.GetObject("GuardarToolStrBtn.Image"), System.Drawing.Image)
        Me.GuardarToolStrBtn.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.GuardarToolStrBtn.Name = "GuardarToolStrBtn"
        Me.GuardarToolStrBtn.Size = New System.Drawing.Size(23, 22)
        Me.GuardarToolStrBtn.Text = "Generar Archivo de Texto"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Ayuda"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip.Size = New System.Drawing.Size(1008, 24)
        Me.MenuStrip.TabIndex = 14
        Me.MenuStrip.TabStop = True
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NombreDelProyectoToolStripMenuItem, Me.ToolStripSeparator4, Me.NuevoToolStripMenuItem, Me.CargarArchivotxtToolStripMenuItem, Me.ToolStripSeparator5, Me.GuardarEnArchivortfToolStripMenuItem, Me.ToolStripSeparator6, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(60, 20)
        Me.FileMenu.Text = "&Archivo"
        '
        'NombreDelProyectoToolStripMenuItem
        '
        Me.NombreDelProyectoToolStripMenuItem.Name = "NombreDelProyectoToolStripMenuItem"
        Me.NombreDelProyectoToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.NombreDelProyectoToolStripMenuItem.Text = "Nombre del Proyecto"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(196, 6)
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        Me.NuevoToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.NuevoToolStripMenuItem.Text = "Nuevo"
        '
        'CargarArchivotxtToolStripMenuItem
        '
        Me.CargarArchivotxtToolStripMenuItem.Name = "CargarArchivotxtToolStripMenuItem"
        Me.CargarArchivotxtToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.CargarArchivotxtToolStripMenuItem.Text = "Cargar Archivo *.txt"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(196, 6)
        '
        'GuardarEnArchivortfToolStripMenuItem
        '
        Me.GuardarEnArchivortfToolStripMenuItem.Enabled = False
        Me.GuardarEnArchivortfToolStripMenuItem.Name = "GuardarEnArchivortfToolStripMenuItem"
        Me.GuardarEnArchivortfToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.GuardarEnArchivortfToolStripMenuItem.Text = "Guardar en Archivo *.rtf"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(196, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ExitToolStripMenuItem.Text = "&Salir"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyudaToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(53, 20)
        Me.HelpMenu.Text = "Ay&uda"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AyudaToolStripMenuItem.Text = "Archivo de Ayuda"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(165, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AboutToolStripMenuItem.Text = "&Acerca de..."
        '
        'CalculoTolStrProgBar
        '
        Me.CalculoTolStrProgBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CalculoTolStrProgBar.Margin = New System.Windows.Forms.Padding(3)
        Me.CalculoTolStrProgBar.Name = "CalculoTolStrProgBar"
        Me.CalculoTolStrProgBar.Size = New System.Drawing.Size(200, 22)
        Me.CalculoTolStrProgBar.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer))
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnidadesTolStrCombBox, Me.CalculoTolStrProgBar, Me.ToolStripLabel1, Me.EstadoTolStrLbl})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 705)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip1.TabIndex = 21
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'UnidadesTolStrCombBox
        '
        Me.UnidadesTolStrCombBox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.UnidadesTolStrCombBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer))
        Me.UnidadesTolStrCombBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UnidadesTolStrCombBox.ForeColor = System.Drawing.Color.Yellow
        Me.UnidadesTolStrCombBox.Items.AddRange(New Object() {"m-seg    (MKS)"})
        Me.UnidadesTolStrCombBox.Margin = New System.Windows.Forms.Padding(1, 0, 2, 1)
        Me.UnidadesTolStrCombBox.Name = "UnidadesTolStrCombBox"
        Me.UnidadesTolStrCombBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnidadesTolStrCombBox.Size = New System.Drawing.Size(120, 24)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(54, 22)
        Me.ToolStripLabel1.Text = "  Estado: "
        '
        'EstadoTolStrLbl
        '
        Me.EstadoTolStrLbl.ForeColor = System.Drawing.Color.White
        Me.EstadoTolStrLbl.Name = "EstadoTolStrLbl"
        Me.EstadoTolStrLbl.Size = New System.Drawing.Size(196, 22)
        Me.EstadoTolStrLbl.Text = "Definiendo Propiedades del Modelo"
        '
        'DatGrdViewContMenStr
        '
        Me.DatGrdViewContMenStr.Name = "DatGrdViewContMenStr"
        Me.DatGrdViewContMenStr.Size = New System.Drawing.Size(61, 4)
        '
        'CargarArchivoOpenFD
        '
        Me.CargarArchivoOpenFD.FileName = "OpenFileDialog1"
        '
        'ARMAFormMdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.PropOscGrpBox)
        Me.Controls.Add(Me.PuntosPicBox)
        Me.Controls.Add(Me.DescripModGrpBox)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "ARMAFormMdi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SVTpro"
        Me.PropOscGrpBox.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.PropDatGrdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.NumGLNumUpDwn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PuntosPicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DescripModGrpBox.ResumeLayout(False)
        Me.DescripModGrpBox.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PropOscGrpBox As System.Windows.Forms.GroupBox
    Friend WithEvents AyudaOsciladorBtn As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PropDatGrdView As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents NumGLNumUpDwn As System.Windows.Forms.NumericUpDown
    Friend WithEvents PuntosPicBox As System.Windows.Forms.PictureBox
    Friend WithEvents DescripModGrpBox As System.Windows.Forms.GroupBox
    Friend WithEvents NoGLLabel As System.Windows.Forms.Label
    Friend WithEvents ProyectoLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents DesbloqToolStrBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResultNumModeloToolStrBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents GenerarSeñalToolStrBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GuardarToolStrBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NombreDelProyectoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculoTolStrProgBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents UnidadesTolStrCombBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents EstadoTolStrLbl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ArchivoLabel As System.Windows.Forms.Label
    Friend WithEvents NuevoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargarArchivotxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CoordX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CoordY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VelMed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatGrdViewContMenStr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CargarArchivoOpenFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TipoTerrenoComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CargarArchivotxtToolStripBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents AyudaTipoTerrBtn As System.Windows.Forms.Button
    Friend WithEvents GuardarEnArchivortfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

End Class
