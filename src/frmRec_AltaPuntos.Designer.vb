<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRec_AltaPuntos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Borrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents Clave As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecAlt As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cuenta As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Folio As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sucursal As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cajero As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblSaldo As System.Windows.Forms.Label
    Friend WithEvents Obtenidos As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblPunObt As System.Windows.Forms.Label
    Friend WithEvents lblPunUti As System.Windows.Forms.Label
    Friend WithEvents cmnCiu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuConCiu As System.Windows.Forms.MenuItem
    Friend WithEvents txtCve As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmnCli As System.Windows.Forms.ContextMenu
    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents cnmConCli As System.Windows.Forms.MenuItem
    Friend WithEvents Cat As LanviVik.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCaj As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCta As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSuc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpFec As LanviVik.DateTimePickerInRange
    Friend WithEvents txtPun As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFol As System.Windows.Forms.TextBox
    Friend WithEvents BorrarReg As System.Windows.Forms.ToolBarButton
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Sta As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPunUti As System.Windows.Forms.TextBox
    Friend WithEvents Utilizados As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRec_AltaPuntos))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Clave = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Cat = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Nombre = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.FecAlt = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Fec = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Sucursal = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Cuenta = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Cajero = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Folio = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Obtenidos = New LanviVik.DataGridTextBoxColumnNoActiveCell
        Me.Utilizados = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Sta = New System.Windows.Forms.DataGridTextBoxColumn
        Me.lblReg = New System.Windows.Forms.Label
        Me.lblPunObt = New System.Windows.Forms.Label
        Me.lblPunUti = New System.Windows.Forms.Label
        Me.lblSaldo = New System.Windows.Forms.Label
        Me.txtCve = New System.Windows.Forms.TextBox
        Me.cmnCli = New System.Windows.Forms.ContextMenu
        Me.cnmConCli = New System.Windows.Forms.MenuItem
        Me.lblNom = New System.Windows.Forms.Label
        Me.dtpFec = New LanviVik.DateTimePickerInRange
        Me.txtPun = New System.Windows.Forms.TextBox
        Me.txtPunUti = New System.Windows.Forms.TextBox
        Me.txtSuc = New System.Windows.Forms.TextBox
        Me.txtCta = New System.Windows.Forms.TextBox
        Me.txtCaj = New System.Windows.Forms.TextBox
        Me.txtFol = New System.Windows.Forms.TextBox
        Me.cmnCiu = New System.Windows.Forms.ContextMenu
        Me.cmnuConCiu = New System.Windows.Forms.MenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label10 = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "DISK04.ICO")
        Me.imlToolBar.Images.SetKeyName(3, "diskette.gif")
        Me.imlToolBar.Images.SetKeyName(4, "WASTE.BMP")
        Me.imlToolBar.Images.SetKeyName(5, "Waste.png")
        Me.imlToolBar.Images.SetKeyName(6, "save.ico")
        '
        'grdCdx
        '
        Me.grdCdx.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.CaptionVisible = False
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(8, 16)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(979, 463)
        Me.grdCdx.TabIndex = 0
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdCdx, "Clic en columna para ordenar")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdCdx
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Clave, Me.Cat, Me.Nombre, Me.FecAlt, Me.Fec, Me.Sucursal, Me.Cuenta, Me.Cajero, Me.Folio, Me.Obtenidos, Me.Utilizados, Me.Sta})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tblGrid"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Clave
        '
        Me.Clave.Format = ""
        Me.Clave.FormatInfo = Nothing
        Me.Clave.HeaderText = "Número"
        Me.Clave.MappingName = "aCve"
        Me.Clave.NullText = ""
        Me.Clave.ReadOnly = True
        Me.Clave.Width = 110
        '
        'Cat
        '
        Me.Cat.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cat.Format = ""
        Me.Cat.FormatInfo = Nothing
        Me.Cat.HeaderText = "Cat"
        Me.Cat.MappingName = "aCat"
        Me.Cat.NullText = ""
        Me.Cat.ReadOnly = True
        Me.Cat.Width = 40
        '
        'Nombre
        '
        Me.Nombre.Format = ""
        Me.Nombre.FormatInfo = Nothing
        Me.Nombre.HeaderText = "Nombre"
        Me.Nombre.MappingName = "aNom"
        Me.Nombre.NullText = ""
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 320
        '
        'FecAlt
        '
        Me.FecAlt.Format = ""
        Me.FecAlt.FormatInfo = Nothing
        Me.FecAlt.HeaderText = "Alta"
        Me.FecAlt.MappingName = "aFecAlt"
        Me.FecAlt.NullText = ""
        Me.FecAlt.ReadOnly = True
        Me.FecAlt.Width = 65
        '
        'Fec
        '
        Me.Fec.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Fec.Format = ""
        Me.Fec.FormatInfo = Nothing
        Me.Fec.HeaderText = "Fecha"
        Me.Fec.MappingName = "aFec"
        Me.Fec.NullText = ""
        Me.Fec.ReadOnly = True
        Me.Fec.Width = 65
        '
        'Sucursal
        '
        Me.Sucursal.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sucursal.Format = ""
        Me.Sucursal.FormatInfo = Nothing
        Me.Sucursal.HeaderText = "Suc"
        Me.Sucursal.MappingName = "aSuc"
        Me.Sucursal.NullText = ""
        Me.Sucursal.ReadOnly = True
        Me.Sucursal.Width = 40
        '
        'Cuenta
        '
        Me.Cuenta.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Cuenta.Format = ""
        Me.Cuenta.FormatInfo = Nothing
        Me.Cuenta.HeaderText = "Cuenta ."
        Me.Cuenta.MappingName = "aCta"
        Me.Cuenta.NullText = ""
        Me.Cuenta.ReadOnly = True
        Me.Cuenta.Width = 50
        '
        'Cajero
        '
        Me.Cajero.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cajero.Format = ""
        Me.Cajero.FormatInfo = Nothing
        Me.Cajero.HeaderText = "Cajero"
        Me.Cajero.MappingName = "aCaj"
        Me.Cajero.NullText = ""
        Me.Cajero.ReadOnly = True
        Me.Cajero.Width = 50
        '
        'Folio
        '
        Me.Folio.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Folio.Format = ""
        Me.Folio.FormatInfo = Nothing
        Me.Folio.HeaderText = "Folio ."
        Me.Folio.MappingName = "aFol"
        Me.Folio.NullText = ""
        Me.Folio.ReadOnly = True
        Me.Folio.Width = 50
        '
        'Obtenidos
        '
        Me.Obtenidos.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Obtenidos.Format = "##0"
        Me.Obtenidos.FormatInfo = Nothing
        Me.Obtenidos.HeaderText = "Obtenidos  ."
        Me.Obtenidos.MappingName = "aCar"
        Me.Obtenidos.NullText = ""
        Me.Obtenidos.Width = 75
        '
        'Utilizados
        '
        Me.Utilizados.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Utilizados.Format = "##0"
        Me.Utilizados.FormatInfo = Nothing
        Me.Utilizados.HeaderText = "Utilizados  ."
        Me.Utilizados.MappingName = "aAbo"
        Me.Utilizados.NullText = ""
        Me.Utilizados.Width = 75
        '
        'Sta
        '
        Me.Sta.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sta.Format = ""
        Me.Sta.FormatInfo = Nothing
        Me.Sta.HeaderText = "Sta"
        Me.Sta.MappingName = "aStaMan"
        Me.Sta.NullText = ""
        Me.Sta.ReadOnly = True
        Me.Sta.Width = 30
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReg.Location = New System.Drawing.Point(131, 589)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(40, 16)
        Me.lblReg.TabIndex = 137
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Total de registros")
        '
        'lblPunObt
        '
        Me.lblPunObt.Location = New System.Drawing.Point(3, 26)
        Me.lblPunObt.Name = "lblPunObt"
        Me.lblPunObt.Size = New System.Drawing.Size(80, 16)
        Me.lblPunObt.TabIndex = 127
        Me.lblPunObt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPunObt, "Puntos obtenidos por consumo")
        '
        'lblPunUti
        '
        Me.lblPunUti.Location = New System.Drawing.Point(83, 26)
        Me.lblPunUti.Name = "lblPunUti"
        Me.lblPunUti.Size = New System.Drawing.Size(80, 16)
        Me.lblPunUti.TabIndex = 129
        Me.lblPunUti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPunUti, "Puntos utilizados")
        '
        'lblSaldo
        '
        Me.lblSaldo.Location = New System.Drawing.Point(163, 26)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(80, 16)
        Me.lblSaldo.TabIndex = 133
        Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSaldo, "Saldo Actual en Puntos")
        '
        'txtCve
        '
        Me.txtCve.ContextMenu = Me.cmnCli
        Me.txtCve.Location = New System.Drawing.Point(4, 25)
        Me.txtCve.MaxLength = 40
        Me.txtCve.Name = "txtCve"
        Me.txtCve.Size = New System.Drawing.Size(128, 20)
        Me.txtCve.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCve, "Clic derecha para consultar clientes")
        '
        'cmnCli
        '
        Me.cmnCli.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cnmConCli})
        '
        'cnmConCli
        '
        Me.cnmConCli.Index = 0
        Me.cnmConCli.Text = "Consulta clientes"
        '
        'lblNom
        '
        Me.lblNom.Location = New System.Drawing.Point(132, 25)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(272, 20)
        Me.lblNom.TabIndex = 141
        Me.lblNom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNom, "Nombre del cliente")
        '
        'dtpFec
        '
        Me.dtpFec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFec.Location = New System.Drawing.Point(404, 25)
        Me.dtpFec.Name = "dtpFec"
        Me.dtpFec.Size = New System.Drawing.Size(88, 20)
        Me.dtpFec.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dtpFec, "Fecha ")
        '
        'txtPun
        '
        Me.txtPun.ContextMenu = Me.cmnCli
        Me.txtPun.Location = New System.Drawing.Point(650, 25)
        Me.txtPun.MaxLength = 6
        Me.txtPun.Name = "txtPun"
        Me.txtPun.Size = New System.Drawing.Size(48, 20)
        Me.txtPun.TabIndex = 6
        Me.txtPun.Text = "999999"
        Me.txtPun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtPun, "Puntos obtenidos")
        '
        'txtPunUti
        '
        Me.txtPunUti.ContextMenu = Me.cmnCli
        Me.txtPunUti.Location = New System.Drawing.Point(698, 25)
        Me.txtPunUti.MaxLength = 6
        Me.txtPunUti.Name = "txtPunUti"
        Me.txtPunUti.Size = New System.Drawing.Size(48, 20)
        Me.txtPunUti.TabIndex = 7
        Me.txtPunUti.Text = "999999"
        Me.txtPunUti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtPunUti, "Puntos utilizados")
        '
        'txtSuc
        '
        Me.txtSuc.ContextMenu = Me.cmnCli
        Me.txtSuc.Location = New System.Drawing.Point(493, 25)
        Me.txtSuc.MaxLength = 3
        Me.txtSuc.Name = "txtSuc"
        Me.txtSuc.Size = New System.Drawing.Size(30, 20)
        Me.txtSuc.TabIndex = 2
        Me.txtSuc.Text = "999"
        '
        'txtCta
        '
        Me.txtCta.ContextMenu = Me.cmnCli
        Me.txtCta.Location = New System.Drawing.Point(523, 25)
        Me.txtCta.MaxLength = 6
        Me.txtCta.Name = "txtCta"
        Me.txtCta.Size = New System.Drawing.Size(48, 20)
        Me.txtCta.TabIndex = 3
        Me.txtCta.Text = "999999"
        '
        'txtCaj
        '
        Me.txtCaj.ContextMenu = Me.cmnCli
        Me.txtCaj.Location = New System.Drawing.Point(571, 25)
        Me.txtCaj.MaxLength = 4
        Me.txtCaj.Name = "txtCaj"
        Me.txtCaj.Size = New System.Drawing.Size(31, 20)
        Me.txtCaj.TabIndex = 4
        Me.txtCaj.Text = "9999"
        '
        'txtFol
        '
        Me.txtFol.ContextMenu = Me.cmnCli
        Me.txtFol.Location = New System.Drawing.Point(602, 25)
        Me.txtFol.MaxLength = 6
        Me.txtFol.Name = "txtFol"
        Me.txtFol.Size = New System.Drawing.Size(48, 20)
        Me.txtFol.TabIndex = 5
        Me.txtFol.Text = "999999"
        '
        'cmnCiu
        '
        Me.cmnCiu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuConCiu})
        '
        'cmnuConCiu
        '
        Me.cmnuConCiu.Index = 0
        Me.cmnuConCiu.Text = "Consulta ciudades"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCdx)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(993, 485)
        Me.GroupBox1.TabIndex = 81
        Me.GroupBox1.TabStop = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Orange
        Me.Label18.Location = New System.Drawing.Point(132, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(272, 16)
        Me.Label18.TabIndex = 142
        Me.Label18.Text = "Nombre del Cliente"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Orange
        Me.Label15.Location = New System.Drawing.Point(4, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 16)
        Me.Label15.TabIndex = 140
        Me.Label15.Text = "Clave "
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label4.ForeColor = System.Drawing.SystemColors.Window
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Obtenidos"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label6.ForeColor = System.Drawing.SystemColors.Window
        Me.Label6.Location = New System.Drawing.Point(83, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "Utilizados"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label7.ForeColor = System.Drawing.SystemColors.Window
        Me.Label7.Location = New System.Drawing.Point(163, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 142
        Me.Label7.Text = "Saldo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.lblPunObt)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.lblPunUti)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblSaldo)
        Me.GroupBox3.Location = New System.Drawing.Point(752, 586)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(249, 48)
        Me.GroupBox3.TabIndex = 143
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtPunUti)
        Me.GroupBox4.Controls.Add(Me.txtPun)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtFol)
        Me.GroupBox4.Controls.Add(Me.lblNom)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtCve)
        Me.GroupBox4.Controls.Add(Me.txtCaj)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.dtpFec)
        Me.GroupBox4.Controls.Add(Me.txtCta)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.txtSuc)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 47)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(985, 48)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Orange
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(698, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 16)
        Me.Label11.TabIndex = 152
        Me.Label11.Text = "Utilizado"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Orange
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(650, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Obtenido"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Orange
        Me.Label8.Location = New System.Drawing.Point(602, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 148
        Me.Label8.Text = "Folio"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Orange
        Me.Label5.Location = New System.Drawing.Point(571, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 16)
        Me.Label5.TabIndex = 146
        Me.Label5.Text = "Caj"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Orange
        Me.Label1.Location = New System.Drawing.Point(404, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 141
        Me.Label1.Text = "Fecha"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Orange
        Me.Label3.Location = New System.Drawing.Point(523, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 144
        Me.Label3.Text = "Cuenta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Orange
        Me.Label2.Location = New System.Drawing.Point(492, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 16)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "Suc"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(128, 612)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(167, 13)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "Sta:  1 = Registrado manualmente"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 606)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 202
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.GuardarToolStripButton, Me.BorrarToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1013, 44)
        Me.ToolStrip1.TabIndex = 203
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'GuardarToolStripButton
        '
        Me.GuardarToolStripButton.Image = CType(resources.GetObject("GuardarToolStripButton.Image"), System.Drawing.Image)
        Me.GuardarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GuardarToolStripButton.Name = "GuardarToolStripButton"
        Me.GuardarToolStripButton.Size = New System.Drawing.Size(53, 41)
        Me.GuardarToolStripButton.Text = "&Guardar"
        Me.GuardarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BorrarToolStripButton
        '
        Me.BorrarToolStripButton.Image = CType(resources.GetObject("BorrarToolStripButton.Image"), System.Drawing.Image)
        Me.BorrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton.Name = "BorrarToolStripButton"
        Me.BorrarToolStripButton.Size = New System.Drawing.Size(43, 41)
        Me.BorrarToolStripButton.Text = "&Borrar"
        Me.BorrarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BorrarToolStripButton.ToolTipText = "Borrars"
        '
        'frmRec_AltaPuntos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1013, 641)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRec_AltaPuntos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Recompensas - Registrar y/o modificar Puntos"
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
