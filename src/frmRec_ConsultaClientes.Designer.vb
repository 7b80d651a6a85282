<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRec_ConsultaClientes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRec_ConsultaClientes))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbEdoCivil = New System.Windows.Forms.ComboBox()
        Me.cmbSexo = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpFecha1 = New System.Windows.Forms.DateTimePicker()
        Me.nupMin = New System.Windows.Forms.NumericUpDown()
        Me.nupMax = New System.Windows.Forms.NumericUpDown()
        Me.dtpFecha2 = New System.Windows.Forms.DateTimePicker()
        Me.ctxtClaveGrupo = New ControlTextBoxString.clase_TextBoxString()
        Me.cmnGpo = New System.Windows.Forms.ContextMenu()
        Me.cmnConGpo = New System.Windows.Forms.MenuItem()
        Me.lblGrupo = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.cmbDia = New System.Windows.Forms.ComboBox()
        Me.cmbMes = New System.Windows.Forms.ComboBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdCli = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Cve = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Cat = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Nombre = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Domicilio = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Colonia = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Cp = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Ciu = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Estado = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Telefono = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Celular = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Email = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Sexo = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.EstadoCivil = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.FecNac = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Edad = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.FecAlta = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Dias = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Grupo = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.DesGpo = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.txtAsunto = New System.Windows.Forms.TextBox()
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EnviarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CrearToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        CType(Me.nupMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbEdoCivil
        '
        Me.cmbEdoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEdoCivil.Items.AddRange(New Object() {"", "Soltero", "Casado", "Viudo", "Divorciado", "Unión libre"})
        Me.cmbEdoCivil.Location = New System.Drawing.Point(86, 27)
        Me.cmbEdoCivil.Name = "cmbEdoCivil"
        Me.cmbEdoCivil.Size = New System.Drawing.Size(80, 21)
        Me.cmbEdoCivil.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmbEdoCivil, "Estado civil")
        '
        'cmbSexo
        '
        Me.cmbSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSexo.Items.AddRange(New Object() {"", "Hombre", "Mujer"})
        Me.cmbSexo.Location = New System.Drawing.Point(6, 27)
        Me.cmbSexo.Name = "cmbSexo"
        Me.cmbSexo.Size = New System.Drawing.Size(80, 21)
        Me.cmbSexo.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbSexo, "Sexo")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(166, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 16)
        Me.Label12.TabIndex = 112
        Me.Label12.Text = "Antiguedad del Cliente"
        Me.ToolTip1.SetToolTip(Me.Label12, "Fecha de alta")
        '
        'dtpFecha1
        '
        Me.dtpFecha1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFecha1.Location = New System.Drawing.Point(166, 28)
        Me.dtpFecha1.Name = "dtpFecha1"
        Me.dtpFecha1.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecha1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dtpFecha1, "Fecha mínima")
        Me.dtpFecha1.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'nupMin
        '
        Me.nupMin.Location = New System.Drawing.Point(422, 28)
        Me.nupMin.Maximum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.nupMin.Name = "nupMin"
        Me.nupMin.Size = New System.Drawing.Size(40, 20)
        Me.nupMin.TabIndex = 5
        Me.nupMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nupMin, "Edad mínima")
        Me.nupMin.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'nupMax
        '
        Me.nupMax.Location = New System.Drawing.Point(462, 28)
        Me.nupMax.Maximum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.nupMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupMax.Name = "nupMax"
        Me.nupMax.Size = New System.Drawing.Size(40, 20)
        Me.nupMax.TabIndex = 6
        Me.nupMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nupMax, "Edad máxima")
        Me.nupMax.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'dtpFecha2
        '
        Me.dtpFecha2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFecha2.Location = New System.Drawing.Point(254, 28)
        Me.dtpFecha2.Name = "dtpFecha2"
        Me.dtpFecha2.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecha2.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.dtpFecha2, "Fecha máxima")
        Me.dtpFecha2.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'ctxtClaveGrupo
        '
        Me.ctxtClaveGrupo.ContextMenu = Me.cmnGpo
        Me.ctxtClaveGrupo.Location = New System.Drawing.Point(502, 28)
        Me.ctxtClaveGrupo.MaxLength = 3
        Me.ctxtClaveGrupo.Name = "ctxtClaveGrupo"
        Me.ctxtClaveGrupo.Size = New System.Drawing.Size(32, 20)
        Me.ctxtClaveGrupo.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.ctxtClaveGrupo, "Clic derecha par consultar grupos")
        '
        'cmnGpo
        '
        Me.cmnGpo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnConGpo})
        '
        'cmnConGpo
        '
        Me.cmnConGpo.Index = 0
        Me.cmnConGpo.Text = "Consulta grupos"
        '
        'lblGrupo
        '
        Me.lblGrupo.Location = New System.Drawing.Point(534, 28)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(144, 20)
        Me.lblGrupo.TabIndex = 133
        Me.lblGrupo.Text = "GRUPO"
        Me.lblGrupo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblGrupo, "Ciudad")
        '
        'lblTotal
        '
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Location = New System.Drawing.Point(16, 557)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(40, 16)
        Me.lblTotal.TabIndex = 137
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotal, "Total de registros")
        '
        'cmbDia
        '
        Me.cmbDia.Items.AddRange(New Object() {"", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.cmbDia.Location = New System.Drawing.Point(342, 27)
        Me.cmbDia.Name = "cmbDia"
        Me.cmbDia.Size = New System.Drawing.Size(40, 21)
        Me.cmbDia.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmbDia, "Dia de Nacimiento")
        '
        'cmbMes
        '
        Me.cmbMes.Items.AddRange(New Object() {"", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.cmbMes.Location = New System.Drawing.Point(382, 27)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(40, 21)
        Me.cmbMes.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbMes, "Mes de Nacimiento")
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(678, 28)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(140, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Nombre")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(880, 420)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'grdCli
        '
        Me.grdCli.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCli.CaptionForeColor = System.Drawing.Color.White
        Me.grdCli.CaptionVisible = False
        Me.grdCli.DataMember = ""
        Me.grdCli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCli.Location = New System.Drawing.Point(8, 16)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.Size = New System.Drawing.Size(864, 398)
        Me.grdCli.TabIndex = 0
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cve, Me.Cat, Me.Nombre, Me.Domicilio, Me.Colonia, Me.Cp, Me.Ciu, Me.Estado, Me.Telefono, Me.Celular, Me.Email, Me.Sexo, Me.EstadoCivil, Me.FecNac, Me.Edad, Me.FecAlta, Me.Dias, Me.Grupo, Me.DesGpo})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "grdCliente"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Cve
        '
        Me.Cve.Format = ""
        Me.Cve.FormatInfo = Nothing
        Me.Cve.HeaderText = "Clave"
        Me.Cve.MappingName = "aCve"
        Me.Cve.NullText = ""
        Me.Cve.ReadOnly = True
        Me.Cve.Width = 120
        '
        'Cat
        '
        Me.Cat.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cat.Format = ""
        Me.Cat.FormatInfo = Nothing
        Me.Cat.HeaderText = "Cat"
        Me.Cat.MappingName = "aCat"
        Me.Cat.NullText = ""
        Me.Cat.Width = 35
        '
        'Nombre
        '
        Me.Nombre.Format = ""
        Me.Nombre.FormatInfo = Nothing
        Me.Nombre.HeaderText = "Nombre de cliente"
        Me.Nombre.MappingName = "aNom"
        Me.Nombre.NullText = ""
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 260
        '
        'Domicilio
        '
        Me.Domicilio.Format = ""
        Me.Domicilio.FormatInfo = Nothing
        Me.Domicilio.HeaderText = "Domicilio"
        Me.Domicilio.MappingName = "aDom"
        Me.Domicilio.NullText = ""
        Me.Domicilio.ReadOnly = True
        Me.Domicilio.Width = 220
        '
        'Colonia
        '
        Me.Colonia.Format = ""
        Me.Colonia.FormatInfo = Nothing
        Me.Colonia.HeaderText = "Colonia"
        Me.Colonia.MappingName = "aCol"
        Me.Colonia.NullText = ""
        Me.Colonia.ReadOnly = True
        Me.Colonia.Width = 220
        '
        'Cp
        '
        Me.Cp.Format = ""
        Me.Cp.FormatInfo = Nothing
        Me.Cp.HeaderText = "  Cp"
        Me.Cp.MappingName = "aCp"
        Me.Cp.NullText = ""
        Me.Cp.ReadOnly = True
        Me.Cp.Width = 45
        '
        'Ciu
        '
        Me.Ciu.Format = ""
        Me.Ciu.FormatInfo = Nothing
        Me.Ciu.HeaderText = "Ciudad"
        Me.Ciu.MappingName = "aCiu"
        Me.Ciu.NullText = ""
        Me.Ciu.Width = 140
        '
        'Estado
        '
        Me.Estado.Format = ""
        Me.Estado.FormatInfo = Nothing
        Me.Estado.HeaderText = "Estado"
        Me.Estado.MappingName = "aEdo"
        Me.Estado.NullText = ""
        Me.Estado.ReadOnly = True
        Me.Estado.Width = 140
        '
        'Telefono
        '
        Me.Telefono.Format = ""
        Me.Telefono.FormatInfo = Nothing
        Me.Telefono.HeaderText = "Teléfono"
        Me.Telefono.MappingName = "aTel"
        Me.Telefono.NullText = ""
        Me.Telefono.ReadOnly = True
        Me.Telefono.Width = 80
        '
        'Celular
        '
        Me.Celular.Format = ""
        Me.Celular.FormatInfo = Nothing
        Me.Celular.HeaderText = "Celular"
        Me.Celular.MappingName = "aCel"
        Me.Celular.NullText = ""
        Me.Celular.ReadOnly = True
        Me.Celular.Width = 80
        '
        'Email
        '
        Me.Email.Format = ""
        Me.Email.FormatInfo = Nothing
        Me.Email.HeaderText = "Email"
        Me.Email.MappingName = "aEma"
        Me.Email.NullText = ""
        Me.Email.ReadOnly = True
        Me.Email.Width = 170
        '
        'Sexo
        '
        Me.Sexo.Format = ""
        Me.Sexo.FormatInfo = Nothing
        Me.Sexo.HeaderText = "Sexo"
        Me.Sexo.MappingName = "aSex"
        Me.Sexo.NullText = ""
        Me.Sexo.ReadOnly = True
        Me.Sexo.Width = 70
        '
        'EstadoCivil
        '
        Me.EstadoCivil.Format = ""
        Me.EstadoCivil.FormatInfo = Nothing
        Me.EstadoCivil.HeaderText = " Estado civil"
        Me.EstadoCivil.MappingName = "aEdoCiv"
        Me.EstadoCivil.NullText = ""
        Me.EstadoCivil.ReadOnly = True
        Me.EstadoCivil.Width = 70
        '
        'FecNac
        '
        Me.FecNac.Format = ""
        Me.FecNac.FormatInfo = Nothing
        Me.FecNac.HeaderText = "Onomástico"
        Me.FecNac.MappingName = "aFecNac"
        Me.FecNac.NullText = ""
        Me.FecNac.ReadOnly = True
        Me.FecNac.Width = 70
        '
        'Edad
        '
        Me.Edad.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Edad.Format = ""
        Me.Edad.FormatInfo = Nothing
        Me.Edad.HeaderText = "Edad ."
        Me.Edad.MappingName = "aEdad"
        Me.Edad.NullText = ""
        Me.Edad.ReadOnly = True
        Me.Edad.Width = 40
        '
        'FecAlta
        '
        Me.FecAlta.Format = ""
        Me.FecAlta.FormatInfo = Nothing
        Me.FecAlta.HeaderText = "Antigüedad"
        Me.FecAlta.MappingName = "aFecAlt"
        Me.FecAlta.NullText = ""
        Me.FecAlta.ReadOnly = True
        Me.FecAlta.Width = 70
        '
        'Dias
        '
        Me.Dias.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Dias.Format = ""
        Me.Dias.FormatInfo = Nothing
        Me.Dias.HeaderText = "Dias ."
        Me.Dias.MappingName = "aDias"
        Me.Dias.NullText = ""
        Me.Dias.ReadOnly = True
        Me.Dias.Width = 40
        '
        'Grupo
        '
        Me.Grupo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Grupo.Format = ""
        Me.Grupo.FormatInfo = Nothing
        Me.Grupo.HeaderText = "Gpo"
        Me.Grupo.MappingName = "aGpo"
        Me.Grupo.NullText = ""
        Me.Grupo.ReadOnly = True
        Me.Grupo.Width = 40
        '
        'DesGpo
        '
        Me.DesGpo.Format = ""
        Me.DesGpo.FormatInfo = Nothing
        Me.DesGpo.HeaderText = "Grupo"
        Me.DesGpo.MappingName = "aDesGpo"
        Me.DesGpo.NullText = ""
        Me.DesGpo.Width = 150
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "MAIL01A.ICO")
        Me.imlToolBar.Images.SetKeyName(5, "listview.gif")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.cmbMes)
        Me.GroupBox2.Controls.Add(Me.cmbDia)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ctxtClaveGrupo)
        Me.GroupBox2.Controls.Add(Me.lblGrupo)
        Me.GroupBox2.Controls.Add(Me.dtpFecha2)
        Me.GroupBox2.Controls.Add(Me.nupMax)
        Me.GroupBox2.Controls.Add(Me.nupMin)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbEdoCivil)
        Me.GroupBox2.Controls.Add(Me.cmbSexo)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.dtpFecha1)
        Me.GroupBox2.Location = New System.Drawing.Point(62, 551)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(826, 54)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(678, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 16)
        Me.Label3.TabIndex = 144
        Me.Label3.Text = "Nombre"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(382, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 141
        Me.Label9.Text = "Mes"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(342, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 140
        Me.Label7.Text = "Dia"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(502, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 16)
        Me.Label8.TabIndex = 134
        Me.Label8.Text = "Grupo"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(422, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 115
        Me.Label5.Text = "Rango Edad"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(86, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "Estado civil"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Sexo"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtMensaje)
        Me.GroupBox3.Controls.Add(Me.txtAsunto)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 470)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(872, 84)
        Me.GroupBox3.TabIndex = 139
        Me.GroupBox3.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(267, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(597, 16)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "Mensaje"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(259, 16)
        Me.Label6.TabIndex = 135
        Me.Label6.Text = "Asunto"
        '
        'txtMensaje
        '
        Me.txtMensaje.Location = New System.Drawing.Point(267, 30)
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.Size = New System.Drawing.Size(597, 47)
        Me.txtMensaje.TabIndex = 1
        '
        'txtAsunto
        '
        Me.txtAsunto.Location = New System.Drawing.Point(8, 30)
        Me.txtAsunto.Multiline = True
        Me.txtAsunto.Name = "txtAsunto"
        Me.txtAsunto.Size = New System.Drawing.Size(259, 47)
        Me.txtAsunto.TabIndex = 0
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 642)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(894, 12)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 148
        Me.PBar1.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.EnviarToolStripButton, Me.ToolStripSeparator4, Me.CrearToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(894, 44)
        Me.ToolStrip1.TabIndex = 188
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(46, 41)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        Me.NuevoToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ImprimirToolStripButton
        '
        Me.ImprimirToolStripButton.Image = CType(resources.GetObject("ImprimirToolStripButton.Image"), System.Drawing.Image)
        Me.ImprimirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimirToolStripButton.Name = "ImprimirToolStripButton"
        Me.ImprimirToolStripButton.Size = New System.Drawing.Size(57, 41)
        Me.ImprimirToolStripButton.Text = "&Imprimir"
        Me.ImprimirToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'InsertarToolStripButton
        '
        Me.InsertarToolStripButton.Image = CType(resources.GetObject("InsertarToolStripButton.Image"), System.Drawing.Image)
        Me.InsertarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InsertarToolStripButton.Name = "InsertarToolStripButton"
        Me.InsertarToolStripButton.Size = New System.Drawing.Size(50, 41)
        Me.InsertarToolStripButton.Text = "&Insertar"
        Me.InsertarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EnviarToolStripButton
        '
        Me.EnviarToolStripButton.Image = CType(resources.GetObject("EnviarToolStripButton.Image"), System.Drawing.Image)
        Me.EnviarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EnviarToolStripButton.Name = "EnviarToolStripButton"
        Me.EnviarToolStripButton.Size = New System.Drawing.Size(43, 41)
        Me.EnviarToolStripButton.Text = "&Enviar"
        Me.EnviarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.EnviarToolStripButton.ToolTipText = "Enviar correo electrónico"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 44)
        '
        'CrearToolStripButton
        '
        Me.CrearToolStripButton.Image = CType(resources.GetObject("CrearToolStripButton.Image"), System.Drawing.Image)
        Me.CrearToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CrearToolStripButton.Name = "CrearToolStripButton"
        Me.CrearToolStripButton.Size = New System.Drawing.Size(60, 41)
        Me.CrearToolStripButton.Text = "&Crear ISO"
        Me.CrearToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CrearToolStripButton.ToolTipText = "Crear archivo ISO"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(8, 614)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 204
        Me.PicLogo.TabStop = False
        '
        'frmRec_ConsultaClientes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(894, 654)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTotal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRec_ConsultaClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Recompensas - Catálogo de clientes"
        CType(Me.nupMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents Cve As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Domicilio As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Colonia As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cp As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Estado As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Telefono As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Celular As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Email As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Grupo As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sexo As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents EstadoCivil As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecNac As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecAlta As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Edad As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Dias As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents nupMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents dtpFecha2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ctxtClaveGrupo As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents lblGrupo As System.Windows.Forms.Label
    Friend WithEvents cmbEdoCivil As System.Windows.Forms.ComboBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents cmnGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnConGpo As System.Windows.Forms.MenuItem
    Friend WithEvents cmbDia As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMes As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Cat As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ciu As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DesGpo As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents txtAsunto As System.Windows.Forms.TextBox
    Friend WithEvents EnvCorreo As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EnviarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CrearToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
