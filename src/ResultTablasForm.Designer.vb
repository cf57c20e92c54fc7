<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultTablasForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResultTablasForm))
        Me.ResultModDatGrdView = New System.Windows.Forms.DataGridView()
        Me.MAsaM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RigidezK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlturaH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResultCombBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.AjustesTolStrDrpDwnBtn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NumDeDecimalesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnchoDeLasColumnasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatGrdViewContMenStr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GrafColToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.ResultModDatGrdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.DatGrdViewContMenStr.SuspendLayout()
        Me.SuspendLayout()
        '
        'ResultModDatGrdView
        '
        Me.ResultModDatGrdView.AllowUserToAddRows = False
        Me.ResultModDatGrdView.AllowUserToDeleteRows = False
        Me.ResultModDatGrdView.AllowUserToResizeRows = False
        Me.ResultModDatGrdView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer))
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultModDatGrdView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.ResultModDatGrdView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultModDatGrdView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MAsaM, Me.RigidezK, Me.AlturaH})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(50, Byte), Integer))
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultModDatGrdView.DefaultCellStyle = DataGridViewCellStyle17
        Me.ResultModDatGrdView.Location = New System.Drawing.Point(12, 60)
        Me.ResultModDatGrdView.Name = "ResultModDatGrdView"
        Me.ResultModDatGrdView.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultModDatGrdView.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.ResultModDatGrdView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultModDatGrdView.Size = New System.Drawing.Size(579, 321)
        Me.ResultModDatGrdView.TabIndex = 11
        '
        'MAsaM
        '
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        Me.MAsaM.DefaultCellStyle = DataGridViewCellStyle19
        Me.MAsaM.HeaderText = "M    (kgf-s²/m)"
        Me.MAsaM.MaxInputLength = 15
        Me.MAsaM.Name = "MAsaM"
        Me.MAsaM.ReadOnly = True
        Me.MAsaM.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MAsaM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MAsaM.ToolTipText = "Masa"
        Me.MAsaM.Width = 80
        '
        'RigidezK
        '
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        Me.RigidezK.DefaultCellStyle = DataGridViewCellStyle20
        Me.RigidezK.HeaderText = "K    (kgf/m)"
        Me.RigidezK.MaxInputLength = 15
        Me.RigidezK.Name = "RigidezK"
        Me.RigidezK.ReadOnly = True
        Me.RigidezK.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RigidezK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RigidezK.ToolTipText = "Rigidez"
        Me.RigidezK.Width = 80
        '
        'AlturaH
        '
        Me.AlturaH.HeaderText = "H    (m)"
        Me.AlturaH.MaxInputLength = 15
        Me.AlturaH.Name = "AlturaH"
        Me.AlturaH.ReadOnly = True
        Me.AlturaH.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AlturaH.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AlturaH.ToolTipText = "Altura del GL/Entrepiso"
        Me.AlturaH.Width = 80
        '
        'ResultCombBox
        '
        Me.ResultCombBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ResultCombBox.FormattingEnabled = True
        Me.ResultCombBox.Location = New System.Drawing.Point(63, 33)
        Me.ResultCombBox.Name = "ResultCombBox"
        Me.ResultCombBox.Size = New System.Drawing.Size(253, 21)
        Me.ResultCombBox.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Mostrar:"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AjustesTolStrDrpDwnBtn})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip.Size = New System.Drawing.Size(601, 25)
        Me.ToolStrip.TabIndex = 9
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'AjustesTolStrDrpDwnBtn
        '
        Me.AjustesTolStrDrpDwnBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AjustesTolStrDrpDwnBtn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NumDeDecimalesToolStripMenuItem1, Me.AnchoDeLasColumnasToolStripMenuItem1})
        Me.AjustesTolStrDrpDwnBtn.Image = CType(resources.GetObject("AjustesTolStrDrpDwnBtn.Image"), System.Drawing.Image)
        Me.AjustesTolStrDrpDwnBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AjustesTolStrDrpDwnBtn.Name = "AjustesTolStrDrpDwnBtn"
        Me.AjustesTolStrDrpDwnBtn.Size = New System.Drawing.Size(29, 22)
        Me.AjustesTolStrDrpDwnBtn.Text = "ToolStripDropDownButton1"
        Me.AjustesTolStrDrpDwnBtn.ToolTipText = "Configuración"
        '
        'NumDeDecimalesToolStripMenuItem1
        '
        Me.NumDeDecimalesToolStripMenuItem1.Name = "NumDeDecimalesToolStripMenuItem1"
        Me.NumDeDecimalesToolStripMenuItem1.Size = New System.Drawing.Size(228, 22)
        Me.NumDeDecimalesToolStripMenuItem1.Text = "Num. de Decimales   (5)"
        '
        'AnchoDeLasColumnasToolStripMenuItem1
        '
        Me.AnchoDeLasColumnasToolStripMenuItem1.Name = "AnchoDeLasColumnasToolStripMenuItem1"
        Me.AnchoDeLasColumnasToolStripMenuItem1.Size = New System.Drawing.Size(228, 22)
        Me.AnchoDeLasColumnasToolStripMenuItem1.Text = "Ancho de las Columnas   (80)"
        '
        'DatGrdViewContMenStr
        '
        Me.DatGrdViewContMenStr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrafColToolStripMenuItem})
        Me.DatGrdViewContMenStr.Name = "DatGrdViewContMenStr"
        Me.DatGrdViewContMenStr.Size = New System.Drawing.Size(162, 26)
        '
        'GrafColToolStripMenuItem
        '
        Me.GrafColToolStripMenuItem.Name = "GrafColToolStripMenuItem"
        Me.GrafColToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.GrafColToolStripMenuItem.Text = "Grafica columna"
        '
        'ResultTablasForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(601, 391)
        Me.Controls.Add(Me.ResultModDatGrdView)
        Me.Controls.Add(Me.ResultCombBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ResultTablasForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resultados del Modelo ARMA"
        CType(Me.ResultModDatGrdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.DatGrdViewContMenStr.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ResultModDatGrdView As System.Windows.Forms.DataGridView
    Friend WithEvents MAsaM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RigidezK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlturaH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResultCombBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents AjustesTolStrDrpDwnBtn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NumDeDecimalesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnchoDeLasColumnasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatGrdViewContMenStr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GrafColToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
