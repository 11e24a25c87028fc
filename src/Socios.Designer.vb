Namespace GYM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Socios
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Socios))
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NOMSOC1 = New System.Windows.Forms.TextBox()
        Me.BOTMOD1 = New System.Windows.Forms.Button()
        Me.IDSOC1 = New System.Windows.Forms.TextBox()
        Me.BOTINGRE1 = New System.Windows.Forms.Button()
        Me.IDSOCMOD1 = New System.Windows.Forms.TextBox()
        Me.BAJAS = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NOMSUPRIM1 = New System.Windows.Forms.TextBox()
        Me.BOTBAJA1 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.FILTRAR1 = New System.Windows.Forms.TextBox()
        Me.DATASOCIOS = New System.Windows.Forms.DataGridView()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.FICHAPERS = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ID_PAGOS = New System.Windows.Forms.TextBox()
        Me.FECHAPAGO = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ID_PAGOSUPR = New System.Windows.Forms.TextBox()
        Me.SUPRIMPRODUC = New System.Windows.Forms.Button()
        Me.ID_SOCIO = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BOTAGREPRODUC = New System.Windows.Forms.Button()
        Me.SOCIO = New System.Windows.Forms.TextBox()
        Me.MONTO = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.DATAPAGOS = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.M10 = New System.Windows.Forms.Label()
        Me.M6 = New System.Windows.Forms.Label()
        Me.M2 = New System.Windows.Forms.Label()
        Me.M11 = New System.Windows.Forms.Label()
        Me.M3 = New System.Windows.Forms.Label()
        Me.M12 = New System.Windows.Forms.Label()
        Me.M5 = New System.Windows.Forms.Label()
        Me.M7 = New System.Windows.Forms.Label()
        Me.M9 = New System.Windows.Forms.Label()
        Me.M8 = New System.Windows.Forms.Label()
        Me.M4 = New System.Windows.Forms.Label()
        Me.M1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel10.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.DATASOCIOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DATAPAGOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel10
        '
        Me.Panel10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel10.BackColor = System.Drawing.Color.Black
        Me.Panel10.Controls.Add(Me.Label21)
        Me.Panel10.Controls.Add(Me.NOMSOC1)
        Me.Panel10.Controls.Add(Me.BOTMOD1)
        Me.Panel10.Controls.Add(Me.IDSOC1)
        Me.Panel10.Controls.Add(Me.BOTINGRE1)
        Me.Panel10.Controls.Add(Me.IDSOCMOD1)
        Me.Panel10.Location = New System.Drawing.Point(667, 35)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(328, 72)
        Me.Panel10.TabIndex = 59
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(18, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(119, 13)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "NOMBRE Y APELLIDO"
        '
        'NOMSOC1
        '
        Me.NOMSOC1.Location = New System.Drawing.Point(146, 7)
        Me.NOMSOC1.Name = "NOMSOC1"
        Me.NOMSOC1.Size = New System.Drawing.Size(173, 20)
        Me.NOMSOC1.TabIndex = 4
        '
        'BOTMOD1
        '
        Me.BOTMOD1.Location = New System.Drawing.Point(7, 40)
        Me.BOTMOD1.Name = "BOTMOD1"
        Me.BOTMOD1.Size = New System.Drawing.Size(135, 20)
        Me.BOTMOD1.TabIndex = 8
        Me.BOTMOD1.Text = "MODIFICAR"
        Me.BOTMOD1.UseVisualStyleBackColor = True
        '
        'IDSOC1
        '
        Me.IDSOC1.Location = New System.Drawing.Point(3, 5)
        Me.IDSOC1.Name = "IDSOC1"
        Me.IDSOC1.Size = New System.Drawing.Size(74, 20)
        Me.IDSOC1.TabIndex = 1
        Me.IDSOC1.Visible = False
        '
        'BOTINGRE1
        '
        Me.BOTINGRE1.Location = New System.Drawing.Point(159, 40)
        Me.BOTINGRE1.Name = "BOTINGRE1"
        Me.BOTINGRE1.Size = New System.Drawing.Size(160, 20)
        Me.BOTINGRE1.TabIndex = 7
        Me.BOTINGRE1.Text = "INGRESAR"
        Me.BOTINGRE1.UseVisualStyleBackColor = True
        '
        'IDSOCMOD1
        '
        Me.IDSOCMOD1.BackColor = System.Drawing.Color.White
        Me.IDSOCMOD1.Location = New System.Drawing.Point(8, 31)
        Me.IDSOCMOD1.Name = "IDSOCMOD1"
        Me.IDSOCMOD1.Size = New System.Drawing.Size(100, 20)
        Me.IDSOCMOD1.TabIndex = 29
        Me.IDSOCMOD1.Visible = False
        '
        'BAJAS
        '
        Me.BAJAS.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BAJAS.Location = New System.Drawing.Point(667, 11)
        Me.BAJAS.Name = "BAJAS"
        Me.BAJAS.Size = New System.Drawing.Size(222, 20)
        Me.BAJAS.TabIndex = 2
        Me.BAJAS.Text = "SOCIOS DADOS DE BAJA"
        Me.BAJAS.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel12.BackColor = System.Drawing.Color.Black
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Controls.Add(Me.NOMSUPRIM1)
        Me.Panel12.Controls.Add(Me.BOTBAJA1)
        Me.Panel12.Location = New System.Drawing.Point(667, 113)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(328, 69)
        Me.Panel12.TabIndex = 60
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(4, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(114, 13)
        Me.Label29.TabIndex = 44
        Me.Label29.Text = "NOMBRE DEL SOCIO"
        '
        'NOMSUPRIM1
        '
        Me.NOMSUPRIM1.Location = New System.Drawing.Point(124, 13)
        Me.NOMSUPRIM1.Name = "NOMSUPRIM1"
        Me.NOMSUPRIM1.Size = New System.Drawing.Size(195, 20)
        Me.NOMSUPRIM1.TabIndex = 10
        '
        'BOTBAJA1
        '
        Me.BOTBAJA1.Location = New System.Drawing.Point(5, 39)
        Me.BOTBAJA1.Name = "BOTBAJA1"
        Me.BOTBAJA1.Size = New System.Drawing.Size(316, 23)
        Me.BOTBAJA1.TabIndex = 11
        Me.BOTBAJA1.Text = "DAR DE BAJA"
        Me.BOTBAJA1.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button17.Location = New System.Drawing.Point(1016, 11)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(222, 20)
        Me.Button17.TabIndex = 62
        Me.Button17.Text = "GENERAR CODIGOS DE BARRAS"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'FILTRAR1
        '
        Me.FILTRAR1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FILTRAR1.BackColor = System.Drawing.Color.White
        Me.FILTRAR1.Location = New System.Drawing.Point(12, 9)
        Me.FILTRAR1.Name = "FILTRAR1"
        Me.FILTRAR1.Size = New System.Drawing.Size(635, 20)
        Me.FILTRAR1.TabIndex = 1
        '
        'DATASOCIOS
        '
        Me.DATASOCIOS.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DATASOCIOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATASOCIOS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DATASOCIOS.DefaultCellStyle = DataGridViewCellStyle5
        Me.DATASOCIOS.Location = New System.Drawing.Point(12, 32)
        Me.DATASOCIOS.Name = "DATASOCIOS"
        Me.DATASOCIOS.ReadOnly = True
        Me.DATASOCIOS.Size = New System.Drawing.Size(635, 643)
        Me.DATASOCIOS.TabIndex = 61
        Me.DATASOCIOS.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.ap
        Me.PictureBox6.Location = New System.Drawing.Point(1016, 35)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(300, 234)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 67
        Me.PictureBox6.TabStop = False
        '
        'FICHAPERS
        '
        Me.FICHAPERS.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FICHAPERS.Location = New System.Drawing.Point(1001, 273)
        Me.FICHAPERS.Name = "FICHAPERS"
        Me.FICHAPERS.Size = New System.Drawing.Size(107, 49)
        Me.FICHAPERS.TabIndex = 14
        Me.FICHAPERS.Text = "FICHA PERSONAL"
        Me.FICHAPERS.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.ID_PAGOS)
        Me.Panel1.Controls.Add(Me.FECHAPAGO)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ID_PAGOSUPR)
        Me.Panel1.Controls.Add(Me.SUPRIMPRODUC)
        Me.Panel1.Controls.Add(Me.ID_SOCIO)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.BOTAGREPRODUC)
        Me.Panel1.Controls.Add(Me.SOCIO)
        Me.Panel1.Controls.Add(Me.MONTO)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Location = New System.Drawing.Point(667, 188)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(328, 146)
        Me.Panel1.TabIndex = 72
        '
        'ID_PAGOS
        '
        Me.ID_PAGOS.Enabled = False
        Me.ID_PAGOS.Location = New System.Drawing.Point(150, 12)
        Me.ID_PAGOS.Name = "ID_PAGOS"
        Me.ID_PAGOS.Size = New System.Drawing.Size(77, 20)
        Me.ID_PAGOS.TabIndex = 72
        Me.ID_PAGOS.Visible = False
        '
        'FECHAPAGO
        '
        Me.FECHAPAGO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FECHAPAGO.Location = New System.Drawing.Point(119, 90)
        Me.FECHAPAGO.Name = "FECHAPAGO"
        Me.FECHAPAGO.Size = New System.Drawing.Size(195, 20)
        Me.FECHAPAGO.TabIndex = 71
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(14, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "FECHA DEL PAGO"
        '
        'ID_PAGOSUPR
        '
        Me.ID_PAGOSUPR.Enabled = False
        Me.ID_PAGOSUPR.Location = New System.Drawing.Point(13, 12)
        Me.ID_PAGOSUPR.Name = "ID_PAGOSUPR"
        Me.ID_PAGOSUPR.Size = New System.Drawing.Size(77, 20)
        Me.ID_PAGOSUPR.TabIndex = 68
        Me.ID_PAGOSUPR.TabStop = False
        Me.ID_PAGOSUPR.Visible = False
        '
        'SUPRIMPRODUC
        '
        Me.SUPRIMPRODUC.ForeColor = System.Drawing.Color.Black
        Me.SUPRIMPRODUC.Location = New System.Drawing.Point(18, 114)
        Me.SUPRIMPRODUC.Name = "SUPRIMPRODUC"
        Me.SUPRIMPRODUC.Size = New System.Drawing.Size(132, 20)
        Me.SUPRIMPRODUC.TabIndex = 64
        Me.SUPRIMPRODUC.Text = "ELIMINAR PAGO"
        Me.SUPRIMPRODUC.UseVisualStyleBackColor = True
        '
        'ID_SOCIO
        '
        Me.ID_SOCIO.Enabled = False
        Me.ID_SOCIO.Location = New System.Drawing.Point(239, 13)
        Me.ID_SOCIO.Name = "ID_SOCIO"
        Me.ID_SOCIO.Size = New System.Drawing.Size(77, 20)
        Me.ID_SOCIO.TabIndex = 67
        Me.ID_SOCIO.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(113, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "INGRESAR PAGO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(73, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "SOCIO"
        '
        'BOTAGREPRODUC
        '
        Me.BOTAGREPRODUC.ForeColor = System.Drawing.Color.Black
        Me.BOTAGREPRODUC.Location = New System.Drawing.Point(168, 114)
        Me.BOTAGREPRODUC.Name = "BOTAGREPRODUC"
        Me.BOTAGREPRODUC.Size = New System.Drawing.Size(146, 20)
        Me.BOTAGREPRODUC.TabIndex = 63
        Me.BOTAGREPRODUC.Text = "AGREGAR PAGO"
        Me.BOTAGREPRODUC.UseVisualStyleBackColor = True
        '
        'SOCIO
        '
        Me.SOCIO.Enabled = False
        Me.SOCIO.Location = New System.Drawing.Point(119, 36)
        Me.SOCIO.Name = "SOCIO"
        Me.SOCIO.Size = New System.Drawing.Size(195, 20)
        Me.SOCIO.TabIndex = 60
        '
        'MONTO
        '
        Me.MONTO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MONTO.Location = New System.Drawing.Point(119, 64)
        Me.MONTO.Name = "MONTO"
        Me.MONTO.Size = New System.Drawing.Size(195, 20)
        Me.MONTO.TabIndex = 61
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(57, 67)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 13)
        Me.Label28.TabIndex = 65
        Me.Label28.Text = "IMPORTE"
        '
        'DATAPAGOS
        '
        Me.DATAPAGOS.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DATAPAGOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATAPAGOS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DATAPAGOS.DefaultCellStyle = DataGridViewCellStyle6
        Me.DATAPAGOS.Location = New System.Drawing.Point(667, 388)
        Me.DATAPAGOS.Name = "DATAPAGOS"
        Me.DATAPAGOS.ReadOnly = True
        Me.DATAPAGOS.Size = New System.Drawing.Size(328, 287)
        Me.DATAPAGOS.TabIndex = 75
        Me.DATAPAGOS.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Tai Le", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(675, 346)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(328, 39)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "DETALLE DE CUENTA"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Panel2.Controls.Add(Me.M10)
        Me.Panel2.Controls.Add(Me.M6)
        Me.Panel2.Controls.Add(Me.M2)
        Me.Panel2.Controls.Add(Me.M11)
        Me.Panel2.Controls.Add(Me.M3)
        Me.Panel2.Controls.Add(Me.M12)
        Me.Panel2.Controls.Add(Me.M5)
        Me.Panel2.Controls.Add(Me.M7)
        Me.Panel2.Controls.Add(Me.M9)
        Me.Panel2.Controls.Add(Me.M8)
        Me.Panel2.Controls.Add(Me.M4)
        Me.Panel2.Controls.Add(Me.M1)
        Me.Panel2.Location = New System.Drawing.Point(1001, 495)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(332, 180)
        Me.Panel2.TabIndex = 77
        '
        'M10
        '
        Me.M10.BackColor = System.Drawing.Color.White
        Me.M10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M10.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M10.Location = New System.Drawing.Point(87, 123)
        Me.M10.Name = "M10"
        Me.M10.Size = New System.Drawing.Size(76, 48)
        Me.M10.TabIndex = 79
        Me.M10.Text = "OCTUBRE"
        Me.M10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M6
        '
        Me.M6.BackColor = System.Drawing.Color.White
        Me.M6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M6.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M6.Location = New System.Drawing.Point(87, 66)
        Me.M6.Name = "M6"
        Me.M6.Size = New System.Drawing.Size(76, 48)
        Me.M6.TabIndex = 79
        Me.M6.Text = "JUNIO"
        Me.M6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M2
        '
        Me.M2.BackColor = System.Drawing.Color.White
        Me.M2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M2.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M2.Location = New System.Drawing.Point(87, 9)
        Me.M2.Name = "M2"
        Me.M2.Size = New System.Drawing.Size(76, 48)
        Me.M2.TabIndex = 79
        Me.M2.Text = "FEBRERO"
        Me.M2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M11
        '
        Me.M11.BackColor = System.Drawing.Color.White
        Me.M11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M11.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M11.Location = New System.Drawing.Point(169, 123)
        Me.M11.Name = "M11"
        Me.M11.Size = New System.Drawing.Size(76, 48)
        Me.M11.TabIndex = 79
        Me.M11.Text = "NOVIEMBRE"
        Me.M11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M3
        '
        Me.M3.BackColor = System.Drawing.Color.White
        Me.M3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M3.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M3.Location = New System.Drawing.Point(169, 9)
        Me.M3.Name = "M3"
        Me.M3.Size = New System.Drawing.Size(76, 48)
        Me.M3.TabIndex = 79
        Me.M3.Text = "MARZO"
        Me.M3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M12
        '
        Me.M12.BackColor = System.Drawing.Color.White
        Me.M12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M12.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M12.Location = New System.Drawing.Point(251, 123)
        Me.M12.Name = "M12"
        Me.M12.Size = New System.Drawing.Size(76, 48)
        Me.M12.TabIndex = 79
        Me.M12.Text = "DICIEMBRE"
        Me.M12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M5
        '
        Me.M5.BackColor = System.Drawing.Color.White
        Me.M5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M5.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M5.Location = New System.Drawing.Point(5, 66)
        Me.M5.Name = "M5"
        Me.M5.Size = New System.Drawing.Size(76, 48)
        Me.M5.TabIndex = 79
        Me.M5.Text = "MAYO"
        Me.M5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M7
        '
        Me.M7.BackColor = System.Drawing.Color.White
        Me.M7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M7.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M7.Location = New System.Drawing.Point(169, 66)
        Me.M7.Name = "M7"
        Me.M7.Size = New System.Drawing.Size(76, 48)
        Me.M7.TabIndex = 79
        Me.M7.Text = "JULIO"
        Me.M7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M9
        '
        Me.M9.BackColor = System.Drawing.Color.White
        Me.M9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M9.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M9.Location = New System.Drawing.Point(5, 123)
        Me.M9.Name = "M9"
        Me.M9.Size = New System.Drawing.Size(76, 48)
        Me.M9.TabIndex = 79
        Me.M9.Text = "SEPTIEMBRE"
        Me.M9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M8
        '
        Me.M8.BackColor = System.Drawing.Color.White
        Me.M8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M8.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M8.Location = New System.Drawing.Point(251, 66)
        Me.M8.Name = "M8"
        Me.M8.Size = New System.Drawing.Size(76, 48)
        Me.M8.TabIndex = 79
        Me.M8.Text = "AGOSTO"
        Me.M8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M4
        '
        Me.M4.BackColor = System.Drawing.Color.White
        Me.M4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M4.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M4.Location = New System.Drawing.Point(251, 9)
        Me.M4.Name = "M4"
        Me.M4.Size = New System.Drawing.Size(76, 48)
        Me.M4.TabIndex = 79
        Me.M4.Text = "ABRIL"
        Me.M4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M1
        '
        Me.M1.BackColor = System.Drawing.Color.White
        Me.M1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M1.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M1.Location = New System.Drawing.Point(5, 9)
        Me.M1.Name = "M1"
        Me.M1.Size = New System.Drawing.Size(76, 48)
        Me.M1.TabIndex = 79
        Me.M1.Text = "ENERO"
        Me.M1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.DimGray
        Me.Label12.Font = New System.Drawing.Font("Microsoft Tai Le", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label12.Location = New System.Drawing.Point(1009, 453)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 39)
        Me.Label12.TabIndex = 81
        Me.Label12.Text = "<"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DimGray
        Me.Label8.Font = New System.Drawing.Font("Microsoft Tai Le", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label8.Location = New System.Drawing.Point(1260, 453)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 39)
        Me.Label8.TabIndex = 82
        Me.Label8.Text = ">"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.DimGray
        Me.Label11.Font = New System.Drawing.Font("Microsoft Tai Le", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label11.Location = New System.Drawing.Point(1096, 453)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(158, 39)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "2023"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Panel3.Location = New System.Drawing.Point(1016, 35)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(300, 234)
        Me.Panel3.TabIndex = 85
        Me.Panel3.Visible = False
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(0, 0)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(300, 234)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(903, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 24)
        Me.Button2.TabIndex = 86
        Me.Button2.Text = "Crear usuario"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Socios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 687)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DATAPAGOS)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FICHAPERS)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.BAJAS)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.FILTRAR1)
        Me.Controls.Add(Me.DATASOCIOS)
        Me.KeyPreview = True
        Me.Name = "Socios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Socios"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.DATASOCIOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DATAPAGOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label21 As Label
    Friend WithEvents NOMSOC1 As TextBox
    Friend WithEvents IDSOC1 As TextBox
    Friend WithEvents BOTINGRE1 As Button
    Friend WithEvents IDSOCMOD1 As TextBox
    Friend WithEvents BAJAS As Button
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label29 As Label
    Friend WithEvents NOMSUPRIM1 As TextBox
    Friend WithEvents BOTBAJA1 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents FILTRAR1 As TextBox
    Public WithEvents DATASOCIOS As DataGridView
    Friend WithEvents FICHAPERS As Button
    Friend WithEvents BOTMOD1 As Button
    Friend WithEvents Panel1 As Panel
    Public WithEvents ID_PAGOS As TextBox
    Friend WithEvents FECHAPAGO As DateTimePicker
    Friend WithEvents Label1 As Label
    Public WithEvents ID_PAGOSUPR As TextBox
    Friend WithEvents SUPRIMPRODUC As Button
    Public WithEvents ID_SOCIO As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents BOTAGREPRODUC As Button
    Public WithEvents SOCIO As TextBox
    Public WithEvents MONTO As TextBox
    Friend WithEvents Label28 As Label
    Public WithEvents DATAPAGOS As DataGridView
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents M10 As Label
    Friend WithEvents M6 As Label
    Friend WithEvents M2 As Label
    Friend WithEvents M11 As Label
    Friend WithEvents M7 As Label
    Friend WithEvents M3 As Label
    Friend WithEvents M12 As Label
    Friend WithEvents M9 As Label
    Friend WithEvents M5 As Label
    Friend WithEvents M4 As Label
    Friend WithEvents M1 As Label
    Friend WithEvents M8 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Button2 As Button
End Class
End Namespace
