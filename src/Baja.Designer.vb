Namespace GYM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Baja
    Inherits System.Windows.Forms.Form

    'Form se reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ID = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NOMSUPRIM = New System.Windows.Forms.TextBox()
        Me.BOTSUPR = New System.Windows.Forms.Button()
        Me.DATASELECCION = New System.Windows.Forms.DataGridView()
        Me.FILTRAR = New System.Windows.Forms.TextBox()
        Me.Panel2.SuspendLayout()
        CType(Me.DATASELECCION, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.ID)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.NOMSUPRIM)
        Me.Panel2.Controls.Add(Me.BOTSUPR)
        Me.Panel2.Location = New System.Drawing.Point(12, 189)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(661, 64)
        Me.Panel2.TabIndex = 49
        '
        'ID
        '
        Me.ID.Location = New System.Drawing.Point(3, 6)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(100, 20)
        Me.ID.TabIndex = 45
        Me.ID.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(17, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "NOMBRE DEL SOCIO"
        '
        'NOMSUPRIM
        '
        Me.NOMSUPRIM.Enabled = False
        Me.NOMSUPRIM.Location = New System.Drawing.Point(137, 6)
        Me.NOMSUPRIM.Name = "NOMSUPRIM"
        Me.NOMSUPRIM.Size = New System.Drawing.Size(518, 20)
        Me.NOMSUPRIM.TabIndex = 42
        '
        'BOTSUPR
        '
        Me.BOTSUPR.Location = New System.Drawing.Point(3, 32)
        Me.BOTSUPR.Name = "BOTSUPR"
        Me.BOTSUPR.Size = New System.Drawing.Size(652, 23)
        Me.BOTSUPR.TabIndex = 4
        Me.BOTSUPR.Text = "DAR DE ALTA"
        Me.BOTSUPR.UseVisualStyleBackColor = True
        '
        'DATASELECCION
        '
        Me.DATASELECCION.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATASELECCION.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DATASELECCION.DefaultCellStyle = DataGridViewCellStyle7
        Me.DATASELECCION.Location = New System.Drawing.Point(12, 33)
        Me.DATASELECCION.Name = "DATASELECCION"
        Me.DATASELECCION.ReadOnly = True
        Me.DATASELECCION.Size = New System.Drawing.Size(661, 150)
        Me.DATASELECCION.TabIndex = 48
        Me.DATASELECCION.TabStop = False
        '
        'FILTRAR
        '
        Me.FILTRAR.BackColor = System.Drawing.Color.White
        Me.FILTRAR.Location = New System.Drawing.Point(12, 7)
        Me.FILTRAR.Name = "FILTRAR"
        Me.FILTRAR.Size = New System.Drawing.Size(661, 20)
        Me.FILTRAR.TabIndex = 47
        '
        'Baja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 260)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.DATASELECCION)
        Me.Controls.Add(Me.FILTRAR)
        Me.KeyPreview = True
        Me.Name = "Baja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bajas"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DATASELECCION, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ID As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents NOMSUPRIM As TextBox
    Friend WithEvents BOTSUPR As Button
    Public WithEvents DATASELECCION As DataGridView
    Friend WithEvents FILTRAR As TextBox
End Class
End Namespace
