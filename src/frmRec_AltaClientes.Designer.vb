<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRec_AltaClientes
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ctxtEmail As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents ctxtTelefono As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents ctxtCp As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents ctxtColonia As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents ctxtDomicilio As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents ctxtNombre As ControlTextBoxStringNup.clase_TextBoxStringNup
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtClaveVip As System.Windows.Forms.TextBox
    Friend WithEvents cmbSexo As System.Windows.Forms.ComboBox
    Friend WithEvents CmbEdoCivil As System.Windows.Forms.ComboBox
    Friend WithEvents ctxtClaveGrupo As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbCat As System.Windows.Forms.ComboBox
    Friend WithEvents lblGrupo As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaNac As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaAlta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblEdad As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents mnuVip As System.Windows.Forms.MenuItem
    Friend WithEvents cmnVip As System.Windows.Forms.ContextMenu
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents cmnConGrupo As System.Windows.Forms.MenuItem
    Friend WithEvents cmnGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ctxtCiudad As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents ctxtEstado As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctxtCelular As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents btnAltAut As System.Windows.Forms.Button
    Friend WithEvents nudMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CortarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnviarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CrearToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImportarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmnAltaGrupo As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRec_AltaClientes))
        Me.cmnConGrupo = New System.Windows.Forms.MenuItem()
        Me.cmnGpo = New System.Windows.Forms.ContextMenu()
        Me.cmnAltaGrupo = New System.Windows.Forms.MenuItem()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.mnuVip = New System.Windows.Forms.MenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ctxtCelular = New ControlTextBoxString.clase_TextBoxString()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ctxtEstado = New ControlTextBoxString.clase_TextBoxString()
        Me.ctxtCiudad = New ControlTextBoxString.clase_TextBoxString()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDias = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblEdad = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblGrupo = New System.Windows.Forms.Label()
        Me.cmbCat = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ctxtClaveGrupo = New ControlTextBoxString.clase_TextBoxString()
        Me.CmbEdoCivil = New System.Windows.Forms.ComboBox()
        Me.ctxtEmail = New ControlTextBoxString.clase_TextBoxString()
        Me.ctxtTelefono = New ControlTextBoxString.clase_TextBoxString()
        Me.ctxtCp = New ControlTextBoxString.clase_TextBoxString()
        Me.ctxtColonia = New ControlTextBoxString.clase_TextBoxString()
        Me.ctxtDomicilio = New ControlTextBoxString.clase_TextBoxString()
        Me.ctxtNombre = New ControlTextBoxStringNup.clase_TextBoxStringNup()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSexo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtClaveVip = New System.Windows.Forms.TextBox()
        Me.cmnVip = New System.Windows.Forms.ContextMenu()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtpFechaNac = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpFechaAlta = New System.Windows.Forms.DateTimePicker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblReg = New System.Windows.Forms.Label()
        Me.nudMax = New System.Windows.Forms.NumericUpDown()
        Me.btnAltAut = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdCli = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Cve = New DataGridTextBoxColumnNoActiveCell()
        Me.Nombre = New DataGridTextBoxColumnNoActiveCell()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CortarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnviarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CrearToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImportarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'cmnConGrupo
        Me.cmnConGrupo.Index = 0
        Me.cmnConGrupo.Text = "Consultar grupos"
        'cmnGpo
        Me.cmnGpo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnConGrupo, Me.cmnAltaGrupo})
        'cmnAltaGrupo
        Me.cmnAltaGrupo.Index = 1
        Me.cmnAltaGrupo.Text = "Alta de grupos"
        'imlToolBar
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        Me.imlToolBar.Images.SetKeyName(9, "")
        Me.imlToolBar.Images.SetKeyName(10, "TarjetaDePuntos.png")
        Me.imlToolBar.Images.SetKeyName(11, "MAIL01A.ICO")
        Me.imlToolBar.Images.SetKeyName(12, "QRCode.jpg")
        'ErrorProv
        Me.ErrorProv.ContainerControl = Me
        'mnuVip
        Me.mnuVip.Index = 0
        Me.mnuVip.Text = "Consultar clientes"
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.ctxtCelular)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ctxtEstado)
        Me.GroupBox2.Controls.Add(Me.ctxtCiudad)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblDias)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblEdad)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblGrupo)
        Me.GroupBox2.Controls.Add(Me.cmbCat)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ctxtClaveGrupo)
        Me.GroupBox2.Controls.Add(Me.CmbEdoCivil)
        Me.GroupBox2.Controls.Add(Me.ctxtEmail)
        Me.GroupBox2.Controls.Add(Me.ctxtTelefono)
        Me.GroupBox2.Controls.Add(Me.ctxtCp)
        Me.GroupBox2.Controls.Add(Me.ctxtColonia)
        Me.GroupBox2.Controls.Add(Me.ctxtDomicilio)
        Me.GroupBox2.Controls.Add(Me.ctxtNombre)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cmbSexo)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtClaveVip)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.dtpFechaNac)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.dtpFechaAlta)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(439, 498)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        'ctxtCelular
        Me.ctxtCelular.Location = New System.Drawing.Point(254, 311)
        Me.ctxtCelular.MaxLength = 80
        Me.ctxtCelular.Name = "ctxtCelular"
        Me.ctxtCelular.Size = New System.Drawing.Size(170, 20)
        Me.ctxtCelular.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ctxtCelular, "Celular")
        'Label9
        Me.Label9.Location = New System.Drawing.Point(254, 291)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 20)
        Me.Label9.TabIndex = 111
        Me.Label9.Text = "Celular"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label4
        Me.Label4.Location = New System.Drawing.Point(185, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 20)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "Categoría"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label4, "Número")
        'ctxtEstado
        Me.ctxtEstado.Location = New System.Drawing.Point(7, 254)
        Me.ctxtEstado.MaxLength = 80
        Me.ctxtEstado.Name = "ctxtEstado"
        Me.ctxtEstado.Size = New System.Drawing.Size(417, 20)
        Me.ctxtEstado.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.ctxtEstado, "Estado")
        'ctxtCiudad
        Me.ctxtCiudad.Location = New System.Drawing.Point(7, 210)
        Me.ctxtCiudad.MaxLength = 80
        Me.ctxtCiudad.Name = "ctxtCiudad"
        Me.ctxtCiudad.Size = New System.Drawing.Size(354, 20)
        Me.ctxtCiudad.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ctxtCiudad, "Cidad")
        'Label8
        Me.Label8.Location = New System.Drawing.Point(7, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 20)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Estado"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblDias
        Me.lblDias.Location = New System.Drawing.Point(384, 463)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(40, 20)
        Me.lblDias.TabIndex = 106
        Me.lblDias.Text = "125"
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDias, "Días de antigüedad")
        'Label6
        Me.Label6.Location = New System.Drawing.Point(384, 447)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Días"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label6, "Días")
        'lblEdad
        Me.lblEdad.Location = New System.Drawing.Point(256, 463)
        Me.lblEdad.Name = "lblEdad"
        Me.lblEdad.Size = New System.Drawing.Size(40, 20)
        Me.lblEdad.TabIndex = 104
        Me.lblEdad.Text = "30"
        Me.lblEdad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblEdad, "Edad")
        'Label5
        Me.Label5.Location = New System.Drawing.Point(256, 447)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Edad"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label2
        Me.Label2.Location = New System.Drawing.Point(88, 447)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "Estado civil"
        'Label1
        Me.Label1.Location = New System.Drawing.Point(8, 447)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Sexo"
        'lblGrupo
        Me.lblGrupo.Location = New System.Drawing.Point(45, 400)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(379, 20)
        Me.lblGrupo.TabIndex = 73
        Me.lblGrupo.Text = "GRUPO"
        Me.lblGrupo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblGrupo, "Nombre del grupo")
        'cmbCat
        Me.cmbCat.AutoCompleteCustomSource.AddRange(New String() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCat.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbCat.Location = New System.Drawing.Point(188, 33)
        Me.cmbCat.Name = "cmbCat"
        Me.cmbCat.Size = New System.Drawing.Size(32, 21)
        Me.cmbCat.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbCat, "Tipo: Cliente Vip o Certificado")
        'Label7
        Me.Label7.Location = New System.Drawing.Point(7, 380)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 20)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "Grupo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ctxtClaveGrupo
        Me.ctxtClaveGrupo.ContextMenu = Me.cmnGpo
        Me.ctxtClaveGrupo.Location = New System.Drawing.Point(7, 401)
        Me.ctxtClaveGrupo.MaxLength = 3
        Me.ctxtClaveGrupo.Name = "ctxtClaveGrupo"
        Me.ctxtClaveGrupo.Size = New System.Drawing.Size(32, 20)
        Me.ctxtClaveGrupo.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ctxtClaveGrupo, "Grupo")
        'CmbEdoCivil
        Me.CmbEdoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEdoCivil.Items.AddRange(New Object() {"Soltero", "Casado", "Viudo", "Divorciado", "Unión libre"})
        Me.CmbEdoCivil.Location = New System.Drawing.Point(88, 463)
        Me.CmbEdoCivil.Name = "CmbEdoCivil"
        Me.CmbEdoCivil.Size = New System.Drawing.Size(80, 21)
        Me.CmbEdoCivil.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.CmbEdoCivil, "Estado civil")
        'ctxtEmail
        Me.ctxtEmail.Location = New System.Drawing.Point(7, 357)
        Me.ctxtEmail.MaxLength = 80
        Me.ctxtEmail.Name = "ctxtEmail"
        Me.ctxtEmail.Size = New System.Drawing.Size(417, 20)
        Me.ctxtEmail.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.ctxtEmail, "Correo electrónico")
        'ctxtTelefono
        Me.ctxtTelefono.Location = New System.Drawing.Point(7, 311)
        Me.ctxtTelefono.MaxLength = 80
        Me.ctxtTelefono.Name = "ctxtTelefono"
        Me.ctxtTelefono.Size = New System.Drawing.Size(174, 20)
        Me.ctxtTelefono.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.ctxtTelefono, "Telefono")
        'ctxtCp
        Me.ctxtCp.Location = New System.Drawing.Point(378, 210)
        Me.ctxtCp.MaxLength = 5
        Me.ctxtCp.Name = "ctxtCp"
        Me.ctxtCp.Size = New System.Drawing.Size(46, 20)
        Me.ctxtCp.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.ctxtCp, "Código postal")
        'ctxtColonia
        Me.ctxtColonia.Location = New System.Drawing.Point(7, 166)
        Me.ctxtColonia.MaxLength = 80
        Me.ctxtColonia.Name = "ctxtColonia"
        Me.ctxtColonia.Size = New System.Drawing.Size(417, 20)
        Me.ctxtColonia.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.ctxtColonia, "Colonia")
        'ctxtDomicilio
        Me.ctxtDomicilio.Location = New System.Drawing.Point(7, 122)
        Me.ctxtDomicilio.MaxLength = 80
        Me.ctxtDomicilio.Name = "ctxtDomicilio"
        Me.ctxtDomicilio.Size = New System.Drawing.Size(417, 20)
        Me.ctxtDomicilio.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ctxtDomicilio, "Domicilio")
        'ctxtNombre
        Me.ctxtNombre.Location = New System.Drawing.Point(7, 78)
        Me.ctxtNombre.MaxLength = 80
        Me.ctxtNombre.Name = "ctxtNombre"
        Me.ctxtNombre.Size = New System.Drawing.Size(417, 20)
        Me.ctxtNombre.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.ctxtNombre, "Nombre del cliente Vip o Certificado")
        'GroupBox4
        Me.GroupBox4.Location = New System.Drawing.Point(7, 430)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(417, 8)
        Me.GroupBox4.TabIndex = 62
        Me.GroupBox4.TabStop = False
        'GroupBox3
        Me.GroupBox3.Location = New System.Drawing.Point(7, 280)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(417, 8)
        Me.GroupBox3.TabIndex = 61
        Me.GroupBox3.TabStop = False
        'Label3
        Me.Label3.Location = New System.Drawing.Point(7, 334)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 20)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "E-mail"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cmbSexo
        Me.cmbSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSexo.Items.AddRange(New Object() {"Hombre", "Mujer"})
        Me.cmbSexo.Location = New System.Drawing.Point(8, 463)
        Me.cmbSexo.Name = "cmbSexo"
        Me.cmbSexo.Size = New System.Drawing.Size(80, 21)
        Me.cmbSexo.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmbSexo, "Sexo")
        'Label20
        Me.Label20.Location = New System.Drawing.Point(378, 189)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 20)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Cp"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label21
        Me.Label21.Location = New System.Drawing.Point(7, 189)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 20)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "Ciudad"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label22
        Me.Label22.Location = New System.Drawing.Point(7, 291)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 20)
        Me.Label22.TabIndex = 33
        Me.Label22.Text = "Teléfono"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label23
        Me.Label23.Location = New System.Drawing.Point(7, 145)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 20)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "Colonia"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label24
        Me.Label24.Location = New System.Drawing.Point(7, 101)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 20)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Domicilio"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label25
        Me.Label25.Location = New System.Drawing.Point(7, 57)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 20)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "Nombre"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label26
        Me.Label26.Location = New System.Drawing.Point(7, 13)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 20)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "Número"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label26, "Número")
        'txtClaveVip
        Me.txtClaveVip.ContextMenu = Me.cmnVip
        Me.txtClaveVip.Location = New System.Drawing.Point(7, 34)
        Me.txtClaveVip.MaxLength = 40
        Me.txtClaveVip.Name = "txtClaveVip"
        Me.txtClaveVip.Size = New System.Drawing.Size(107, 20)
        Me.txtClaveVip.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtClaveVip, "Clave de cliente Vip")
        'cmnVip
        Me.cmnVip.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuVip})
        'Label11
        Me.Label11.Location = New System.Drawing.Point(168, 447)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Fec Nacimiento"
        Me.ToolTip1.SetToolTip(Me.Label11, "Fecha de nacimiento")
        'dtpFechaNac
        Me.dtpFechaNac.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaNac.Location = New System.Drawing.Point(168, 463)
        Me.dtpFechaNac.Name = "dtpFechaNac"
        Me.dtpFechaNac.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaNac.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.dtpFechaNac, "Fecha de nacimiento")
        Me.dtpFechaNac.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        'Label12
        Me.Label12.Location = New System.Drawing.Point(296, 447)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Fecha de alta"
        Me.ToolTip1.SetToolTip(Me.Label12, "Fecha de alta")
        'dtpFechaAlta
        Me.dtpFechaAlta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaAlta.Location = New System.Drawing.Point(296, 463)
        Me.dtpFechaAlta.Name = "dtpFechaAlta"
        Me.dtpFechaAlta.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaAlta.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.dtpFechaAlta, "Fecha de alta")
        Me.dtpFechaAlta.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        'lblReg
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReg.Location = New System.Drawing.Point(845, 511)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(40, 16)
        Me.lblReg.TabIndex = 107
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Registros")
        'nudMax
        Me.nudMax.Location = New System.Drawing.Point(464, 519)
        Me.nudMax.Name = "nudMax"
        Me.nudMax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudMax.Size = New System.Drawing.Size(41, 20)
        Me.nudMax.TabIndex = 150
        Me.ToolTip1.SetToolTip(Me.nudMax, "Certificados")
        Me.nudMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMax.Visible = False
        'btnAltAut
        Me.btnAltAut.BackgroundImage = CType(resources.GetObject("btnAltAut.BackgroundImage"), System.Drawing.Image)
        Me.btnAltAut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAltAut.Location = New System.Drawing.Point(511, 515)
        Me.btnAltAut.Name = "btnAltAut"
        Me.btnAltAut.Size = New System.Drawing.Size(48, 30)
        Me.btnAltAut.TabIndex = 151
        Me.btnAltAut.Text = "Alta"
        Me.ToolTip1.SetToolTip(Me.btnAltAut, "Alta automática de certificados")
        Me.btnAltAut.UseVisualStyleBackColor = True
        Me.btnAltAut.Visible = False
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Location = New System.Drawing.Point(454, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 462)
        Me.GroupBox1.TabIndex = 79
        Me.GroupBox1.TabStop = False
        'grdCli
        Me.grdCli.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCli.CaptionForeColor = System.Drawing.Color.White
        Me.grdCli.CaptionVisible = False
        Me.grdCli.DataMember = ""
        Me.grdCli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCli.Location = New System.Drawing.Point(8, 13)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.Size = New System.Drawing.Size(423, 443)
        Me.grdCli.TabIndex = 57
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        'DataGridTableStyle1
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cve, Me.Nombre})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridTableStyle1.MappingName = "tabCli"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        'Cve
        Me.Cve.Format = ""
        Me.Cve.FormatInfo = Nothing
        Me.Cve.HeaderText = "Clave"
        Me.Cve.MappingName = "aCve"
        Me.Cve.NullText = ""
        Me.Cve.ReadOnly = True
        Me.Cve.Width = 110
        'Nombre
        Me.Nombre.Format = ""
        Me.Nombre.FormatInfo = Nothing
        Me.Nombre.HeaderText = "Nombre del cliente"
        Me.Nombre.MappingName = "aNom"
        Me.Nombre.NullText = ""
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 298
        'ToolStrip1
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.GuardarToolStripButton, Me.CortarToolStripButton, Me.ToolStripSeparator3, Me.EnviarToolStripButton, Me.CrearToolStripButton, Me.ImportarToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(901, 44)
        Me.ToolStrip1.TabIndex = 160
        Me.ToolStrip1.Text = "ToolStrip1"
        'NuevoToolStripButton
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(46, 41)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        Me.NuevoToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'GuardarToolStripButton
        Me.GuardarToolStripButton.Image = CType(resources.GetObject("GuardarToolStripButton.Image"), System.Drawing.Image)
        Me.GuardarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GuardarToolStripButton.Name = "GuardarToolStripButton"
        Me.GuardarToolStripButton.Size = New System.Drawing.Size(53, 41)
        Me.GuardarToolStripButton.Text = "&Guardar"
        Me.GuardarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'CortarToolStripButton
        Me.CortarToolStripButton.Image = CType(resources.GetObject("CortarToolStripButton.Image"), System.Drawing.Image)
        Me.CortarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CortarToolStripButton.Name = "CortarToolStripButton"
        Me.CortarToolStripButton.Size = New System.Drawing.Size(43, 41)
        Me.CortarToolStripButton.Text = "&Borrar"
        Me.CortarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        'EnviarToolStripButton
        Me.EnviarToolStripButton.Image = CType(resources.GetObject("EnviarToolStripButton.Image"), System.Drawing.Image)
        Me.EnviarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EnviarToolStripButton.Name = "EnviarToolStripButton"
        Me.EnviarToolStripButton.Size = New System.Drawing.Size(43, 41)
        Me.EnviarToolStripButton.Text = "&Enviar"
        Me.EnviarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.EnviarToolStripButton.ToolTipText = "Enviar QRCode por correo electrónico"
        'CrearToolStripButton
        Me.CrearToolStripButton.Image = CType(resources.GetObject("CrearToolStripButton.Image"), System.Drawing.Image)
        Me.CrearToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CrearToolStripButton.Name = "CrearToolStripButton"
        Me.CrearToolStripButton.Size = New System.Drawing.Size(39, 41)
        Me.CrearToolStripButton.Text = "&Crear"
        Me.CrearToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CrearToolStripButton.ToolTipText = "Crear nueva tarjeta de puntos"
        'ImportarToolStripButton1
        Me.ImportarToolStripButton1.Image = CType(resources.GetObject("ImportarToolStripButton1.Image"), System.Drawing.Image)
        Me.ImportarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarToolStripButton1.Name = "ImportarToolStripButton1"
        Me.ImportarToolStripButton1.Size = New System.Drawing.Size(57, 41)
        Me.ImportarToolStripButton1.Text = "Importar"
        Me.ImportarToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ImportarToolStripButton1.ToolTipText = "Importar clientes"
        Me.ImportarToolStripButton1.Visible = False
        'PicLogo
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(9, 562)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 200
        Me.PicLogo.TabStop = False
        'frmRec_AltaClientes
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(901, 593)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnAltAut)
        Me.Controls.Add(Me.nudMax)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRec_AltaClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Recompensas - Alta de clientes"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
