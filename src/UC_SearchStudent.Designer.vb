Partial Class UC_SearchStudent
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC_SearchStudent))
        Me.Ribbon1 = New Janus.Windows.Ribbon.Ribbon
        Me.Cmb_TipoNombre = New System.Windows.Forms.ComboBox
        Me.Txt_Nombres = New System.Windows.Forms.TextBox
        Me.Cmb_Orden = New System.Windows.Forms.ComboBox
        Me.Cmb_Turno = New System.Windows.Forms.ComboBox
        Me.Cmb_Nivel = New System.Windows.Forms.ComboBox
        Me.Cmb_Curso = New System.Windows.Forms.ComboBox
        Me.Txt_SearchCodDB = New System.Windows.Forms.TextBox
        Me.Cmb_TipoCod = New System.Windows.Forms.ComboBox
        Me.Txt_SearchTipoCod = New System.Windows.Forms.TextBox
        Me.Cmb_TipoFecha = New System.Windows.Forms.ComboBox
        Me.DTP_Desde = New System.Windows.Forms.DateTimePicker
        Me.DTP_Hasta = New System.Windows.Forms.DateTimePicker
        Me.Cmb_CondActivos = New System.Windows.Forms.ComboBox
        Me.Cmb_CondGenero = New System.Windows.Forms.ComboBox
        Me.Cmb_CondAntiguedad = New System.Windows.Forms.ComboBox
        Me.Cmb_CondPromovidos = New System.Windows.Forms.ComboBox
        Me.Cmb_CondPromovidosAct = New System.Windows.Forms.ComboBox
        Me.Cmb_TipoPago = New System.Windows.Forms.ComboBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RibbonTab1 = New Janus.Windows.Ribbon.RibbonTab
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup
        Me.CCC_TipoNombre = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_Nombres = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_Orden = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.Btn_Spacer1 = New Janus.Windows.Ribbon.ButtonCommand
        Me.Btn_Nombres = New Janus.Windows.Ribbon.ButtonCommand
        Me.RibbonGroup2 = New Janus.Windows.Ribbon.RibbonGroup
        Me.CCC_Turno = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_Nivel = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_Curso = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.Btn_Turno = New Janus.Windows.Ribbon.ButtonCommand
        Me.Btn_Nivel = New Janus.Windows.Ribbon.ButtonCommand
        Me.Btn_Curso = New Janus.Windows.Ribbon.ButtonCommand
        Me.RibbonGroup3 = New Janus.Windows.Ribbon.RibbonGroup
        Me.CCC_SearchCodDB = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_TipoCod = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_SearchTipoCod = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.Btn_CodBELVENOR = New Janus.Windows.Ribbon.ButtonCommand
        Me.Btn_Spacer2 = New Janus.Windows.Ribbon.ButtonCommand
        Me.Btn_CodTipo = New Janus.Windows.Ribbon.ButtonCommand
        Me.RibbonGroup4 = New Janus.Windows.Ribbon.RibbonGroup
        Me.CCC_TipoFecha = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_Desde = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_Hasta = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.Btn_Spacer3 = New Janus.Windows.Ribbon.ButtonCommand
        Me.Btn_Spacer4 = New Janus.Windows.Ribbon.ButtonCommand
        Me.Btn_Fecha = New Janus.Windows.Ribbon.ButtonCommand
        Me.RibbonGroup5 = New Janus.Windows.Ribbon.RibbonGroup
        Me.CCC_CondActivos = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_CondGenero = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_CondAntiguedad = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_CondPromovidos = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_CondPromovidosAct = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCC_TipoPago = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.Btn_SearchAllConditions = New Janus.Windows.Ribbon.ButtonCommand
        Me.RibbonTab2 = New Janus.Windows.Ribbon.RibbonTab
        Me.Dtp_DiscFechaInicial = New System.Windows.Forms.DateTimePicker
        Me.Dtp_DiscFechaFinal = New System.Windows.Forms.DateTimePicker
        Me.CCCS2_DiscFechaInicial = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCCS2_DiscFechaFinal = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCCS2_FechasPerLec = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.CCCS2_Btn_Disciplina = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.ContainerControlCommand2 = New Janus.Windows.Ribbon.ContainerControlCommand
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.GridEXFieldChooserControl1 = New Janus.Windows.GridEX.GridEXFieldChooserControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.Txt_Encontrados = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txt_Nuevos = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Btn_CopyClick = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Txt_Antiguos = New System.Windows.Forms.TextBox
        Me.Txt_DatosClick = New System.Windows.Forms.TextBox
        Me.Btn_GuardarColumnas = New System.Windows.Forms.Button
        Me.Txt_NameSelect = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Txt_CODDB = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Txt_CursoClick = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Chk_Efectivo = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Btn_CopyCodDB = New System.Windows.Forms.Button
        Me.Btn_CopyCodBanco = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Txt_CodBanco = New System.Windows.Forms.TextBox
        Me.Btn_TraerSelect = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Txt_NumSelect = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Cmb_Selecteds = New System.Windows.Forms.ComboBox
        Me.Btn_ReportXLS = New System.Windows.Forms.Button
        Me.PBox_Activo = New System.Windows.Forms.PictureBox
        Me.PBox_Inactivo = New System.Windows.Forms.PictureBox
        Me.Cmb_SelAntiguedad = New System.Windows.Forms.ComboBox
        Me.Txt_SelAntiguedad = New System.Windows.Forms.TextBox
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ribbon1.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox_Activo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox_Inactivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon1
        '
        Me.Ribbon1.Controls.Add(Me.Cmb_TipoNombre)
        Me.Ribbon1.Controls.Add(Me.Txt_Nombres)
        Me.Ribbon1.Controls.Add(Me.Cmb_Orden)
        Me.Ribbon1.Controls.Add(Me.Cmb_Turno)
        Me.Ribbon1.Controls.Add(Me.Cmb_Nivel)
        Me.Ribbon1.Controls.Add(Me.Cmb_Curso)
        Me.Ribbon1.Controls.Add(Me.Txt_SearchCodDB)
        Me.Ribbon1.Controls.Add(Me.Cmb_TipoCod)
        Me.Ribbon1.Controls.Add(Me.Txt_SearchTipoCod)
        Me.Ribbon1.Controls.Add(Me.Cmb_TipoFecha)
        Me.Ribbon1.Controls.Add(Me.DTP_Desde)
        Me.Ribbon1.Controls.Add(Me.DTP_Hasta)
        Me.Ribbon1.Controls.Add(Me.Cmb_CondActivos)
        Me.Ribbon1.Controls.Add(Me.Cmb_CondGenero)
        Me.Ribbon1.Controls.Add(Me.Cmb_CondAntiguedad)
        Me.Ribbon1.Controls.Add(Me.Cmb_CondPromovidos)
        Me.Ribbon1.Controls.Add(Me.Cmb_CondPromovidosAct)
        Me.Ribbon1.Controls.Add(Me.Cmb_TipoPago)
        Me.Ribbon1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon1.ImageList = Me.ImageList1
        Me.Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon1.Name = "Ribbon1"
        Me.Ribbon1.Office2007ColorScheme = CType(3, Janus.Windows.Ribbon.Office2007ColorScheme)
        Me.Ribbon1.ShowCaptionBar = False
        Me.Ribbon1.ShowControlBoxButton = False
        Me.Ribbon1.ShowCustomizeButton = False
        Me.Ribbon1.ShowQuickCustomizeMenu = False
        Me.Ribbon1.Size = New System.Drawing.Size(1000, 116)
        '
        '
        '
        Me.Ribbon1.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon1.SuperTipComponent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon1.SuperTipComponent.ImageList = Me.ImageList1
        Me.Ribbon1.TabIndex = 0
        Me.Ribbon1.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RibbonTab1, Me.RibbonTab2})
        '
        'Cmb_TipoNombre
        '
        Me.Cmb_TipoNombre.FormattingEnabled = True
        Me.Cmb_TipoNombre.Location = New System.Drawing.Point(64, 30)
        Me.Cmb_TipoNombre.Name = "Cmb_TipoNombre"
        Me.Cmb_TipoNombre.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_TipoNombre.TabIndex = 15
        '
        'Txt_Nombres
        '
        Me.Txt_Nombres.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Nombres.Location = New System.Drawing.Point(64, 52)
        Me.Txt_Nombres.Name = "Txt_Nombres"
        Me.Txt_Nombres.Size = New System.Drawing.Size(100, 20)
        Me.Txt_Nombres.TabIndex = 1
        '
        'Cmb_Orden
        '
        Me.Cmb_Orden.FormattingEnabled = True
        Me.Cmb_Orden.Location = New System.Drawing.Point(64, 74)
        Me.Cmb_Orden.Name = "Cmb_Orden"
        Me.Cmb_Orden.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_Orden.TabIndex = 45
        '
        'Cmb_Turno
        '
        Me.Cmb_Turno.FormattingEnabled = True
        Me.Cmb_Turno.Location = New System.Drawing.Point(242, 30)
        Me.Cmb_Turno.Name = "Cmb_Turno"
        Me.Cmb_Turno.Size = New System.Drawing.Size(95, 22)
        Me.Cmb_Turno.TabIndex = 14
        '
        'Cmb_Nivel
        '
        Me.Cmb_Nivel.FormattingEnabled = True
        Me.Cmb_Nivel.Location = New System.Drawing.Point(242, 52)
        Me.Cmb_Nivel.Name = "Cmb_Nivel"
        Me.Cmb_Nivel.Size = New System.Drawing.Size(95, 22)
        Me.Cmb_Nivel.TabIndex = 14
        '
        'Cmb_Curso
        '
        Me.Cmb_Curso.FormattingEnabled = True
        Me.Cmb_Curso.Location = New System.Drawing.Point(242, 74)
        Me.Cmb_Curso.Name = "Cmb_Curso"
        Me.Cmb_Curso.Size = New System.Drawing.Size(95, 22)
        Me.Cmb_Curso.TabIndex = 14
        '
        'Txt_SearchCodDB
        '
        Me.Txt_SearchCodDB.Location = New System.Drawing.Point(420, 30)
        Me.Txt_SearchCodDB.Name = "Txt_SearchCodDB"
        Me.Txt_SearchCodDB.Size = New System.Drawing.Size(100, 20)
        Me.Txt_SearchCodDB.TabIndex = 44
        '
        'Cmb_TipoCod
        '
        Me.Cmb_TipoCod.FormattingEnabled = True
        Me.Cmb_TipoCod.Location = New System.Drawing.Point(420, 52)
        Me.Cmb_TipoCod.Name = "Cmb_TipoCod"
        Me.Cmb_TipoCod.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_TipoCod.TabIndex = 44
        '
        'Txt_SearchTipoCod
        '
        Me.Txt_SearchTipoCod.Location = New System.Drawing.Point(420, 74)
        Me.Txt_SearchTipoCod.Name = "Txt_SearchTipoCod"
        Me.Txt_SearchTipoCod.Size = New System.Drawing.Size(100, 20)
        Me.Txt_SearchTipoCod.TabIndex = 44
        '
        'Cmb_TipoFecha
        '
        Me.Cmb_TipoFecha.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_TipoFecha.FormattingEnabled = True
        Me.Cmb_TipoFecha.Location = New System.Drawing.Point(599, 29)
        Me.Cmb_TipoFecha.Name = "Cmb_TipoFecha"
        Me.Cmb_TipoFecha.Size = New System.Drawing.Size(95, 22)
        Me.Cmb_TipoFecha.TabIndex = 44
        '
        'DTP_Desde
        '
        Me.DTP_Desde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_Desde.Location = New System.Drawing.Point(599, 52)
        Me.DTP_Desde.Name = "DTP_Desde"
        Me.DTP_Desde.Size = New System.Drawing.Size(95, 20)
        Me.DTP_Desde.TabIndex = 44
        '
        'DTP_Hasta
        '
        Me.DTP_Hasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_Hasta.Location = New System.Drawing.Point(599, 74)
        Me.DTP_Hasta.Name = "DTP_Hasta"
        Me.DTP_Hasta.Size = New System.Drawing.Size(95, 20)
        Me.DTP_Hasta.TabIndex = 45
        '
        'Cmb_CondActivos
        '
        Me.Cmb_CondActivos.FormattingEnabled = True
        Me.Cmb_CondActivos.Location = New System.Drawing.Point(726, 30)
        Me.Cmb_CondActivos.Name = "Cmb_CondActivos"
        Me.Cmb_CondActivos.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_CondActivos.TabIndex = 44
        '
        'Cmb_CondGenero
        '
        Me.Cmb_CondGenero.FormattingEnabled = True
        Me.Cmb_CondGenero.Location = New System.Drawing.Point(726, 52)
        Me.Cmb_CondGenero.Name = "Cmb_CondGenero"
        Me.Cmb_CondGenero.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_CondGenero.TabIndex = 44
        '
        'Cmb_CondAntiguedad
        '
        Me.Cmb_CondAntiguedad.FormattingEnabled = True
        Me.Cmb_CondAntiguedad.Location = New System.Drawing.Point(726, 74)
        Me.Cmb_CondAntiguedad.Name = "Cmb_CondAntiguedad"
        Me.Cmb_CondAntiguedad.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_CondAntiguedad.TabIndex = 44
        '
        'Cmb_CondPromovidos
        '
        Me.Cmb_CondPromovidos.FormattingEnabled = True
        Me.Cmb_CondPromovidos.Location = New System.Drawing.Point(872, 30)
        Me.Cmb_CondPromovidos.Name = "Cmb_CondPromovidos"
        Me.Cmb_CondPromovidos.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_CondPromovidos.TabIndex = 44
        '
        'Cmb_CondPromovidosAct
        '
        Me.Cmb_CondPromovidosAct.FormattingEnabled = True
        Me.Cmb_CondPromovidosAct.Location = New System.Drawing.Point(872, 52)
        Me.Cmb_CondPromovidosAct.Name = "Cmb_CondPromovidosAct"
        Me.Cmb_CondPromovidosAct.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_CondPromovidosAct.TabIndex = 44
        '
        'Cmb_TipoPago
        '
        Me.Cmb_TipoPago.FormattingEnabled = True
        Me.Cmb_TipoPago.Location = New System.Drawing.Point(872, 74)
        Me.Cmb_TipoPago.Name = "Cmb_TipoPago"
        Me.Cmb_TipoPago.Size = New System.Drawing.Size(100, 22)
        Me.Cmb_TipoPago.TabIndex = 44
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "busqueda.png")
        Me.ImageList1.Images.SetKeyName(1, "copiar_icono.png")
        Me.ImageList1.Images.SetKeyName(2, "actualizar.png")
        Me.ImageList1.Images.SetKeyName(3, "update16x16.png")
        Me.ImageList1.Images.SetKeyName(4, "update16x16_01.png")
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup1, Me.RibbonGroup2, Me.RibbonGroup3, Me.RibbonGroup4, Me.RibbonGroup5})
        Me.RibbonTab1.Key = "RibbonTab1"
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Text = "BUSQUEDA PRINCIPAL"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CCC_TipoNombre, Me.CCC_Nombres, Me.CCC_Orden, Me.Btn_Spacer1, Me.Btn_Nombres})
        Me.RibbonGroup1.ImageKey = ""
        Me.RibbonGroup1.Key = "RibbonGroup1"
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.Text = "POR NOMBRE"
        '
        'CCC_TipoNombre
        '
        Me.CCC_TipoNombre.Control = Me.Cmb_TipoNombre
        Me.CCC_TipoNombre.Key = "ContainerControlCommand1"
        Me.CCC_TipoNombre.Name = "CCC_TipoNombre"
        Me.CCC_TipoNombre.Text = "Tipo"
        '
        'CCC_Nombres
        '
        Me.CCC_Nombres.Control = Me.Txt_Nombres
        Me.CCC_Nombres.Key = "ContainerControlCommand2"
        Me.CCC_Nombres.Name = "CCC_Nombres"
        Me.CCC_Nombres.Text = "Nombre"
        '
        'CCC_Orden
        '
        Me.CCC_Orden.Control = Me.Cmb_Orden
        Me.CCC_Orden.Key = "ContainerControlCommand1"
        Me.CCC_Orden.Name = "CCC_Orden"
        Me.CCC_Orden.Text = "Orden"
        '
        'Btn_Spacer1
        '
        Me.Btn_Spacer1.Enabled = False
        Me.Btn_Spacer1.Key = "ButtonCommand1"
        Me.Btn_Spacer1.Name = "Btn_Spacer1"
        Me.Btn_Spacer1.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Spacer1.Text = ""
        '
        'Btn_Nombres
        '
        Me.Btn_Nombres.ImageIndex = 0
        Me.Btn_Nombres.Key = "ButtonCommand2"
        Me.Btn_Nombres.Name = "Btn_Nombres"
        Me.Btn_Nombres.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Nombres.Text = ""
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CCC_Turno, Me.CCC_Nivel, Me.CCC_Curso, Me.Btn_Turno, Me.Btn_Nivel, Me.Btn_Curso})
        Me.RibbonGroup2.ImageKey = ""
        Me.RibbonGroup2.Key = "RibbonGroup2"
        Me.RibbonGroup2.Name = "RibbonGroup2"
        Me.RibbonGroup2.Text = "POR CURSO"
        '
        'CCC_Turno
        '
        Me.CCC_Turno.Control = Me.Cmb_Turno
        Me.CCC_Turno.ControlWidth = 95
        Me.CCC_Turno.Key = "ContainerControlCommand3"
        Me.CCC_Turno.Name = "CCC_Turno"
        Me.CCC_Turno.Text = "Turno"
        '
        'CCC_Nivel
        '
        Me.CCC_Nivel.Control = Me.Cmb_Nivel
        Me.CCC_Nivel.ControlWidth = 95
        Me.CCC_Nivel.Key = "ContainerControlCommand4"
        Me.CCC_Nivel.Name = "CCC_Nivel"
        Me.CCC_Nivel.Text = "Nivel"
        '
        'CCC_Curso
        '
        Me.CCC_Curso.Control = Me.Cmb_Curso
        Me.CCC_Curso.ControlWidth = 95
        Me.CCC_Curso.Key = "ContainerControlCommand3"
        Me.CCC_Curso.Name = "CCC_Curso"
        Me.CCC_Curso.Text = "Curso"
        '
        'Btn_Turno
        '
        Me.Btn_Turno.ImageIndex = 4
        Me.Btn_Turno.Key = "ButtonCommand1"
        Me.Btn_Turno.Name = "Btn_Turno"
        Me.Btn_Turno.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Turno.Text = ""
        '
        'Btn_Nivel
        '
        Me.Btn_Nivel.ImageIndex = 4
        Me.Btn_Nivel.Key = "ButtonCommand2"
        Me.Btn_Nivel.Name = "Btn_Nivel"
        Me.Btn_Nivel.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Nivel.Text = ""
        '
        'Btn_Curso
        '
        Me.Btn_Curso.ImageIndex = 0
        Me.Btn_Curso.Key = "ButtonCommand1"
        Me.Btn_Curso.Name = "Btn_Curso"
        Me.Btn_Curso.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Curso.Text = ""
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CCC_SearchCodDB, Me.CCC_TipoCod, Me.CCC_SearchTipoCod, Me.Btn_CodBELVENOR, Me.Btn_Spacer2, Me.Btn_CodTipo})
        Me.RibbonGroup3.ImageKey = ""
        Me.RibbonGroup3.Key = "RibbonGroup3"
        Me.RibbonGroup3.Name = "RibbonGroup3"
        Me.RibbonGroup3.Text = "POR CODIGOS"
        '
        'CCC_SearchCodDB
        '
        Me.CCC_SearchCodDB.Control = Me.Txt_SearchCodDB
        Me.CCC_SearchCodDB.Key = "ContainerControlCommand1"
        Me.CCC_SearchCodDB.Name = "CCC_SearchCodDB"
        Me.CCC_SearchCodDB.Text = "Cod DB"
        '
        'CCC_TipoCod
        '
        Me.CCC_TipoCod.Control = Me.Cmb_TipoCod
        Me.CCC_TipoCod.Key = "ContainerControlCommand1"
        Me.CCC_TipoCod.Name = "CCC_TipoCod"
        Me.CCC_TipoCod.Text = "Tipo"
        '
        'CCC_SearchTipoCod
        '
        Me.CCC_SearchTipoCod.Control = Me.Txt_SearchTipoCod
        Me.CCC_SearchTipoCod.Key = "ContainerControlCommand2"
        Me.CCC_SearchTipoCod.Name = "CCC_SearchTipoCod"
        Me.CCC_SearchTipoCod.Text = "Cod"
        '
        'Btn_CodBELVENOR
        '
        Me.Btn_CodBELVENOR.ImageIndex = 0
        Me.Btn_CodBELVENOR.Key = "ButtonCommand1"
        Me.Btn_CodBELVENOR.Name = "Btn_CodBELVENOR"
        Me.Btn_CodBELVENOR.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_CodBELVENOR.Text = ""
        '
        'Btn_Spacer2
        '
        Me.Btn_Spacer2.Enabled = False
        Me.Btn_Spacer2.Key = "ButtonCommand1"
        Me.Btn_Spacer2.Name = "Btn_Spacer2"
        Me.Btn_Spacer2.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Spacer2.Text = ""
        '
        'Btn_CodTipo
        '
        Me.Btn_CodTipo.ImageIndex = 0
        Me.Btn_CodTipo.Key = "ButtonCommand1"
        Me.Btn_CodTipo.Name = "Btn_CodTipo"
        Me.Btn_CodTipo.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_CodTipo.Text = ""
        '
        'RibbonGroup4
        '
        Me.RibbonGroup4.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CCC_TipoFecha, Me.CCC_Desde, Me.CCC_Hasta, Me.Btn_Spacer3, Me.Btn_Spacer4, Me.Btn_Fecha})
        Me.RibbonGroup4.ImageKey = ""
        Me.RibbonGroup4.Key = "RibbonGroup4"
        Me.RibbonGroup4.Name = "RibbonGroup4"
        Me.RibbonGroup4.Text = "POR FECHA"
        '
        'CCC_TipoFecha
        '
        Me.CCC_TipoFecha.Control = Me.Cmb_TipoFecha
        Me.CCC_TipoFecha.ControlWidth = 95
        Me.CCC_TipoFecha.Key = "ContainerControlCommand1"
        Me.CCC_TipoFecha.Name = "CCC_TipoFecha"
        Me.CCC_TipoFecha.Text = "Tipo"
        '
        'CCC_Desde
        '
        Me.CCC_Desde.Control = Me.DTP_Desde
        Me.CCC_Desde.ControlWidth = 95
        Me.CCC_Desde.Key = "ContainerControlCommand2"
        Me.CCC_Desde.Name = "CCC_Desde"
        Me.CCC_Desde.Text = "Desde"
        '
        'CCC_Hasta
        '
        Me.CCC_Hasta.Control = Me.DTP_Hasta
        Me.CCC_Hasta.ControlWidth = 95
        Me.CCC_Hasta.Key = "ContainerControlCommand3"
        Me.CCC_Hasta.Name = "CCC_Hasta"
        Me.CCC_Hasta.Text = "Hasta"
        '
        'Btn_Spacer3
        '
        Me.Btn_Spacer3.Key = "ButtonCommand1"
        Me.Btn_Spacer3.Name = "Btn_Spacer3"
        Me.Btn_Spacer3.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Spacer3.Text = ""
        '
        'Btn_Spacer4
        '
        Me.Btn_Spacer4.Key = "ButtonCommand2"
        Me.Btn_Spacer4.Name = "Btn_Spacer4"
        Me.Btn_Spacer4.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Spacer4.Text = ""
        '
        'Btn_Fecha
        '
        Me.Btn_Fecha.ImageIndex = 0
        Me.Btn_Fecha.Key = "ButtonCommand3"
        Me.Btn_Fecha.Name = "Btn_Fecha"
        Me.Btn_Fecha.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_Fecha.Text = ""
        '
        'RibbonGroup5
        '
        Me.RibbonGroup5.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CCC_CondActivos, Me.CCC_CondGenero, Me.CCC_CondAntiguedad, Me.CCC_CondPromovidos, Me.CCC_CondPromovidosAct, Me.CCC_TipoPago, Me.Btn_SearchAllConditions})
        Me.RibbonGroup5.ImageKey = ""
        Me.RibbonGroup5.Key = "RibbonGroup5"
        Me.RibbonGroup5.Name = "RibbonGroup5"
        Me.RibbonGroup5.Text = "CONDICIONES"
        '
        'CCC_CondActivos
        '
        Me.CCC_CondActivos.Control = Me.Cmb_CondActivos
        Me.CCC_CondActivos.Key = "ContainerControlCommand1"
        Me.CCC_CondActivos.Name = "CCC_CondActivos"
        Me.CCC_CondActivos.Text = ""
        '
        'CCC_CondGenero
        '
        Me.CCC_CondGenero.Control = Me.Cmb_CondGenero
        Me.CCC_CondGenero.Key = "ContainerControlCommand2"
        Me.CCC_CondGenero.Name = "CCC_CondGenero"
        Me.CCC_CondGenero.Text = ""
        '
        'CCC_CondAntiguedad
        '
        Me.CCC_CondAntiguedad.Control = Me.Cmb_CondAntiguedad
        Me.CCC_CondAntiguedad.Key = "ContainerControlCommand3"
        Me.CCC_CondAntiguedad.Name = "CCC_CondAntiguedad"
        Me.CCC_CondAntiguedad.Text = ""
        '
        'CCC_CondPromovidos
        '
        Me.CCC_CondPromovidos.Control = Me.Cmb_CondPromovidos
        Me.CCC_CondPromovidos.Key = "ContainerControlCommand4"
        Me.CCC_CondPromovidos.Name = "CCC_CondPromovidos"
        Me.CCC_CondPromovidos.Text = "Ant"
        '
        'CCC_CondPromovidosAct
        '
        Me.CCC_CondPromovidosAct.Control = Me.Cmb_CondPromovidosAct
        Me.CCC_CondPromovidosAct.Key = "ContainerControlCommand1"
        Me.CCC_CondPromovidosAct.Name = "CCC_CondPromovidosAct"
        Me.CCC_CondPromovidosAct.Text = "Act"
        '
        'CCC_TipoPago
        '
        Me.CCC_TipoPago.Control = Me.Cmb_TipoPago
        Me.CCC_TipoPago.Key = "ContainerControlCommand1"
        Me.CCC_TipoPago.Name = "CCC_TipoPago"
        Me.CCC_TipoPago.Text = "TPago"
        '
        'Btn_SearchAllConditions
        '
        Me.Btn_SearchAllConditions.ImageIndex = 0
        Me.Btn_SearchAllConditions.Key = "ButtonCommand1"
        Me.Btn_SearchAllConditions.Name = "Btn_SearchAllConditions"
        Me.Btn_SearchAllConditions.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        Me.Btn_SearchAllConditions.Text = ""
        '
        'RibbonTab2
        '
        Me.RibbonTab2.Key = "RibbonTab2"
        Me.RibbonTab2.Name = "RibbonTab2"
        Me.RibbonTab2.Text = "BUSQUEDA DISCIPLINA - ASISTENCIA"
        '
        'Dtp_DiscFechaInicial
        '
        Me.Dtp_DiscFechaInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtp_DiscFechaInicial.Location = New System.Drawing.Point(51, 30)
        Me.Dtp_DiscFechaInicial.Name = "Dtp_DiscFechaInicial"
        Me.Dtp_DiscFechaInicial.Size = New System.Drawing.Size(100, 20)
        Me.Dtp_DiscFechaInicial.TabIndex = 49
        '
        'Dtp_DiscFechaFinal
        '
        Me.Dtp_DiscFechaFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtp_DiscFechaFinal.Location = New System.Drawing.Point(51, 53)
        Me.Dtp_DiscFechaFinal.Name = "Dtp_DiscFechaFinal"
        Me.Dtp_DiscFechaFinal.Size = New System.Drawing.Size(100, 20)
        Me.Dtp_DiscFechaFinal.TabIndex = 50
        '
        'CCCS2_DiscFechaInicial
        '
        Me.CCCS2_DiscFechaInicial.Control = Me.Dtp_DiscFechaInicial
        Me.CCCS2_DiscFechaInicial.Key = "ContainerControlCommand1"
        Me.CCCS2_DiscFechaInicial.Name = "CCCS2_DiscFechaInicial"
        Me.CCCS2_DiscFechaInicial.Text = "Inicial"
        '
        'CCCS2_DiscFechaFinal
        '
        Me.CCCS2_DiscFechaFinal.Control = Me.Dtp_DiscFechaFinal
        Me.CCCS2_DiscFechaFinal.Key = "ContainerControlCommand2"
        Me.CCCS2_DiscFechaFinal.Name = "CCCS2_DiscFechaFinal"
        Me.CCCS2_DiscFechaFinal.Text = "Final"
        '
        'CCCS2_FechasPerLec
        '
        Me.CCCS2_FechasPerLec.Key = "ContainerControlCommand1"
        Me.CCCS2_FechasPerLec.Name = "CCCS2_FechasPerLec"
        Me.CCCS2_FechasPerLec.Text = ""
        '
        'CCCS2_Btn_Disciplina
        '
        Me.CCCS2_Btn_Disciplina.Key = "ContainerControlCommand1"
        Me.CCCS2_Btn_Disciplina.Name = "CCCS2_Btn_Disciplina"
        Me.CCCS2_Btn_Disciplina.Text = ""
        '
        'ContainerControlCommand2
        '
        Me.ContainerControlCommand2.Key = "ContainerControlCommand2"
        Me.ContainerControlCommand2.Name = "ContainerControlCommand2"
        Me.ContainerControlCommand2.Text = ""
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Gainsboro
        Me.GridEX1.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Arra" & _
            "stre una columna para agrupar los datos</GroupByBoxInfo></LocalizableData>"
        Me.GridEX1.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.GridEX1.HeaderFormatStyle.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.GridEX1.Location = New System.Drawing.Point(1, 117)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Office2007ColorScheme = CType(3, Janus.Windows.GridEX.Office2007ColorScheme)
        Me.GridEX1.Size = New System.Drawing.Size(384, 374)
        Me.GridEX1.TabIndex = 1
        Me.GridEX1.VisualStyle = CType(4, Janus.Windows.GridEX.VisualStyle)
        '
        'GridEXFieldChooserControl1
        '
        Me.GridEXFieldChooserControl1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEXFieldChooserControl1.GridEX = Me.GridEX1
        Me.GridEXFieldChooserControl1.HeaderOrder = CType(0, Janus.Windows.GridEX.HeaderOrder)
        Me.GridEXFieldChooserControl1.Location = New System.Drawing.Point(387, 117)
        Me.GridEXFieldChooserControl1.Name = "GridEXFieldChooserControl1"
        Me.GridEXFieldChooserControl1.Office2007ColorScheme = CType(3, Janus.Windows.GridEX.Office2007ColorScheme)
        Me.GridEXFieldChooserControl1.Size = New System.Drawing.Size(79, 445)
        Me.GridEXFieldChooserControl1.TabIndex = 2
        Me.GridEXFieldChooserControl1.Text = "GridEXFieldChooserControl1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(4, 516)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ENCONTRADOS"
        '
        'Txt_Encontrados
        '
        Me.Txt_Encontrados.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Encontrados.Location = New System.Drawing.Point(28, 533)
        Me.Txt_Encontrados.Name = "Txt_Encontrados"
        Me.Txt_Encontrados.ReadOnly = True
        Me.Txt_Encontrados.Size = New System.Drawing.Size(38, 20)
        Me.Txt_Encontrados.TabIndex = 4
        Me.Txt_Encontrados.Text = "0"
        Me.Txt_Encontrados.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(94, 516)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ANTIGUOS"
        '
        'Txt_Nuevos
        '
        Me.Txt_Nuevos.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Nuevos.Location = New System.Drawing.Point(164, 533)
        Me.Txt_Nuevos.Name = "Txt_Nuevos"
        Me.Txt_Nuevos.ReadOnly = True
        Me.Txt_Nuevos.Size = New System.Drawing.Size(38, 20)
        Me.Txt_Nuevos.TabIndex = 8
        Me.Txt_Nuevos.Text = "0"
        Me.Txt_Nuevos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(158, 516)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 14)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "NUEVOS"
        '
        'Btn_CopyClick
        '
        Me.Btn_CopyClick.BackColor = System.Drawing.Color.DarkGray
        Me.Btn_CopyClick.ImageIndex = 1
        Me.Btn_CopyClick.ImageList = Me.ImageList1
        Me.Btn_CopyClick.Location = New System.Drawing.Point(359, 490)
        Me.Btn_CopyClick.Name = "Btn_CopyClick"
        Me.Btn_CopyClick.Size = New System.Drawing.Size(27, 27)
        Me.Btn_CopyClick.TabIndex = 10
        Me.Btn_CopyClick.Tag = ""
        Me.Btn_CopyClick.UseVisualStyleBackColor = False
        '
        'Txt_Antiguos
        '
        Me.Txt_Antiguos.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Antiguos.Location = New System.Drawing.Point(106, 533)
        Me.Txt_Antiguos.Name = "Txt_Antiguos"
        Me.Txt_Antiguos.ReadOnly = True
        Me.Txt_Antiguos.Size = New System.Drawing.Size(38, 20)
        Me.Txt_Antiguos.TabIndex = 12
        Me.Txt_Antiguos.Text = "0"
        Me.Txt_Antiguos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txt_DatosClick
        '
        Me.Txt_DatosClick.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_DatosClick.Location = New System.Drawing.Point(3, 494)
        Me.Txt_DatosClick.Name = "Txt_DatosClick"
        Me.Txt_DatosClick.ReadOnly = True
        Me.Txt_DatosClick.Size = New System.Drawing.Size(358, 20)
        Me.Txt_DatosClick.TabIndex = 13
        Me.Txt_DatosClick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_GuardarColumnas
        '
        Me.Btn_GuardarColumnas.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_GuardarColumnas.Location = New System.Drawing.Point(387, 559)
        Me.Btn_GuardarColumnas.Name = "Btn_GuardarColumnas"
        Me.Btn_GuardarColumnas.Size = New System.Drawing.Size(78, 23)
        Me.Btn_GuardarColumnas.TabIndex = 14
        Me.Btn_GuardarColumnas.Text = "GUARDAR"
        Me.Btn_GuardarColumnas.UseVisualStyleBackColor = True
        '
        'Txt_NameSelect
        '
        Me.Txt_NameSelect.BackColor = System.Drawing.Color.White
        Me.Txt_NameSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_NameSelect.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_NameSelect.Location = New System.Drawing.Point(516, 118)
        Me.Txt_NameSelect.Name = "Txt_NameSelect"
        Me.Txt_NameSelect.ReadOnly = True
        Me.Txt_NameSelect.Size = New System.Drawing.Size(285, 20)
        Me.Txt_NameSelect.TabIndex = 15
        Me.Txt_NameSelect.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DarkGray
        Me.Button1.ImageIndex = 1
        Me.Button1.ImageList = Me.ImageList1
        Me.Button1.Location = New System.Drawing.Point(801, 118)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 16
        Me.Button1.Tag = ""
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(467, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 15)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "NOMBRE"
        '
        'Txt_CODDB
        '
        Me.Txt_CODDB.BackColor = System.Drawing.Color.White
        Me.Txt_CODDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_CODDB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_CODDB.Location = New System.Drawing.Point(516, 140)
        Me.Txt_CODDB.Name = "Txt_CODDB"
        Me.Txt_CODDB.ReadOnly = True
        Me.Txt_CODDB.Size = New System.Drawing.Size(84, 21)
        Me.Txt_CODDB.TabIndex = 18
        Me.Txt_CODDB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(468, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "COD DB"
        '
        'Txt_CursoClick
        '
        Me.Txt_CursoClick.BackColor = System.Drawing.Color.White
        Me.Txt_CursoClick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_CursoClick.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_CursoClick.Location = New System.Drawing.Point(860, 118)
        Me.Txt_CursoClick.Name = "Txt_CursoClick"
        Me.Txt_CursoClick.ReadOnly = True
        Me.Txt_CursoClick.Size = New System.Drawing.Size(30, 20)
        Me.Txt_CursoClick.TabIndex = 20
        Me.Txt_CursoClick.Text = "2SA"
        Me.Txt_CursoClick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(821, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 15)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "CURSO"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DarkGray
        Me.Button2.ImageIndex = 1
        Me.Button2.ImageList = Me.ImageList1
        Me.Button2.Location = New System.Drawing.Point(889, 118)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 20)
        Me.Button2.TabIndex = 22
        Me.Button2.Tag = ""
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Chk_Efectivo
        '
        Me.Chk_Efectivo.AutoSize = True
        Me.Chk_Efectivo.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Efectivo.Location = New System.Drawing.Point(971, 124)
        Me.Chk_Efectivo.Name = "Chk_Efectivo"
        Me.Chk_Efectivo.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Efectivo.TabIndex = 23
        Me.Chk_Efectivo.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(908, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 15)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "EFECTIVO"
        '
        'Btn_CopyCodDB
        '
        Me.Btn_CopyCodDB.BackColor = System.Drawing.Color.DarkGray
        Me.Btn_CopyCodDB.ImageIndex = 1
        Me.Btn_CopyCodDB.ImageList = Me.ImageList1
        Me.Btn_CopyCodDB.Location = New System.Drawing.Point(599, 140)
        Me.Btn_CopyCodDB.Name = "Btn_CopyCodDB"
        Me.Btn_CopyCodDB.Size = New System.Drawing.Size(20, 20)
        Me.Btn_CopyCodDB.TabIndex = 25
        Me.Btn_CopyCodDB.Tag = ""
        Me.Btn_CopyCodDB.UseVisualStyleBackColor = False
        '
        'Btn_CopyCodBanco
        '
        Me.Btn_CopyCodBanco.BackColor = System.Drawing.Color.DarkGray
        Me.Btn_CopyCodBanco.ImageIndex = 1
        Me.Btn_CopyCodBanco.ImageList = Me.ImageList1
        Me.Btn_CopyCodBanco.Location = New System.Drawing.Point(767, 140)
        Me.Btn_CopyCodBanco.Name = "Btn_CopyCodBanco"
        Me.Btn_CopyCodBanco.Size = New System.Drawing.Size(20, 20)
        Me.Btn_CopyCodBanco.TabIndex = 28
        Me.Btn_CopyCodBanco.Tag = ""
        Me.Btn_CopyCodBanco.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(618, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 15)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "COD BANCO"
        '
        'Txt_CodBanco
        '
        Me.Txt_CodBanco.BackColor = System.Drawing.Color.White
        Me.Txt_CodBanco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_CodBanco.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_CodBanco.Location = New System.Drawing.Point(683, 140)
        Me.Txt_CodBanco.Name = "Txt_CodBanco"
        Me.Txt_CodBanco.ReadOnly = True
        Me.Txt_CodBanco.Size = New System.Drawing.Size(84, 21)
        Me.Txt_CodBanco.TabIndex = 26
        Me.Txt_CodBanco.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_TraerSelect
        '
        Me.Btn_TraerSelect.BackColor = System.Drawing.Color.Gainsboro
        Me.Btn_TraerSelect.Image = CType(resources.GetObject("Btn_TraerSelect.Image"), System.Drawing.Image)
        Me.Btn_TraerSelect.Location = New System.Drawing.Point(350, 553)
        Me.Btn_TraerSelect.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn_TraerSelect.Name = "Btn_TraerSelect"
        Me.Btn_TraerSelect.Size = New System.Drawing.Size(27, 27)
        Me.Btn_TraerSelect.TabIndex = 43
        Me.Btn_TraerSelect.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(3, 559)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 15)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "SELECCIONADOS"
        '
        'Txt_NumSelect
        '
        Me.Txt_NumSelect.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_NumSelect.Location = New System.Drawing.Point(236, 533)
        Me.Txt_NumSelect.Name = "Txt_NumSelect"
        Me.Txt_NumSelect.ReadOnly = True
        Me.Txt_NumSelect.Size = New System.Drawing.Size(38, 20)
        Me.Txt_NumSelect.TabIndex = 41
        Me.Txt_NumSelect.Text = "0"
        Me.Txt_NumSelect.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(221, 516)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 14)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "SELECCION"
        '
        'Cmb_Selecteds
        '
        Me.Cmb_Selecteds.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_Selecteds.FormattingEnabled = True
        Me.Cmb_Selecteds.Location = New System.Drawing.Point(94, 556)
        Me.Cmb_Selecteds.Name = "Cmb_Selecteds"
        Me.Cmb_Selecteds.Size = New System.Drawing.Size(255, 22)
        Me.Cmb_Selecteds.TabIndex = 39
        '
        'Btn_ReportXLS
        '
        Me.Btn_ReportXLS.BackColor = System.Drawing.Color.OliveDrab
        Me.Btn_ReportXLS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ReportXLS.ForeColor = System.Drawing.Color.White
        Me.Btn_ReportXLS.Image = CType(resources.GetObject("Btn_ReportXLS.Image"), System.Drawing.Image)
        Me.Btn_ReportXLS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ReportXLS.Location = New System.Drawing.Point(294, 516)
        Me.Btn_ReportXLS.Name = "Btn_ReportXLS"
        Me.Btn_ReportXLS.Size = New System.Drawing.Size(92, 38)
        Me.Btn_ReportXLS.TabIndex = 44
        Me.Btn_ReportXLS.Text = "Reporte XLS"
        Me.Btn_ReportXLS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_ReportXLS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_ReportXLS.UseVisualStyleBackColor = False
        '
        'PBox_Activo
        '
        Me.PBox_Activo.BackColor = System.Drawing.Color.Transparent
        Me.PBox_Activo.Image = CType(resources.GetObject("PBox_Activo.Image"), System.Drawing.Image)
        Me.PBox_Activo.Location = New System.Drawing.Point(959, 115)
        Me.PBox_Activo.Name = "PBox_Activo"
        Me.PBox_Activo.Size = New System.Drawing.Size(25, 25)
        Me.PBox_Activo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBox_Activo.TabIndex = 45
        Me.PBox_Activo.TabStop = False
        '
        'PBox_Inactivo
        '
        Me.PBox_Inactivo.BackColor = System.Drawing.Color.Transparent
        Me.PBox_Inactivo.Image = CType(resources.GetObject("PBox_Inactivo.Image"), System.Drawing.Image)
        Me.PBox_Inactivo.Location = New System.Drawing.Point(959, 115)
        Me.PBox_Inactivo.Name = "PBox_Inactivo"
        Me.PBox_Inactivo.Size = New System.Drawing.Size(25, 25)
        Me.PBox_Inactivo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBox_Inactivo.TabIndex = 46
        Me.PBox_Inactivo.TabStop = False
        '
        'Cmb_SelAntiguedad
        '
        Me.Cmb_SelAntiguedad.BackColor = System.Drawing.Color.White
        Me.Cmb_SelAntiguedad.Enabled = False
        Me.Cmb_SelAntiguedad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmb_SelAntiguedad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_SelAntiguedad.ForeColor = System.Drawing.Color.Black
        Me.Cmb_SelAntiguedad.FormattingEnabled = True
        Me.Cmb_SelAntiguedad.Location = New System.Drawing.Point(818, 139)
        Me.Cmb_SelAntiguedad.Name = "Cmb_SelAntiguedad"
        Me.Cmb_SelAntiguedad.Size = New System.Drawing.Size(143, 22)
        Me.Cmb_SelAntiguedad.TabIndex = 47
        '
        'Txt_SelAntiguedad
        '
        Me.Txt_SelAntiguedad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_SelAntiguedad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_SelAntiguedad.ForeColor = System.Drawing.Color.White
        Me.Txt_SelAntiguedad.Location = New System.Drawing.Point(963, 140)
        Me.Txt_SelAntiguedad.Name = "Txt_SelAntiguedad"
        Me.Txt_SelAntiguedad.Size = New System.Drawing.Size(21, 21)
        Me.Txt_SelAntiguedad.TabIndex = 48
        Me.Txt_SelAntiguedad.Text = "0"
        Me.Txt_SelAntiguedad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UC_SearchStudent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.Txt_SelAntiguedad)
        Me.Controls.Add(Me.Cmb_SelAntiguedad)
        Me.Controls.Add(Me.PBox_Inactivo)
        Me.Controls.Add(Me.PBox_Activo)
        Me.Controls.Add(Me.Btn_ReportXLS)
        Me.Controls.Add(Me.Btn_TraerSelect)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Txt_NumSelect)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Cmb_Selecteds)
        Me.Controls.Add(Me.Btn_CopyCodBanco)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Txt_CodBanco)
        Me.Controls.Add(Me.Btn_CopyCodDB)
        Me.Controls.Add(Me.Chk_Efectivo)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Txt_CursoClick)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Txt_CODDB)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Txt_NameSelect)
        Me.Controls.Add(Me.Btn_GuardarColumnas)
        Me.Controls.Add(Me.Txt_DatosClick)
        Me.Controls.Add(Me.Txt_Antiguos)
        Me.Controls.Add(Me.Btn_CopyClick)
        Me.Controls.Add(Me.Txt_Nuevos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt_Encontrados)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GridEXFieldChooserControl1)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.Ribbon1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Name = "UC_SearchStudent"
        Me.Size = New System.Drawing.Size(1000, 585)
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ribbon1.ResumeLayout(False)
        Me.Ribbon1.PerformLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox_Activo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox_Inactivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
