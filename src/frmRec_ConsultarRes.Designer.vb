Partial Class frmRec_ConsultarRes
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents Cve As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecAlta As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Edad As LanviVik.DataGridTextBoxColumnNoActiveCell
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
    Friend WithEvents NumCon As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Puntos As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NumPun As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Canjeados As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Saldo As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkZro As System.Windows.Forms.CheckBox
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalcularToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRec_ConsultarRes))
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
        Me.chkZro = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdCli = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Cve = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Cat = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Nombre = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Edad = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.FecAlta = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.NumCon = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Puntos = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.NumPun = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Canjeados = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.Saldo = New LanviVik.DataGridTextBoxColumnNoActiveCell()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalcularToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        CType(Me.nupMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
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
        Me.dtpFecha1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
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
        Me.dtpFecha2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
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
        Me.lblTotal.Location = New System.Drawing.Point(16, 541)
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
        'chkZro
        '
        Me.chkZro.AutoSize = True
        Me.chkZro.ForeColor = System.Drawing.Color.Red
        Me.chkZro.Location = New System.Drawing.Point(23, 563)
        Me.chkZro.Name = "chkZro"
        Me.chkZro.Size = New System.Drawing.Size(33, 17)
        Me.chkZro.TabIndex = 138
        Me.chkZro.Text = "Z"
        Me.ToolTip1.SetToolTip(Me.chkZro, "No exhibir con saldo cero")
        Me.chkZro.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(880, 483)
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
        Me.grdCli.Size = New System.Drawing.Size(864, 459)
        Me.grdCli.TabIndex = 0
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cve, Me.Cat, Me.Nombre, Me.Edad, Me.FecAlta, Me.NumCon, Me.Puntos, Me.NumPun, Me.Canjeados, Me.Saldo})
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
        Me.Nombre.Width = 268
        '
        'Edad
        '
        Me.Edad.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Edad.Format = ""
        Me.Edad.FormatInfo = Nothing
        Me.Edad.HeaderText = "Edad"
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
        'NumCon
        '
        Me.NumCon.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumCon.Format = ""
        Me.NumCon.FormatInfo = Nothing
        Me.NumCon.HeaderText = "Can ."
        Me.NumCon.MappingName = "aNcar"
        Me.NumCon.NullText = ""
        Me.NumCon.ReadOnly = True
        Me.NumCon.Width = 45
        '
        'Puntos
        '
        Me.Puntos.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Puntos.Format = "#,##0"
        Me.Puntos.FormatInfo = Nothing
        Me.Puntos.HeaderText = "Puntos ."
        Me.Puntos.MappingName = "aCar"
        Me.Puntos.NullText = ""
        Me.Puntos.ReadOnly = True
        Me.Puntos.Width = 75
        '
        'NumPun
        '
        Me.NumPun.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumPun.Format = ""
        Me.NumPun.FormatInfo = Nothing
        Me.NumPun.HeaderText = "Can ."
        Me.NumPun.MappingName = "aNabo"
        Me.NumPun.NullText = ""
        Me.NumPun.ReadOnly = True
        Me.NumPun.Width = 45
        '
        'Canjeados
        '
        Me.Canjeados.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Canjeados.Format = "#,##0"
        Me.Canjeados.FormatInfo = Nothing
        Me.Canjeados.HeaderText = "Canjeados ."
        Me.Canjeados.MappingName = "aAbo"
        Me.Canjeados.NullText = ""
        Me.Canjeados.ReadOnly = True
        Me.Canjeados.Width = 75
        '
        'Saldo
        '
        Me.Saldo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Saldo.Format = "#,##0"
        Me.Saldo.FormatInfo = Nothing
        Me.Saldo.HeaderText = "Saldo ."
        Me.Saldo.MappingName = "aSal"
        Me.Saldo.NullText = ""
        Me.Saldo.ReadOnly = True
        Me.Saldo.Width = 75
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "ATLConsumer.ico")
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
        Me.GroupBox2.Location = New System.Drawing.Point(62, 534)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(826, 57)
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
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 634)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(894, 14)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 139
        Me.PBar1.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator4, Me.CalcularToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(894, 44)
        Me.ToolStrip1.TabIndex = 189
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 44)
        '
        'CalcularToolStripButton
        '
        Me.CalcularToolStripButton.Image = CType(resources.GetObject("CalcularToolStripButton.Image"), System.Drawing.Image)
        Me.CalcularToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CalcularToolStripButton.Name = "CalcularToolStripButton"
        Me.CalcularToolStripButton.Size = New System.Drawing.Size(54, 41)
        Me.CalcularToolStripButton.Text = "&Calcular"
        Me.CalcularToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CalcularToolStripButton.ToolTipText = "Calcular certificados resúmen"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 614)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 207
        Me.PicLogo.TabStop = False
        '
        'frmRec_ConsultarRes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(894, 648)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.chkZro)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTotal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRec_ConsultarRes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Recompensas - Puntos resumen"
        CType(Me.nupMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
