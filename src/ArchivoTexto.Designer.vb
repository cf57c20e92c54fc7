<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArchivoTexto
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArchivoTexto))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ExpArchTxtToolStrBtn = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.VVTchkbox = New System.Windows.Forms.CheckBox()
        Me.VVTsTchkbox = New System.Windows.Forms.CheckBox()
        Me.GenerarArchBtn = New System.Windows.Forms.Button()
        Me.ArchivoRichTxtBox = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ArchivoTextoSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpArchTxtToolStrBtn})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip.Size = New System.Drawing.Size(825, 25)
        Me.ToolStrip.TabIndex = 42
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ExpArchTxtToolStrBtn
        '
        Me.ExpArchTxtToolStrBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExpArchTxtToolStrBtn.Image = CType(resources.GetObject("ExpArchTxtToolStrBtn.Image"), System.Drawing.Image)
        Me.ExpArchTxtToolStrBtn.ImageTransparentColor = System.Drawing.Color.Black
        Me.ExpArchTxtToolStrBtn.Name = "ExpArchTxtToolStrBtn"
        Me.ExpArchTxtToolStrBtn.Size = New System.Drawing.Size(23, 22)
        Me.ExpArchTxtToolStrBtn.Text = "Exportar a Archivo .rtf"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GroupBox1.Controls.Add(Me.VVTchkbox)
        Me.GroupBox1.Controls.Add(Me.VVTsTchkbox)
        Me.GroupBox1.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox1.Location = New System.Drawing.Point(5, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(205, 82)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Propiedades y Características del Oscilador"
        '
        'VVTchkbox
        '
        Me.VVTchkbox.AutoSize = True
        Me.VVTchkbox.Checked = True
        Me.VVTchkbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VVTchkbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VVTchkbox.Location = New System.Drawing.Point(6, 29)
        Me.VVTchkbox.Name = "VVTchkbox"
        Me.VVTchkbox.Size = New System.Drawing.Size(186, 17)
        Me.VVTchkbox.TabIndex = 6
        Me.VVTchkbox.Text = "Velocidades de Viento Turbulento"
        Me.VVTchkbox.UseVisualStyleBackColor = True
        '
        'VVTsTchkbox
        '
        Me.VVTsTchkbox.AutoSize = True
        Me.VVTsTchkbox.Checked = True
        Me.VVTsTchkbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VVTsTchkbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VVTsTchkbox.Location = New System.Drawing.Point(6, 45)
        Me.VVTsTchkbox.Name = "VVTsTchkbox"
        Me.VVTsTchkbox.Size = New System.Drawing.Size(135, 30)
        Me.VVTsTchkbox.TabIndex = 7
        Me.VVTsTchkbox.Text = "Velocidades de Viento," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sólo Turbulencia"
        Me.VVTsTchkbox.UseVisualStyleBackColor = True
        '
        'GenerarArchBtn
        '
        Me.GenerarArchBtn.Location = New System.Drawing.Point(57, 666)
        Me.GenerarArchBtn.Name = "GenerarArchBtn"
        Me.GenerarArchBtn.Size = New System.Drawing.Size(107, 34)
        Me.GenerarArchBtn.TabIndex = 37
        Me.GenerarArchBtn.Text = "Generar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Archivo de Texto"
        Me.GenerarArchBtn.UseVisualStyleBackColor = True
        '
        'ArchivoRichTxtBox
        '
        Me.ArchivoRichTxtBox.BackColor = System.Drawing.SystemColors.Control
        Me.ArchivoRichTxtBox.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ArchivoRichTxtBox.Location = New System.Drawing.Point(216, 28)
        Me.ArchivoRichTxtBox.Name = "ArchivoRichTxtBox"
        Me.ArchivoRichTxtBox.ReadOnly = True
        Me.ArchivoRichTxtBox.Size = New System.Drawing.Size(600, 672)
        Me.ArchivoRichTxtBox.TabIndex = 38
        Me.ArchivoRichTxtBox.Text = ""
        '
        'ArchivoTexto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 712)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GenerarArchBtn)
        Me.Controls.Add(Me.ArchivoRichTxtBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ArchivoTexto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ArchivoTexto"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ExpArchTxtToolStrBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents VVTchkbox As System.Windows.Forms.CheckBox
    Friend WithEvents VVTsTchkbox As System.Windows.Forms.CheckBox
    Friend WithEvents GenerarArchBtn As System.Windows.Forms.Button
    Friend WithEvents ArchivoRichTxtBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ArchivoTextoSaveFileDialog As SaveFileDialog
End Class
