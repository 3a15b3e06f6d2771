<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EligeColorTextBoxDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EligeColorTextBoxDialog))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonColorTexto = New System.Windows.Forms.Button()
        Me.ButtonColorFondo = New System.Windows.Forms.Button()
        Me.ButtonColorDefecto = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonColorTexto, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonColorFondo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonColorDefecto, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 57)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(351, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ButtonColorTexto
        '
        Me.ButtonColorTexto.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonColorTexto.Location = New System.Drawing.Point(3, 3)
        Me.ButtonColorTexto.Name = "ButtonColorTexto"
        Me.ButtonColorTexto.Size = New System.Drawing.Size(64, 23)
        Me.ButtonColorTexto.TabIndex = 2
        Me.ButtonColorTexto.Text = "&Texto"
        Me.ToolTip1.SetToolTip(Me.ButtonColorTexto, "Cambiar el color del texto")
        Me.ButtonColorTexto.UseVisualStyleBackColor = False
        '
        'ButtonColorFondo
        '
        Me.ButtonColorFondo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonColorFondo.Location = New System.Drawing.Point(73, 3)
        Me.ButtonColorFondo.Name = "ButtonColorFondo"
        Me.ButtonColorFondo.Size = New System.Drawing.Size(64, 23)
        Me.ButtonColorFondo.TabIndex = 3
        Me.ButtonColorFondo.Text = "&Fondo"
        Me.ToolTip1.SetToolTip(Me.ButtonColorFondo, "Cambiar el color del fondo")
        Me.ButtonColorFondo.UseVisualStyleBackColor = False
        '
        'ButtonColorDefecto
        '
        Me.ButtonColorDefecto.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonColorDefecto.Location = New System.Drawing.Point(143, 3)
        Me.ButtonColorDefecto.Name = "ButtonColorDefecto"
        Me.ButtonColorDefecto.Size = New System.Drawing.Size(64, 23)
        Me.ButtonColorDefecto.TabIndex = 4
        Me.ButtonColorDefecto.Text = "&Defecto"
        Me.ToolTip1.SetToolTip(Me.ButtonColorDefecto, "Poner los colores por defecto de un cuadro de texto")
        Me.ButtonColorDefecto.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(283, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(65, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "&Cancelar"
        Me.ToolTip1.SetToolTip(Me.Cancel_Button, "Cancelar los cambios, dejar todo como estaba")
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(213, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(64, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "&Aceptar"
        Me.ToolTip1.SetToolTip(Me.OK_Button, "Aceptar los cambios")
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(327, 29)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "Texto, Texto, Texto, Texto"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox1, "Aspecto final del cuadro de texto")
        '
        'EligeColorTextBoxDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Beige
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(351, 86)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EligeColorTextBoxDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Elige el color del TextBox (Dialog)"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonColorTexto As System.Windows.Forms.Button
    Friend WithEvents ButtonColorFondo As System.Windows.Forms.Button
    Friend WithEvents ButtonColorDefecto As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
