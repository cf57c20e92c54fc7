<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Graf5Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Graf5Form))
        Me.GrafPicBox = New System.Windows.Forms.PictureBox()
        CType(Me.GrafPicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrafPicBox
        '
        Me.GrafPicBox.ErrorImage = Nothing
        Me.GrafPicBox.Location = New System.Drawing.Point(12, 11)
        Me.GrafPicBox.Name = "GrafPicBox"
        Me.GrafPicBox.Size = New System.Drawing.Size(940, 180)
        Me.GrafPicBox.TabIndex = 43
        Me.GrafPicBox.TabStop = False
        '
        'Graf5Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 202)
        Me.Controls.Add(Me.GrafPicBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(980, 240)
        Me.Name = "Graf5Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graf5Form"
        CType(Me.GrafPicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrafPicBox As System.Windows.Forms.PictureBox
End Class
