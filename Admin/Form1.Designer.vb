Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.C1Ribbon1 = New C1.Win.C1Ribbon.C1Ribbon
        Me.RibbonApplicationMenu1 = New C1.Win.C1Ribbon.RibbonApplicationMenu
        Me.RibbonConfigToolBar1 = New C1.Win.C1Ribbon.RibbonConfigToolBar
        Me.RibbonQat1 = New C1.Win.C1Ribbon.RibbonQat
        Me.RibbonTab2 = New C1.Win.C1Ribbon.RibbonTab
        Me.RibbonGroup1 = New C1.Win.C1Ribbon.RibbonGroup
        Me.RibbonTab1 = New C1.Win.C1Ribbon.RibbonTab
        Me.GroupAdministracionUsuarios1 = New C1.Win.C1Ribbon.RibbonGroup
        Me.Altas2 = New C1.Win.C1Ribbon.RibbonButton
        Me.Bajas2 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonButton12 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonButton6 = New C1.Win.C1Ribbon.RibbonButton
        Me.Usuarios = New C1.Win.C1Ribbon.RibbonTab
        Me.GroupAdministracionUsuarios = New C1.Win.C1Ribbon.RibbonGroup
        Me.Altas = New C1.Win.C1Ribbon.RibbonButton
        Me.Bajas = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonButton1 = New C1.Win.C1Ribbon.RibbonButton
        Me.GroupVistas = New C1.Win.C1Ribbon.RibbonGroup
        Me.RibbonButton2 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonButton3 = New C1.Win.C1Ribbon.RibbonButton
        Me.Sistemas = New C1.Win.C1Ribbon.RibbonTab
        Me.AdministracionSistemas = New C1.Win.C1Ribbon.RibbonGroup
        Me.Altas1 = New C1.Win.C1Ribbon.RibbonButton
        Me.Bajas1 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonButton7 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonButton21 = New C1.Win.C1Ribbon.RibbonButton
        Me.Permisos = New C1.Win.C1Ribbon.RibbonTab
        Me.RibbonGroup3 = New C1.Win.C1Ribbon.RibbonGroup
        Me.RibbonButton4 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonButton41 = New C1.Win.C1Ribbon.RibbonButton
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBoxAltasUsuarios = New System.Windows.Forms.GroupBox()
        Me.ComboBoxGrupoUsuario = New System.Windows.Forms.ComboBox()
        Me.Grupo = New System.Windows.Forms.Label()
        Me.ButtonCancelarAltaUsuario = New System.Windows.Forms.Button()
        Me.ButtonAceptarAltaUsuario = New System.Windows.Forms.Button()
        Me.InputRePassword = New System.Windows.Forms.TextBox()
        Me.RePassword = New System.Windows.Forms.Label()
        Me.InputPassword = New System.Windows.Forms.TextBox()
        Me.Password = New System.Windows.Forms.Label()
        Me.InputUsuario = New System.Windows.Forms.TextBox()
        Me.NombreUsuario = New System.Windows.Forms.Label()
        Me.GroupBoxVistaSistemas = New System.Windows.Forms.GroupBox()
        Me.C1TrueDBGridVistaSistemas = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GroupBoxVistaUsuarios = New System.Windows.Forms.GroupBox()
        Me.C1TrueDBGridVistaUsuarios = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GroupBoxVistaGrupos = New System.Windows.Forms.GroupBox()
        Me.C1TrueDBGrid1 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GroupBoxActualizarSistema = New System.Windows.Forms.GroupBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBoxActualizacionGrupo = New System.Windows.Forms.GroupBox()
        Me.ComboBoxActualizaGrupo = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TextBoxActualizaGrupo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBoxAltaGrupo = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBoxNombreGrupo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBoxVistaUsuarioxGrupo = New System.Windows.Forms.GroupBox()
        Me.ComboBoxVistaxGruposUsuario = New System.Windows.Forms.ComboBox()
        Me.C1TrueDBGridVistaUsuariosxGrupo = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GroupBoxBajaSistema = New System.Windows.Forms.GroupBox()
        Me.ComboBoxBajaSistema = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.GroupBoxBajaGrupo = New System.Windows.Forms.GroupBox()
        Me.ComboBoxBajaGrupo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBoxBajasUsuarios = New System.Windows.Forms.GroupBox()
        Me.ComboBoxBajaUsuario = New System.Windows.Forms.ComboBox()
        Me.LabelBajaUsuarios = New System.Windows.Forms.Label()
        Me.ButtonCancelarBajaUsuario = New System.Windows.Forms.Button()
        Me.ButtonAceptarBajaUsuario = New System.Windows.Forms.Button()
        Me.GroupBoxAltaSistema = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TextBoxAltaSistema = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBoxPermisosEmpresa = New System.Windows.Forms.GroupBox()
        Me.cmdSelectE = New System.Windows.Forms.Button()
        Me.cmbGrupoE = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.dgvPEmpresa = New System.Windows.Forms.DataGridView()
        Me.cmdConfiguraE = New System.Windows.Forms.Button()
        Me.cmbSistemaE = New System.Windows.Forms.ComboBox()
        Me.cmbUsuarioE = New System.Windows.Forms.ComboBox()
        Me.GroupBoxActualizarUsuarios = New System.Windows.Forms.GroupBox()
        Me.ComboBoxActualizarGrupo = New System.Windows.Forms.ComboBox()
        Me.ComboBoxActualizarUsuario = New System.Windows.Forms.ComboBox()
        Me.LabelActualizarGrupo = New System.Windows.Forms.Label()
        Me.ButtonCancelarActualizarUsuario = New System.Windows.Forms.Button()
        Me.ButtonAceptarActualizarUsuario = New System.Windows.Forms.Button()
        Me.TextBoxActualizarRePassword = New System.Windows.Forms.TextBox()
        Me.LabelActualizarRePassword = New System.Windows.Forms.Label()
        Me.TextBoxActualizarPassword = New System.Windows.Forms.TextBox()
        Me.LabelActualizarPassword = New System.Windows.Forms.Label()
        Me.LabelActualizarUsuario = New System.Windows.Forms.Label()
        Me.GroupBoxPermisosUsuario = New System.Windows.Forms.GroupBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonConfigurarPermisos = New System.Windows.Forms.Button()
        Me.ComboBoxPermisoSistema = New System.Windows.Forms.ComboBox()
        Me.ComboBoxPermisoUsuarios = New System.Windows.Forms.ComboBox()
        Me.UsuarioBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GrupoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UsuarioBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtIdEmprGrupo = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtIdEmprGrupoA = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblSucursalGpo = New System.Windows.Forms.Label()
        Me.chkSiSucursalesEmp = New System.Windows.Forms.CheckBox()
        Me.chkSiSucursales = New System.Windows.Forms.CheckBox()
        Me.chkSiSucursalesA = New System.Windows.Forms.CheckBox()
        CType(Me.C1Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBoxAltasUsuarios.SuspendLayout()
        Me.GroupBoxVistaSistemas.SuspendLayout()
        CType(Me.C1TrueDBGridVistaSistemas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxVistaUsuarios.SuspendLayout()
        CType(Me.C1TrueDBGridVistaUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxVistaGrupos.SuspendLayout()
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxActualizarSistema.SuspendLayout()
        Me.GroupBoxActualizacionGrupo.SuspendLayout()
        Me.GroupBoxAltaGrupo.SuspendLayout()
        Me.GroupBoxVistaUsuarioxGrupo.SuspendLayout()
        CType(Me.C1TrueDBGridVistaUsuariosxGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxBajaSistema.SuspendLayout()
        Me.GroupBoxBajaGrupo.SuspendLayout()
        Me.GroupBoxBajasUsuarios.SuspendLayout()
        Me.GroupBoxAltaSistema.SuspendLayout()
        Me.GroupBoxPermisosEmpresa.SuspendLayout()
        CType(Me.dgvPEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxActualizarUsuarios.SuspendLayout()
        Me.GroupBoxPermisosUsuario.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsuarioBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrupoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsuarioBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Ribbon1
        '
        Me.C1Ribbon1.ApplicationMenuHolder = Me.RibbonApplicationMenu1
        Me.C1Ribbon1.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.C1Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.C1Ribbon1.Name = "C1Ribbon1"
        Me.C1Ribbon1.QatHolder = Me.RibbonQat1
        Me.C1Ribbon1.Size = New System.Drawing.Size(1619, 156)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab2)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab1)
        Me.C1Ribbon1.Tabs.Add(Me.Usuarios)
        Me.C1Ribbon1.Tabs.Add(Me.Sistemas)
        Me.C1Ribbon1.Tabs.Add(Me.Permisos)
        '
        'RibbonApplicationMenu1
        '
        Me.RibbonApplicationMenu1.LargeImage = CType(resources.GetObject("RibbonApplicationMenu1.LargeImage"), System.Drawing.Image)
        Me.RibbonApplicationMenu1.Name = "RibbonApplicationMenu1"
        '
        'RibbonConfigToolBar1
        '
        Me.RibbonConfigToolBar1.Name = "RibbonConfigToolBar1"
        '
        'RibbonQat1
        '
        Me.RibbonQat1.Name = "RibbonQat1"
        '
        'RibbonTab2
        '
        Me.RibbonTab2.Groups.Add(Me.RibbonGroup1)
        Me.RibbonTab2.Name = "RibbonTab2"
        Me.RibbonTab2.Text = "Tab"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.Text = "Group"
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Groups.Add(Me.GroupAdministracionUsuarios1)
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Text = "Grupos"
        '
        'GroupAdministracionUsuarios1
        '
        Me.GroupAdministracionUsuarios1.Items.Add(Me.Altas2)
        Me.GroupAdministracionUsuarios1.Items.Add(Me.Bajas2)
        Me.GroupAdministracionUsuarios1.Items.Add(Me.RibbonButton12)
        Me.GroupAdministracionUsuarios1.Items.Add(Me.RibbonButton6)
        Me.GroupAdministracionUsuarios1.Name = "GroupAdministracionUsuarios1"
        Me.GroupAdministracionUsuarios1.Text = "Administración de Grupos"
        '
        'Altas2
        '
        Me.Altas2.LargeImage = CType(resources.GetObject("Altas2.LargeImage"), System.Drawing.Image)
        Me.Altas2.Name = "Altas2"
        Me.Altas2.SmallImage = CType(resources.GetObject("Altas2.SmallImage"), System.Drawing.Image)
        Me.Altas2.Text = "Altas"
        Me.Altas2.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'Bajas2
        '
        Me.Bajas2.LargeImage = CType(resources.GetObject("Bajas2.LargeImage"), System.Drawing.Image)
        Me.Bajas2.Name = "Bajas2"
        Me.Bajas2.SmallImage = CType(resources.GetObject("Bajas2.SmallImage"), System.Drawing.Image)
        Me.Bajas2.Text = "Bajas"
        Me.Bajas2.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonButton12
        '
        Me.RibbonButton12.LargeImage = CType(resources.GetObject("RibbonButton12.LargeImage"), System.Drawing.Image)
        Me.RibbonButton12.Name = "RibbonButton12"
        Me.RibbonButton12.SmallImage = CType(resources.GetObject("RibbonButton12.SmallImage"), System.Drawing.Image)
        Me.RibbonButton12.Text = "Actualizar"
        Me.RibbonButton12.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonButton6
        '
        Me.RibbonButton6.LargeImage = CType(resources.GetObject("RibbonButton6.LargeImage"), System.Drawing.Image)
        Me.RibbonButton6.Name = "RibbonButton6"
        Me.RibbonButton6.SmallImage = CType(resources.GetObject("RibbonButton6.SmallImage"), System.Drawing.Image)
        Me.RibbonButton6.Text = "Ver"
        Me.RibbonButton6.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'Usuarios
        '
        Me.Usuarios.Groups.Add(Me.GroupAdministracionUsuarios)
        Me.Usuarios.Groups.Add(Me.GroupVistas)
        Me.Usuarios.Name = "Usuarios"
        Me.Usuarios.Text = "Usuarios"
        '
        'GroupAdministracionUsuarios
        '
        Me.GroupAdministracionUsuarios.Items.Add(Me.Altas)
        Me.GroupAdministracionUsuarios.Items.Add(Me.Bajas)
        Me.GroupAdministracionUsuarios.Items.Add(Me.RibbonButton1)
        Me.GroupAdministracionUsuarios.Name = "GroupAdministracionUsuarios"
        Me.GroupAdministracionUsuarios.Text = "Administración de Usuarios"
        '
        'Altas
        '
        Me.Altas.LargeImage = CType(resources.GetObject("Altas.LargeImage"), System.Drawing.Image)
        Me.Altas.Name = "Altas"
        Me.Altas.SmallImage = CType(resources.GetObject("Altas.SmallImage"), System.Drawing.Image)
        Me.Altas.Text = "Altas"
        Me.Altas.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'Bajas
        '
        Me.Bajas.LargeImage = CType(resources.GetObject("Bajas.LargeImage"), System.Drawing.Image)
        Me.Bajas.Name = "Bajas"
        Me.Bajas.SmallImage = CType(resources.GetObject("Bajas.SmallImage"), System.Drawing.Image)
        Me.Bajas.Text = "Bajas"
        Me.Bajas.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonButton1
        '
        Me.RibbonButton1.LargeImage = CType(resources.GetObject("RibbonButton1.LargeImage"), System.Drawing.Image)
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.RibbonButton1.SmallImage = CType(resources.GetObject("RibbonButton1.SmallImage"), System.Drawing.Image)
        Me.RibbonButton1.Text = "Actualizar"
        Me.RibbonButton1.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'GroupVistas
        '
        Me.GroupVistas.Items.Add(Me.RibbonButton2)
        Me.GroupVistas.Items.Add(Me.RibbonButton3)
        Me.GroupVistas.Name = "GroupVistas"
        Me.GroupVistas.Text = "Vistas"
        '
        'RibbonButton2
        '
        Me.RibbonButton2.LargeImage = CType(resources.GetObject("RibbonButton2.LargeImage"), System.Drawing.Image)
        Me.RibbonButton2.Name = "RibbonButton2"
        Me.RibbonButton2.SmallImage = CType(resources.GetObject("RibbonButton2.SmallImage"), System.Drawing.Image)
        Me.RibbonButton2.Text = "Ver Todos"
        Me.RibbonButton2.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonButton3
        '
        Me.RibbonButton3.LargeImage = CType(resources.GetObject("RibbonButton3.LargeImage"), System.Drawing.Image)
        Me.RibbonButton3.Name = "RibbonButton3"
        Me.RibbonButton3.SmallImage = CType(resources.GetObject("RibbonButton3.SmallImage"), System.Drawing.Image)
        Me.RibbonButton3.Text = "Ver x Grupos"
        Me.RibbonButton3.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'Sistemas
        '
        Me.Sistemas.Groups.Add(Me.AdministracionSistemas)
        Me.Sistemas.Name = "Sistemas"
        Me.Sistemas.Text = "Sistemas"
        '
        'AdministracionSistemas
        '
        Me.AdministracionSistemas.Items.Add(Me.Altas1)
        Me.AdministracionSistemas.Items.Add(Me.Bajas1)
        Me.AdministracionSistemas.Items.Add(Me.RibbonButton7)
        Me.AdministracionSistemas.Items.Add(Me.RibbonButton21)
        Me.AdministracionSistemas.Name = "AdministracionSistemas"
        Me.AdministracionSistemas.Text = "Administración de Sistemas"
        '
        'Altas1
        '
        Me.Altas1.LargeImage = CType(resources.GetObject("Altas1.LargeImage"), System.Drawing.Image)
        Me.Altas1.Name = "Altas1"
        Me.Altas1.SmallImage = CType(resources.GetObject("Altas1.SmallImage"), System.Drawing.Image)
        Me.Altas1.Text = "Altas"
        Me.Altas1.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'Bajas1
        '
        Me.Bajas1.LargeImage = CType(resources.GetObject("Bajas1.LargeImage"), System.Drawing.Image)
        Me.Bajas1.Name = "Bajas1"
        Me.Bajas1.SmallImage = CType(resources.GetObject("Bajas1.SmallImage"), System.Drawing.Image)
        Me.Bajas1.Text = "Bajas"
        Me.Bajas1.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonButton7
        '
        Me.RibbonButton7.LargeImage = CType(resources.GetObject("RibbonButton7.LargeImage"), System.Drawing.Image)
        Me.RibbonButton7.Name = "RibbonButton7"
        Me.RibbonButton7.SmallImage = CType(resources.GetObject("RibbonButton7.SmallImage"), System.Drawing.Image)
        Me.RibbonButton7.Text = "Actualizar"
        Me.RibbonButton7.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonButton21
        '
        Me.RibbonButton21.LargeImage = CType(resources.GetObject("RibbonButton21.LargeImage"), System.Drawing.Image)
        Me.RibbonButton21.Name = "RibbonButton21"
        Me.RibbonButton21.SmallImage = CType(resources.GetObject("RibbonButton21.SmallImage"), System.Drawing.Image)
        Me.RibbonButton21.Text = "Ver"
        Me.RibbonButton21.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'Permisos
        '
        Me.Permisos.Groups.Add(Me.RibbonGroup3)
        Me.Permisos.Name = "Permisos"
        Me.Permisos.Text = "Permisos"
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.Items.Add(Me.RibbonButton4)
        Me.RibbonGroup3.Items.Add(Me.RibbonButton41)
        Me.RibbonGroup3.Name = "RibbonGroup3"
        Me.RibbonGroup3.Text = "Administración de Permisos"
        '
        'RibbonButton4
        '
        Me.RibbonButton4.LargeImage = CType(resources.GetObject("RibbonButton4.LargeImage"), System.Drawing.Image)
        Me.RibbonButton4.Name = "RibbonButton4"
        Me.RibbonButton4.SmallImage = CType(resources.GetObject("RibbonButton4.SmallImage"), System.Drawing.Image)
        Me.RibbonButton4.Text = "Permisos por Componente"
        Me.RibbonButton4.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonButton41
        '
        Me.RibbonButton41.LargeImage = CType(resources.GetObject("RibbonButton41.LargeImage"), System.Drawing.Image)
        Me.RibbonButton41.Name = "RibbonButton41"
        Me.RibbonButton41.SmallImage = CType(resources.GetObject("RibbonButton41.SmallImage"), System.Drawing.Image)
        Me.RibbonButton41.Text = "Permisos por Empresa"
        Me.RibbonButton41.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxAltasUsuarios)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxVistaSistemas)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxVistaUsuarios)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxVistaGrupos)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxActualizarSistema)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxActualizacionGrupo)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxAltaGrupo)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxVistaUsuarioxGrupo)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxBajaSistema)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxBajaGrupo)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxBajasUsuarios)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxAltaSistema)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxPermisosEmpresa)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxActualizarUsuarios)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBoxPermisosUsuario)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 155)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1621, 935)
        Me.FlowLayoutPanel1.TabIndex = 12
        '
        'GroupBoxAltasUsuarios
        '
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.ComboBoxGrupoUsuario)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.Grupo)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.ButtonCancelarAltaUsuario)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.ButtonAceptarAltaUsuario)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.InputRePassword)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.RePassword)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.InputPassword)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.Password)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.InputUsuario)
        Me.GroupBoxAltasUsuarios.Controls.Add(Me.NombreUsuario)
        Me.GroupBoxAltasUsuarios.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxAltasUsuarios.Name = "GroupBoxAltasUsuarios"
        Me.GroupBoxAltasUsuarios.Size = New System.Drawing.Size(251, 251)
        Me.GroupBoxAltasUsuarios.TabIndex = 26
        Me.GroupBoxAltasUsuarios.TabStop = False
        Me.GroupBoxAltasUsuarios.Text = "Alta de Usuario"
        Me.GroupBoxAltasUsuarios.Visible = False
        '
        'ComboBoxGrupoUsuario
        '
        Me.ComboBoxGrupoUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxGrupoUsuario.FormattingEnabled = True
        Me.ComboBoxGrupoUsuario.Location = New System.Drawing.Point(19, 179)
        Me.ComboBoxGrupoUsuario.Name = "ComboBoxGrupoUsuario"
        Me.ComboBoxGrupoUsuario.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxGrupoUsuario.TabIndex = 9
        '
        'Grupo
        '
        Me.Grupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grupo.AutoSize = True
        Me.Grupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grupo.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Grupo.Location = New System.Drawing.Point(16, 160)
        Me.Grupo.Name = "Grupo"
        Me.Grupo.Size = New System.Drawing.Size(45, 16)
        Me.Grupo.TabIndex = 8
        Me.Grupo.Text = "Grupo"
        '
        'ButtonCancelarAltaUsuario
        '
        Me.ButtonCancelarAltaUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancelarAltaUsuario.Location = New System.Drawing.Point(143, 215)
        Me.ButtonCancelarAltaUsuario.Name = "ButtonCancelarAltaUsuario"
        Me.ButtonCancelarAltaUsuario.Size = New System.Drawing.Size(81, 24)
        Me.ButtonCancelarAltaUsuario.TabIndex = 7
        Me.ButtonCancelarAltaUsuario.Text = "Cancelar"
        Me.ButtonCancelarAltaUsuario.UseVisualStyleBackColor = True
        '
        'ButtonAceptarAltaUsuario
        '
        Me.ButtonAceptarAltaUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAceptarAltaUsuario.Location = New System.Drawing.Point(43, 215)
        Me.ButtonAceptarAltaUsuario.Name = "ButtonAceptarAltaUsuario"
        Me.ButtonAceptarAltaUsuario.Size = New System.Drawing.Size(81, 24)
        Me.ButtonAceptarAltaUsuario.TabIndex = 6
        Me.ButtonAceptarAltaUsuario.Text = "Aceptar"
        Me.ButtonAceptarAltaUsuario.UseVisualStyleBackColor = True
        '
        'InputRePassword
        '
        Me.InputRePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputRePassword.Location = New System.Drawing.Point(19, 137)
        Me.InputRePassword.Name = "InputRePassword"
        Me.InputRePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.InputRePassword.Size = New System.Drawing.Size(206, 20)
        Me.InputRePassword.TabIndex = 5
        '
        'RePassword
        '
        Me.RePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RePassword.AutoSize = True
        Me.RePassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RePassword.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RePassword.Location = New System.Drawing.Point(16, 118)
        Me.RePassword.Name = "RePassword"
        Me.RePassword.Size = New System.Drawing.Size(133, 16)
        Me.RePassword.TabIndex = 4
        Me.RePassword.Text = "Confirma Contraseña"
        '
        'InputPassword
        '
        Me.InputPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputPassword.Location = New System.Drawing.Point(19, 95)
        Me.InputPassword.Name = "InputPassword"
        Me.InputPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.InputPassword.Size = New System.Drawing.Size(206, 20)
        Me.InputPassword.TabIndex = 3
        '
        'Password
        '
        Me.Password.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Password.AutoSize = True
        Me.Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Password.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Password.Location = New System.Drawing.Point(16, 76)
        Me.Password.Name = "Password"
        Me.Password.Size = New System.Drawing.Size(77, 16)
        Me.Password.TabIndex = 2
        Me.Password.Text = "Contraseña"
        '
        'InputUsuario
        '
        Me.InputUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputUsuario.Location = New System.Drawing.Point(19, 53)
        Me.InputUsuario.Name = "InputUsuario"
        Me.InputUsuario.Size = New System.Drawing.Size(206, 20)
        Me.InputUsuario.TabIndex = 1
        '
        'NombreUsuario
        '
        Me.NombreUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NombreUsuario.AutoSize = True
        Me.NombreUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombreUsuario.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.NombreUsuario.Location = New System.Drawing.Point(16, 34)
        Me.NombreUsuario.Name = "NombreUsuario"
        Me.NombreUsuario.Size = New System.Drawing.Size(126, 16)
        Me.NombreUsuario.TabIndex = 0
        Me.NombreUsuario.Text = "Nombre de Usuario"
        '
        'GroupBoxVistaSistemas
        '
        Me.GroupBoxVistaSistemas.Controls.Add(Me.C1TrueDBGridVistaSistemas)
        Me.GroupBoxVistaSistemas.Location = New System.Drawing.Point(260, 3)
        Me.GroupBoxVistaSistemas.Name = "GroupBoxVistaSistemas"
        Me.GroupBoxVistaSistemas.Size = New System.Drawing.Size(251, 156)
        Me.GroupBoxVistaSistemas.TabIndex = 22
        Me.GroupBoxVistaSistemas.TabStop = False
        Me.GroupBoxVistaSistemas.Text = "Datos del Sistema"
        Me.GroupBoxVistaSistemas.Visible = False
        '
        'C1TrueDBGridVistaSistemas
        '
        Me.C1TrueDBGridVistaSistemas.Caption = "Sistemas"
        Me.C1TrueDBGridVistaSistemas.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGridVistaSistemas.Images.Add(CType(resources.GetObject("C1TrueDBGridVistaSistemas.Images"), System.Drawing.Image))
        Me.C1TrueDBGridVistaSistemas.Location = New System.Drawing.Point(19, 34)
        Me.C1TrueDBGridVistaSistemas.Name = "C1TrueDBGridVistaSistemas"
        Me.C1TrueDBGridVistaSistemas.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGridVistaSistemas.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGridVistaSistemas.PreviewInfo.ZoomFactor = 75.0R
        Me.C1TrueDBGridVistaSistemas.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGridVistaSistemas.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGridVistaSistemas.Size = New System.Drawing.Size(213, 100)
        Me.C1TrueDBGridVistaSistemas.TabIndex = 0
        Me.C1TrueDBGridVistaSistemas.Text = "C1TrueDBGrid1"
        Me.C1TrueDBGridVistaSistemas.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue
        Me.C1TrueDBGridVistaSistemas.PropBag = resources.GetString("C1TrueDBGridVistaSistemas.PropBag")
        '
        'GroupBoxVistaUsuarios
        '
        Me.GroupBoxVistaUsuarios.Controls.Add(Me.C1TrueDBGridVistaUsuarios)
        Me.GroupBoxVistaUsuarios.Location = New System.Drawing.Point(517, 3)
        Me.GroupBoxVistaUsuarios.Name = "GroupBoxVistaUsuarios"
        Me.GroupBoxVistaUsuarios.Size = New System.Drawing.Size(252, 156)
        Me.GroupBoxVistaUsuarios.TabIndex = 25
        Me.GroupBoxVistaUsuarios.TabStop = False
        Me.GroupBoxVistaUsuarios.Text = "Datos de Usuarios "
        Me.GroupBoxVistaUsuarios.Visible = False
        '
        'C1TrueDBGridVistaUsuarios
        '
        Me.C1TrueDBGridVistaUsuarios.Caption = "Usuarios"
        Me.C1TrueDBGridVistaUsuarios.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGridVistaUsuarios.Images.Add(CType(resources.GetObject("C1TrueDBGridVistaUsuarios.Images"), System.Drawing.Image))
        Me.C1TrueDBGridVistaUsuarios.Location = New System.Drawing.Point(19, 34)
        Me.C1TrueDBGridVistaUsuarios.Name = "C1TrueDBGridVistaUsuarios"
        Me.C1TrueDBGridVistaUsuarios.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGridVistaUsuarios.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGridVistaUsuarios.PreviewInfo.ZoomFactor = 75.0R
        Me.C1TrueDBGridVistaUsuarios.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGridVistaUsuarios.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGridVistaUsuarios.Size = New System.Drawing.Size(213, 222)
        Me.C1TrueDBGridVistaUsuarios.TabIndex = 0
        Me.C1TrueDBGridVistaUsuarios.Text = "C1TrueDBGrid1"
        Me.C1TrueDBGridVistaUsuarios.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue
        Me.C1TrueDBGridVistaUsuarios.PropBag = resources.GetString("C1TrueDBGridVistaUsuarios.PropBag")
        '
        'GroupBoxVistaGrupos
        '
        Me.GroupBoxVistaGrupos.Controls.Add(Me.C1TrueDBGrid1)
        Me.GroupBoxVistaGrupos.Location = New System.Drawing.Point(775, 3)
        Me.GroupBoxVistaGrupos.Name = "GroupBoxVistaGrupos"
        Me.GroupBoxVistaGrupos.Size = New System.Drawing.Size(252, 156)
        Me.GroupBoxVistaGrupos.TabIndex = 30
        Me.GroupBoxVistaGrupos.TabStop = False
        Me.GroupBoxVistaGrupos.Text = "Datos de Grupos"
        Me.GroupBoxVistaGrupos.Visible = False
        '
        'C1TrueDBGrid1
        '
        Me.C1TrueDBGrid1.Caption = "Grupos"
        Me.C1TrueDBGrid1.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGrid1.Images.Add(CType(resources.GetObject("C1TrueDBGrid1.Images"), System.Drawing.Image))
        Me.C1TrueDBGrid1.Location = New System.Drawing.Point(19, 34)
        Me.C1TrueDBGrid1.Name = "C1TrueDBGrid1"
        Me.C1TrueDBGrid1.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 75.0R
        Me.C1TrueDBGrid1.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGrid1.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGrid1.Size = New System.Drawing.Size(213, 222)
        Me.C1TrueDBGrid1.TabIndex = 0
        Me.C1TrueDBGrid1.Text = "C1TrueDBGrid1"
        Me.C1TrueDBGrid1.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue
        Me.C1TrueDBGrid1.PropBag = resources.GetString("C1TrueDBGrid1.PropBag")
        '
        'GroupBoxActualizarSistema
        '
        Me.GroupBoxActualizarSistema.Controls.Add(Me.Button10)
        Me.GroupBoxActualizarSistema.Controls.Add(Me.TextBox4)
        Me.GroupBoxActualizarSistema.Controls.Add(Me.Label4)
        Me.GroupBoxActualizarSistema.Controls.Add(Me.ComboBox4)
        Me.GroupBoxActualizarSistema.Controls.Add(Me.Button16)
        Me.GroupBoxActualizarSistema.Controls.Add(Me.Button18)
        Me.GroupBoxActualizarSistema.Controls.Add(Me.TextBox3)
        Me.GroupBoxActualizarSistema.Controls.Add(Me.Label14)
        Me.GroupBoxActualizarSistema.Controls.Add(Me.Label15)
        Me.GroupBoxActualizarSistema.Location = New System.Drawing.Point(1033, 3)
        Me.GroupBoxActualizarSistema.Name = "GroupBoxActualizarSistema"
        Me.GroupBoxActualizarSistema.Size = New System.Drawing.Size(248, 214)
        Me.GroupBoxActualizarSistema.TabIndex = 31
        Me.GroupBoxActualizarSistema.TabStop = False
        Me.GroupBoxActualizarSistema.Text = "Actualización de Datos del Sistema"
        Me.GroupBoxActualizarSistema.Visible = False
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.Location = New System.Drawing.Point(148, 137)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 12
        Me.Button10.Text = "Examinar"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.TextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox4.Location = New System.Drawing.Point(20, 140)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(112, 20)
        Me.TextBox4.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label4.Location = New System.Drawing.Point(17, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(180, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Ruta del Archivo del Sistema"
        '
        'ComboBox4
        '
        Me.ComboBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(20, 53)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(205, 21)
        Me.ComboBox4.TabIndex = 9
        '
        'Button16
        '
        Me.Button16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button16.Location = New System.Drawing.Point(142, 166)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(81, 24)
        Me.Button16.TabIndex = 7
        Me.Button16.Text = "Cancelar"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button18.Location = New System.Drawing.Point(51, 166)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(81, 24)
        Me.Button18.TabIndex = 6
        Me.Button18.Text = "Aceptar"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.Location = New System.Drawing.Point(19, 95)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(206, 20)
        Me.TextBox3.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label14.Location = New System.Drawing.Point(16, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Descripción"
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label15.Location = New System.Drawing.Point(16, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(131, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Nombre del Sistema"
        '
        'GroupBoxActualizacionGrupo
        '
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.chkSiSucursalesA)
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.txtIdEmprGrupoA)
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.Label19)
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.ComboBoxActualizaGrupo)
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.Button5)
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.Button6)
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.TextBoxActualizaGrupo)
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.Label5)
        Me.GroupBoxActualizacionGrupo.Controls.Add(Me.Label6)
        Me.GroupBoxActualizacionGrupo.Location = New System.Drawing.Point(1287, 3)
        Me.GroupBoxActualizacionGrupo.Name = "GroupBoxActualizacionGrupo"
        Me.GroupBoxActualizacionGrupo.Size = New System.Drawing.Size(248, 239)
        Me.GroupBoxActualizacionGrupo.TabIndex = 15
        Me.GroupBoxActualizacionGrupo.TabStop = False
        Me.GroupBoxActualizacionGrupo.Text = "Actualización de Datos de Grupo"
        Me.GroupBoxActualizacionGrupo.Visible = False
        '
        'ComboBoxActualizaGrupo
        '
        Me.ComboBoxActualizaGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxActualizaGrupo.FormattingEnabled = True
        Me.ComboBoxActualizaGrupo.Location = New System.Drawing.Point(20, 53)
        Me.ComboBoxActualizaGrupo.Name = "ComboBoxActualizaGrupo"
        Me.ComboBoxActualizaGrupo.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxActualizaGrupo.TabIndex = 9
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(144, 209)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(81, 24)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Cancelar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(43, 209)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(81, 24)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Aceptar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBoxActualizaGrupo
        '
        Me.TextBoxActualizaGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxActualizaGrupo.Location = New System.Drawing.Point(19, 95)
        Me.TextBoxActualizaGrupo.Name = "TextBoxActualizaGrupo"
        Me.TextBoxActualizaGrupo.Size = New System.Drawing.Size(206, 20)
        Me.TextBoxActualizaGrupo.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label5.Location = New System.Drawing.Point(16, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Descripción"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label6.Location = New System.Drawing.Point(16, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Nombre del Grupo"
        '
        'GroupBoxAltaGrupo
        '
        Me.GroupBoxAltaGrupo.Controls.Add(Me.chkSiSucursales)
        Me.GroupBoxAltaGrupo.Controls.Add(Me.txtIdEmprGrupo)
        Me.GroupBoxAltaGrupo.Controls.Add(Me.Label18)
        Me.GroupBoxAltaGrupo.Controls.Add(Me.Label12)
        Me.GroupBoxAltaGrupo.Controls.Add(Me.TextBox1)
        Me.GroupBoxAltaGrupo.Controls.Add(Me.Button1)
        Me.GroupBoxAltaGrupo.Controls.Add(Me.Button2)
        Me.GroupBoxAltaGrupo.Controls.Add(Me.TextBoxNombreGrupo)
        Me.GroupBoxAltaGrupo.Controls.Add(Me.Label3)
        Me.GroupBoxAltaGrupo.Location = New System.Drawing.Point(3, 260)
        Me.GroupBoxAltaGrupo.Name = "GroupBoxAltaGrupo"
        Me.GroupBoxAltaGrupo.Size = New System.Drawing.Size(248, 220)
        Me.GroupBoxAltaGrupo.TabIndex = 16
        Me.GroupBoxAltaGrupo.TabStop = False
        Me.GroupBoxAltaGrupo.Text = "Alta del Grupo"
        Me.GroupBoxAltaGrupo.Visible = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label12.Location = New System.Drawing.Point(16, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Descripción"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(20, 90)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(206, 20)
        Me.TextBox1.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(145, 190)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Cancelar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(54, 190)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 24)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Aceptar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBoxNombreGrupo
        '
        Me.TextBoxNombreGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxNombreGrupo.Location = New System.Drawing.Point(19, 48)
        Me.TextBoxNombreGrupo.Name = "TextBoxNombreGrupo"
        Me.TextBoxNombreGrupo.Size = New System.Drawing.Size(206, 20)
        Me.TextBoxNombreGrupo.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label3.Location = New System.Drawing.Point(16, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Nombre del Grupo"
        '
        'GroupBoxVistaUsuarioxGrupo
        '
        Me.GroupBoxVistaUsuarioxGrupo.Controls.Add(Me.ComboBoxVistaxGruposUsuario)
        Me.GroupBoxVistaUsuarioxGrupo.Controls.Add(Me.C1TrueDBGridVistaUsuariosxGrupo)
        Me.GroupBoxVistaUsuarioxGrupo.Location = New System.Drawing.Point(257, 260)
        Me.GroupBoxVistaUsuarioxGrupo.Name = "GroupBoxVistaUsuarioxGrupo"
        Me.GroupBoxVistaUsuarioxGrupo.Size = New System.Drawing.Size(251, 146)
        Me.GroupBoxVistaUsuarioxGrupo.TabIndex = 17
        Me.GroupBoxVistaUsuarioxGrupo.TabStop = False
        Me.GroupBoxVistaUsuarioxGrupo.Text = "Datos de Usuarios "
        Me.GroupBoxVistaUsuarioxGrupo.Visible = False
        '
        'ComboBoxVistaxGruposUsuario
        '
        Me.ComboBoxVistaxGruposUsuario.FormattingEnabled = True
        Me.ComboBoxVistaxGruposUsuario.Location = New System.Drawing.Point(19, 28)
        Me.ComboBoxVistaxGruposUsuario.Name = "ComboBoxVistaxGruposUsuario"
        Me.ComboBoxVistaxGruposUsuario.Size = New System.Drawing.Size(213, 21)
        Me.ComboBoxVistaxGruposUsuario.TabIndex = 1
        '
        'C1TrueDBGridVistaUsuariosxGrupo
        '
        Me.C1TrueDBGridVistaUsuariosxGrupo.Caption = "Usuarios"
        Me.C1TrueDBGridVistaUsuariosxGrupo.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGridVistaUsuariosxGrupo.Images.Add(CType(resources.GetObject("C1TrueDBGridVistaUsuariosxGrupo.Images"), System.Drawing.Image))
        Me.C1TrueDBGridVistaUsuariosxGrupo.Location = New System.Drawing.Point(19, 76)
        Me.C1TrueDBGridVistaUsuariosxGrupo.Name = "C1TrueDBGridVistaUsuariosxGrupo"
        Me.C1TrueDBGridVistaUsuariosxGrupo.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGridVistaUsuariosxGrupo.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGridVistaUsuariosxGrupo.PreviewInfo.ZoomFactor = 75.0R
        Me.C1TrueDBGridVistaUsuariosxGrupo.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGridVistaUsuariosxGrupo.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGridVistaUsuariosxGrupo.Size = New System.Drawing.Size(213, 80)
        Me.C1TrueDBGridVistaUsuariosxGrupo.TabIndex = 0
        Me.C1TrueDBGridVistaUsuariosxGrupo.Text = "C1TrueDBGrid1"
        Me.C1TrueDBGridVistaUsuariosxGrupo.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue
        Me.C1TrueDBGridVistaUsuariosxGrupo.PropBag = resources.GetString("C1TrueDBGridVistaUsuariosxGrupo.PropBag")
        '
        'GroupBoxBajaSistema
        '
        Me.GroupBoxBajaSistema.Controls.Add(Me.ComboBoxBajaSistema)
        Me.GroupBoxBajaSistema.Controls.Add(Me.Label7)
        Me.GroupBoxBajaSistema.Controls.Add(Me.Button11)
        Me.GroupBoxBajaSistema.Controls.Add(Me.Button12)
        Me.GroupBoxBajaSistema.Location = New System.Drawing.Point(514, 260)
        Me.GroupBoxBajaSistema.Name = "GroupBoxBajaSistema"
        Me.GroupBoxBajaSistema.Size = New System.Drawing.Size(251, 134)
        Me.GroupBoxBajaSistema.TabIndex = 20
        Me.GroupBoxBajaSistema.TabStop = False
        Me.GroupBoxBajaSistema.Text = "Baja de Sistemas"
        Me.GroupBoxBajaSistema.Visible = False
        '
        'ComboBoxBajaSistema
        '
        Me.ComboBoxBajaSistema.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxBajaSistema.FormattingEnabled = True
        Me.ComboBoxBajaSistema.Location = New System.Drawing.Point(19, 53)
        Me.ComboBoxBajaSistema.Name = "ComboBoxBajaSistema"
        Me.ComboBoxBajaSistema.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxBajaSistema.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label7.Location = New System.Drawing.Point(16, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Nombre del Sistema"
        '
        'Button11
        '
        Me.Button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button11.Location = New System.Drawing.Point(141, 91)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(81, 24)
        Me.Button11.TabIndex = 7
        Me.Button11.Text = "Cancelar"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button12.Location = New System.Drawing.Point(42, 91)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(81, 24)
        Me.Button12.TabIndex = 6
        Me.Button12.Text = "Aceptar"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'GroupBoxBajaGrupo
        '
        Me.GroupBoxBajaGrupo.Controls.Add(Me.ComboBoxBajaGrupo)
        Me.GroupBoxBajaGrupo.Controls.Add(Me.Label1)
        Me.GroupBoxBajaGrupo.Controls.Add(Me.Button3)
        Me.GroupBoxBajaGrupo.Controls.Add(Me.Button4)
        Me.GroupBoxBajaGrupo.Location = New System.Drawing.Point(771, 260)
        Me.GroupBoxBajaGrupo.Name = "GroupBoxBajaGrupo"
        Me.GroupBoxBajaGrupo.Size = New System.Drawing.Size(251, 146)
        Me.GroupBoxBajaGrupo.TabIndex = 14
        Me.GroupBoxBajaGrupo.TabStop = False
        Me.GroupBoxBajaGrupo.Text = "Baja de Grupos"
        Me.GroupBoxBajaGrupo.Visible = False
        '
        'ComboBoxBajaGrupo
        '
        Me.ComboBoxBajaGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxBajaGrupo.FormattingEnabled = True
        Me.ComboBoxBajaGrupo.Location = New System.Drawing.Point(19, 53)
        Me.ComboBoxBajaGrupo.Name = "ComboBoxBajaGrupo"
        Me.ComboBoxBajaGrupo.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxBajaGrupo.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(16, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Nombre del Grupo"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(141, 91)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 24)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Cancelar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(42, 91)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(81, 24)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Aceptar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBoxBajasUsuarios
        '
        Me.GroupBoxBajasUsuarios.Controls.Add(Me.ComboBoxBajaUsuario)
        Me.GroupBoxBajasUsuarios.Controls.Add(Me.LabelBajaUsuarios)
        Me.GroupBoxBajasUsuarios.Controls.Add(Me.ButtonCancelarBajaUsuario)
        Me.GroupBoxBajasUsuarios.Controls.Add(Me.ButtonAceptarBajaUsuario)
        Me.GroupBoxBajasUsuarios.Location = New System.Drawing.Point(1028, 260)
        Me.GroupBoxBajasUsuarios.Name = "GroupBoxBajasUsuarios"
        Me.GroupBoxBajasUsuarios.Size = New System.Drawing.Size(251, 146)
        Me.GroupBoxBajasUsuarios.TabIndex = 5
        Me.GroupBoxBajasUsuarios.TabStop = False
        Me.GroupBoxBajasUsuarios.Text = "Baja de Usuarios"
        Me.GroupBoxBajasUsuarios.Visible = False
        '
        'ComboBoxBajaUsuario
        '
        Me.ComboBoxBajaUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxBajaUsuario.FormattingEnabled = True
        Me.ComboBoxBajaUsuario.Location = New System.Drawing.Point(19, 53)
        Me.ComboBoxBajaUsuario.Name = "ComboBoxBajaUsuario"
        Me.ComboBoxBajaUsuario.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxBajaUsuario.TabIndex = 9
        '
        'LabelBajaUsuarios
        '
        Me.LabelBajaUsuarios.AutoSize = True
        Me.LabelBajaUsuarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBajaUsuarios.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelBajaUsuarios.Location = New System.Drawing.Point(16, 34)
        Me.LabelBajaUsuarios.Name = "LabelBajaUsuarios"
        Me.LabelBajaUsuarios.Size = New System.Drawing.Size(126, 16)
        Me.LabelBajaUsuarios.TabIndex = 8
        Me.LabelBajaUsuarios.Text = "Nombre de Usuario"
        '
        'ButtonCancelarBajaUsuario
        '
        Me.ButtonCancelarBajaUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancelarBajaUsuario.Location = New System.Drawing.Point(141, 91)
        Me.ButtonCancelarBajaUsuario.Name = "ButtonCancelarBajaUsuario"
        Me.ButtonCancelarBajaUsuario.Size = New System.Drawing.Size(81, 24)
        Me.ButtonCancelarBajaUsuario.TabIndex = 7
        Me.ButtonCancelarBajaUsuario.Text = "Cancelar"
        Me.ButtonCancelarBajaUsuario.UseVisualStyleBackColor = True
        '
        'ButtonAceptarBajaUsuario
        '
        Me.ButtonAceptarBajaUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAceptarBajaUsuario.Location = New System.Drawing.Point(42, 91)
        Me.ButtonAceptarBajaUsuario.Name = "ButtonAceptarBajaUsuario"
        Me.ButtonAceptarBajaUsuario.Size = New System.Drawing.Size(81, 24)
        Me.ButtonAceptarBajaUsuario.TabIndex = 6
        Me.ButtonAceptarBajaUsuario.Text = "Aceptar"
        Me.ButtonAceptarBajaUsuario.UseVisualStyleBackColor = True
        '
        'GroupBoxAltaSistema
        '
        Me.GroupBoxAltaSistema.Controls.Add(Me.Label13)
        Me.GroupBoxAltaSistema.Controls.Add(Me.TextBox2)
        Me.GroupBoxAltaSistema.Controls.Add(Me.Button13)
        Me.GroupBoxAltaSistema.Controls.Add(Me.Button7)
        Me.GroupBoxAltaSistema.Controls.Add(Me.Button8)
        Me.GroupBoxAltaSistema.Controls.Add(Me.TextBoxAltaSistema)
        Me.GroupBoxAltaSistema.Controls.Add(Me.Label2)
        Me.GroupBoxAltaSistema.Location = New System.Drawing.Point(1285, 260)
        Me.GroupBoxAltaSistema.Name = "GroupBoxAltaSistema"
        Me.GroupBoxAltaSistema.Size = New System.Drawing.Size(248, 176)
        Me.GroupBoxAltaSistema.TabIndex = 18
        Me.GroupBoxAltaSistema.TabStop = False
        Me.GroupBoxAltaSistema.Text = "Alta del Sistema"
        Me.GroupBoxAltaSistema.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label13.Location = New System.Drawing.Point(16, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Descripción"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(19, 96)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(206, 20)
        Me.TextBox2.TabIndex = 9
        '
        'Button13
        '
        Me.Button13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button13.Location = New System.Drawing.Point(150, 54)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 23)
        Me.Button13.TabIndex = 8
        Me.Button13.Text = "Examinar"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Location = New System.Drawing.Point(144, 129)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(81, 24)
        Me.Button7.TabIndex = 7
        Me.Button7.Text = "Cancelar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Location = New System.Drawing.Point(45, 129)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(81, 24)
        Me.Button8.TabIndex = 6
        Me.Button8.Text = "Aceptar"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TextBoxAltaSistema
        '
        Me.TextBoxAltaSistema.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAltaSistema.Location = New System.Drawing.Point(19, 54)
        Me.TextBoxAltaSistema.Name = "TextBoxAltaSistema"
        Me.TextBoxAltaSistema.Size = New System.Drawing.Size(123, 20)
        Me.TextBoxAltaSistema.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Location = New System.Drawing.Point(16, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Ruta del Archivo del Sistema"
        '
        'GroupBoxPermisosEmpresa
        '
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.chkSiSucursalesEmp)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.lblSucursalGpo)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.cmdSelectE)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.cmbGrupoE)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.Label11)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.Label16)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.Label17)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.cmdGuardar)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.dgvPEmpresa)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.cmdConfiguraE)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.cmbSistemaE)
        Me.GroupBoxPermisosEmpresa.Controls.Add(Me.cmbUsuarioE)
        Me.GroupBoxPermisosEmpresa.Location = New System.Drawing.Point(3, 486)
        Me.GroupBoxPermisosEmpresa.Name = "GroupBoxPermisosEmpresa"
        Me.GroupBoxPermisosEmpresa.Size = New System.Drawing.Size(546, 482)
        Me.GroupBoxPermisosEmpresa.TabIndex = 32
        Me.GroupBoxPermisosEmpresa.TabStop = False
        Me.GroupBoxPermisosEmpresa.Text = "Permisos de Usuario por Empresa"
        Me.GroupBoxPermisosEmpresa.Visible = False
        '
        'cmdSelectE
        '
        Me.cmdSelectE.Location = New System.Drawing.Point(15, 144)
        Me.cmdSelectE.Name = "cmdSelectE"
        Me.cmdSelectE.Size = New System.Drawing.Size(105, 23)
        Me.cmdSelectE.TabIndex = 20
        Me.cmdSelectE.Text = "Selecionar Todos"
        Me.cmdSelectE.UseVisualStyleBackColor = True
        '
        'cmbGrupoE
        '
        Me.cmbGrupoE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbGrupoE.FormattingEnabled = True
        Me.cmbGrupoE.Location = New System.Drawing.Point(313, 36)
        Me.cmbGrupoE.Name = "cmbGrupoE"
        Me.cmbGrupoE.Size = New System.Drawing.Size(209, 21)
        Me.cmbGrupoE.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label11.Location = New System.Drawing.Point(310, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Nombre del Grupo"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label16.Location = New System.Drawing.Point(310, 96)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 16)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Nombre de Sistema"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label17.Location = New System.Drawing.Point(310, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(126, 16)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Nombre de Usuario"
        '
        'cmdGuardar
        '
        Me.cmdGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGuardar.Location = New System.Drawing.Point(409, 441)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(119, 26)
        Me.cmdGuardar.TabIndex = 14
        Me.cmdGuardar.Text = "Guardar Cambios"
        Me.cmdGuardar.UseVisualStyleBackColor = True
        '
        'dgvPEmpresa
        '
        Me.dgvPEmpresa.AllowUserToAddRows = False
        Me.dgvPEmpresa.AllowUserToDeleteRows = False
        Me.dgvPEmpresa.AllowUserToResizeColumns = False
        Me.dgvPEmpresa.AllowUserToResizeRows = False
        Me.dgvPEmpresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPEmpresa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPEmpresa.Location = New System.Drawing.Point(10, 182)
        Me.dgvPEmpresa.Name = "dgvPEmpresa"
        Me.dgvPEmpresa.Size = New System.Drawing.Size(517, 246)
        Me.dgvPEmpresa.TabIndex = 13
        '
        'cmdConfiguraE
        '
        Me.cmdConfiguraE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConfiguraE.Location = New System.Drawing.Point(404, 144)
        Me.cmdConfiguraE.Name = "cmdConfiguraE"
        Me.cmdConfiguraE.Size = New System.Drawing.Size(120, 28)
        Me.cmdConfiguraE.TabIndex = 12
        Me.cmdConfiguraE.Text = "Configurar Permisos"
        Me.cmdConfiguraE.UseVisualStyleBackColor = True
        '
        'cmbSistemaE
        '
        Me.cmbSistemaE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSistemaE.FormattingEnabled = True
        Me.cmbSistemaE.Location = New System.Drawing.Point(313, 115)
        Me.cmbSistemaE.Name = "cmbSistemaE"
        Me.cmbSistemaE.Size = New System.Drawing.Size(210, 21)
        Me.cmbSistemaE.TabIndex = 11
        '
        'cmbUsuarioE
        '
        Me.cmbUsuarioE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUsuarioE.FormattingEnabled = True
        Me.cmbUsuarioE.Location = New System.Drawing.Point(313, 72)
        Me.cmbUsuarioE.Name = "cmbUsuarioE"
        Me.cmbUsuarioE.Size = New System.Drawing.Size(210, 21)
        Me.cmbUsuarioE.TabIndex = 10
        '
        'GroupBoxActualizarUsuarios
        '
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.ComboBoxActualizarGrupo)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.ComboBoxActualizarUsuario)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.LabelActualizarGrupo)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.ButtonCancelarActualizarUsuario)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.ButtonAceptarActualizarUsuario)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.TextBoxActualizarRePassword)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.LabelActualizarRePassword)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.TextBoxActualizarPassword)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.LabelActualizarPassword)
        Me.GroupBoxActualizarUsuarios.Controls.Add(Me.LabelActualizarUsuario)
        Me.GroupBoxActualizarUsuarios.Location = New System.Drawing.Point(555, 486)
        Me.GroupBoxActualizarUsuarios.Name = "GroupBoxActualizarUsuarios"
        Me.GroupBoxActualizarUsuarios.Size = New System.Drawing.Size(248, 256)
        Me.GroupBoxActualizarUsuarios.TabIndex = 27
        Me.GroupBoxActualizarUsuarios.TabStop = False
        Me.GroupBoxActualizarUsuarios.Text = "Actualización de Datos de Usuarios"
        Me.GroupBoxActualizarUsuarios.Visible = False
        '
        'ComboBoxActualizarGrupo
        '
        Me.ComboBoxActualizarGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxActualizarGrupo.FormattingEnabled = True
        Me.ComboBoxActualizarGrupo.Location = New System.Drawing.Point(19, 179)
        Me.ComboBoxActualizarGrupo.Name = "ComboBoxActualizarGrupo"
        Me.ComboBoxActualizarGrupo.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxActualizarGrupo.TabIndex = 10
        '
        'ComboBoxActualizarUsuario
        '
        Me.ComboBoxActualizarUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxActualizarUsuario.FormattingEnabled = True
        Me.ComboBoxActualizarUsuario.Location = New System.Drawing.Point(20, 53)
        Me.ComboBoxActualizarUsuario.Name = "ComboBoxActualizarUsuario"
        Me.ComboBoxActualizarUsuario.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxActualizarUsuario.TabIndex = 9
        '
        'LabelActualizarGrupo
        '
        Me.LabelActualizarGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelActualizarGrupo.AutoSize = True
        Me.LabelActualizarGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelActualizarGrupo.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelActualizarGrupo.Location = New System.Drawing.Point(16, 160)
        Me.LabelActualizarGrupo.Name = "LabelActualizarGrupo"
        Me.LabelActualizarGrupo.Size = New System.Drawing.Size(45, 16)
        Me.LabelActualizarGrupo.TabIndex = 8
        Me.LabelActualizarGrupo.Text = "Grupo"
        '
        'ButtonCancelarActualizarUsuario
        '
        Me.ButtonCancelarActualizarUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancelarActualizarUsuario.Location = New System.Drawing.Point(143, 217)
        Me.ButtonCancelarActualizarUsuario.Name = "ButtonCancelarActualizarUsuario"
        Me.ButtonCancelarActualizarUsuario.Size = New System.Drawing.Size(81, 24)
        Me.ButtonCancelarActualizarUsuario.TabIndex = 7
        Me.ButtonCancelarActualizarUsuario.Text = "Cancelar"
        Me.ButtonCancelarActualizarUsuario.UseVisualStyleBackColor = True
        '
        'ButtonAceptarActualizarUsuario
        '
        Me.ButtonAceptarActualizarUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAceptarActualizarUsuario.Location = New System.Drawing.Point(45, 217)
        Me.ButtonAceptarActualizarUsuario.Name = "ButtonAceptarActualizarUsuario"
        Me.ButtonAceptarActualizarUsuario.Size = New System.Drawing.Size(81, 24)
        Me.ButtonAceptarActualizarUsuario.TabIndex = 6
        Me.ButtonAceptarActualizarUsuario.Text = "Aceptar"
        Me.ButtonAceptarActualizarUsuario.UseVisualStyleBackColor = True
        '
        'TextBoxActualizarRePassword
        '
        Me.TextBoxActualizarRePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxActualizarRePassword.Location = New System.Drawing.Point(19, 137)
        Me.TextBoxActualizarRePassword.Name = "TextBoxActualizarRePassword"
        Me.TextBoxActualizarRePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxActualizarRePassword.Size = New System.Drawing.Size(206, 20)
        Me.TextBoxActualizarRePassword.TabIndex = 5
        '
        'LabelActualizarRePassword
        '
        Me.LabelActualizarRePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelActualizarRePassword.AutoSize = True
        Me.LabelActualizarRePassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelActualizarRePassword.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelActualizarRePassword.Location = New System.Drawing.Point(16, 118)
        Me.LabelActualizarRePassword.Name = "LabelActualizarRePassword"
        Me.LabelActualizarRePassword.Size = New System.Drawing.Size(133, 16)
        Me.LabelActualizarRePassword.TabIndex = 4
        Me.LabelActualizarRePassword.Text = "Confirma Contraseña"
        '
        'TextBoxActualizarPassword
        '
        Me.TextBoxActualizarPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxActualizarPassword.Location = New System.Drawing.Point(19, 95)
        Me.TextBoxActualizarPassword.Name = "TextBoxActualizarPassword"
        Me.TextBoxActualizarPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxActualizarPassword.Size = New System.Drawing.Size(206, 20)
        Me.TextBoxActualizarPassword.TabIndex = 3
        '
        'LabelActualizarPassword
        '
        Me.LabelActualizarPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelActualizarPassword.AutoSize = True
        Me.LabelActualizarPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelActualizarPassword.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelActualizarPassword.Location = New System.Drawing.Point(16, 76)
        Me.LabelActualizarPassword.Name = "LabelActualizarPassword"
        Me.LabelActualizarPassword.Size = New System.Drawing.Size(77, 16)
        Me.LabelActualizarPassword.TabIndex = 2
        Me.LabelActualizarPassword.Text = "Contraseña"
        '
        'LabelActualizarUsuario
        '
        Me.LabelActualizarUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelActualizarUsuario.AutoSize = True
        Me.LabelActualizarUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelActualizarUsuario.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelActualizarUsuario.Location = New System.Drawing.Point(16, 34)
        Me.LabelActualizarUsuario.Name = "LabelActualizarUsuario"
        Me.LabelActualizarUsuario.Size = New System.Drawing.Size(126, 16)
        Me.LabelActualizarUsuario.TabIndex = 0
        Me.LabelActualizarUsuario.Text = "Nombre de Usuario"
        '
        'GroupBoxPermisosUsuario
        '
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.Button9)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.ComboBox1)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.Label10)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.Label9)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.Label8)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.Button17)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.DataGridView1)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.ButtonConfigurarPermisos)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.ComboBoxPermisoSistema)
        Me.GroupBoxPermisosUsuario.Controls.Add(Me.ComboBoxPermisoUsuarios)
        Me.GroupBoxPermisosUsuario.Location = New System.Drawing.Point(809, 486)
        Me.GroupBoxPermisosUsuario.Name = "GroupBoxPermisosUsuario"
        Me.GroupBoxPermisosUsuario.Size = New System.Drawing.Size(546, 482)
        Me.GroupBoxPermisosUsuario.TabIndex = 28
        Me.GroupBoxPermisosUsuario.TabStop = False
        Me.GroupBoxPermisosUsuario.Text = "Permisos de Usuario"
        Me.GroupBoxPermisosUsuario.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(15, 144)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(105, 23)
        Me.Button9.TabIndex = 20
        Me.Button9.Text = "Selecionar Todos"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(313, 36)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(209, 21)
        Me.ComboBox1.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(311, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 16)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Nombre del Grupo"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label9.Location = New System.Drawing.Point(311, 97)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Nombre de Sistema"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label8.Location = New System.Drawing.Point(311, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Nombre de Usuario"
        '
        'Button17
        '
        Me.Button17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button17.Location = New System.Drawing.Point(409, 441)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(119, 26)
        Me.Button17.TabIndex = 14
        Me.Button17.Text = "Guardar Cambios"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(10, 182)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(517, 246)
        Me.DataGridView1.TabIndex = 13
        '
        'ButtonConfigurarPermisos
        '
        Me.ButtonConfigurarPermisos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConfigurarPermisos.Location = New System.Drawing.Point(404, 144)
        Me.ButtonConfigurarPermisos.Name = "ButtonConfigurarPermisos"
        Me.ButtonConfigurarPermisos.Size = New System.Drawing.Size(120, 28)
        Me.ButtonConfigurarPermisos.TabIndex = 12
        Me.ButtonConfigurarPermisos.Text = "Configurar Permisos"
        Me.ButtonConfigurarPermisos.UseVisualStyleBackColor = True
        '
        'ComboBoxPermisoSistema
        '
        Me.ComboBoxPermisoSistema.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxPermisoSistema.FormattingEnabled = True
        Me.ComboBoxPermisoSistema.Location = New System.Drawing.Point(313, 115)
        Me.ComboBoxPermisoSistema.Name = "ComboBoxPermisoSistema"
        Me.ComboBoxPermisoSistema.Size = New System.Drawing.Size(210, 21)
        Me.ComboBoxPermisoSistema.TabIndex = 11
        '
        'ComboBoxPermisoUsuarios
        '
        Me.ComboBoxPermisoUsuarios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxPermisoUsuarios.FormattingEnabled = True
        Me.ComboBoxPermisoUsuarios.Location = New System.Drawing.Point(313, 73)
        Me.ComboBoxPermisoUsuarios.Name = "ComboBoxPermisoUsuarios"
        Me.ComboBoxPermisoUsuarios.Size = New System.Drawing.Size(210, 21)
        Me.ComboBoxPermisoUsuarios.TabIndex = 10
        '
        'UsuarioBindingSource1
        '
        Me.UsuarioBindingSource1.DataMember = "Usuario"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GrupoBindingSource
        '
        Me.GrupoBindingSource.DataMember = "Grupo"
        '
        'UsuarioBindingSource
        '
        Me.UsuarioBindingSource.DataMember = "Usuario"
        '
        'txtIdEmprGrupo
        '
        Me.txtIdEmprGrupo.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.txtIdEmprGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdEmprGrupo.Location = New System.Drawing.Point(180, 122)
        Me.txtIdEmprGrupo.MaxLength = 1
        Me.txtIdEmprGrupo.Name = "txtIdEmprGrupo"
        Me.txtIdEmprGrupo.Size = New System.Drawing.Size(44, 20)
        Me.txtIdEmprGrupo.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label18.Location = New System.Drawing.Point(16, 122)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(146, 16)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Identificador Empresas"
        '
        'txtIdEmprGrupoA
        '
        Me.txtIdEmprGrupoA.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.txtIdEmprGrupoA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdEmprGrupoA.Location = New System.Drawing.Point(181, 136)
        Me.txtIdEmprGrupoA.MaxLength = 1
        Me.txtIdEmprGrupoA.Name = "txtIdEmprGrupoA"
        Me.txtIdEmprGrupoA.Size = New System.Drawing.Size(44, 20)
        Me.txtIdEmprGrupoA.TabIndex = 15
        '
        'Label19
        '
        Me.Label19.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label19.Location = New System.Drawing.Point(17, 136)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(146, 16)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Identificador Empresas"
        '
        'lblSucursalGpo
        '
        Me.lblSucursalGpo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSucursalGpo.AutoSize = True
        Me.lblSucursalGpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSucursalGpo.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSucursalGpo.Location = New System.Drawing.Point(12, 36)
        Me.lblSucursalGpo.Name = "lblSucursalGpo"
        Me.lblSucursalGpo.Size = New System.Drawing.Size(96, 16)
        Me.lblSucursalGpo.TabIndex = 21
        Me.lblSucursalGpo.Text = "identificagrupo"
        Me.lblSucursalGpo.Visible = False
        '
        'chkSiSucursalesEmp
        '
        Me.chkSiSucursalesEmp.AutoSize = True
        Me.chkSiSucursalesEmp.Location = New System.Drawing.Point(20, 72)
        Me.chkSiSucursalesEmp.Name = "chkSiSucursalesEmp"
        Me.chkSiSucursalesEmp.Size = New System.Drawing.Size(105, 17)
        Me.chkSiSucursalesEmp.TabIndex = 22
        Me.chkSiSucursalesEmp.Text = "TieneSucursales"
        Me.chkSiSucursalesEmp.UseVisualStyleBackColor = True
        Me.chkSiSucursalesEmp.Visible = False
        '
        'chkSiSucursales
        '
        Me.chkSiSucursales.AutoSize = True
        Me.chkSiSucursales.Location = New System.Drawing.Point(20, 156)
        Me.chkSiSucursales.Name = "chkSiSucursales"
        Me.chkSiSucursales.Size = New System.Drawing.Size(116, 17)
        Me.chkSiSucursales.TabIndex = 23
        Me.chkSiSucursales.Text = "Maneja Sucursales"
        Me.chkSiSucursales.UseVisualStyleBackColor = True
        '
        'chkSiSucursalesA
        '
        Me.chkSiSucursalesA.AutoSize = True
        Me.chkSiSucursalesA.Location = New System.Drawing.Point(20, 166)
        Me.chkSiSucursalesA.Name = "chkSiSucursalesA"
        Me.chkSiSucursalesA.Size = New System.Drawing.Size(116, 17)
        Me.chkSiSucursalesA.TabIndex = 24
        Me.chkSiSucursalesA.Text = "Maneja Sucursales"
        Me.chkSiSucursalesA.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1619, 1022)
        Me.Controls.Add(Me.C1Ribbon1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrador de Usuarios"
        CType(Me.C1Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxAltasUsuarios.ResumeLayout(False)
        Me.GroupBoxAltasUsuarios.PerformLayout()
        Me.GroupBoxVistaSistemas.ResumeLayout(False)
        CType(Me.C1TrueDBGridVistaSistemas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxVistaUsuarios.ResumeLayout(False)
        CType(Me.C1TrueDBGridVistaUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxVistaGrupos.ResumeLayout(False)
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxActualizarSistema.ResumeLayout(False)
        Me.GroupBoxActualizarSistema.PerformLayout()
        Me.GroupBoxActualizacionGrupo.ResumeLayout(False)
        Me.GroupBoxActualizacionGrupo.PerformLayout()
        Me.GroupBoxAltaGrupo.ResumeLayout(False)
        Me.GroupBoxAltaGrupo.PerformLayout()
        Me.GroupBoxVistaUsuarioxGrupo.ResumeLayout(False)
        CType(Me.C1TrueDBGridVistaUsuariosxGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxBajaSistema.ResumeLayout(False)
        Me.GroupBoxBajaSistema.PerformLayout()
        Me.GroupBoxBajaGrupo.ResumeLayout(False)
        Me.GroupBoxBajaGrupo.PerformLayout()
        Me.GroupBoxBajasUsuarios.ResumeLayout(False)
        Me.GroupBoxBajasUsuarios.PerformLayout()
        Me.GroupBoxAltaSistema.ResumeLayout(False)
        Me.GroupBoxAltaSistema.PerformLayout()
        Me.GroupBoxPermisosEmpresa.ResumeLayout(False)
        Me.GroupBoxPermisosEmpresa.PerformLayout()
        CType(Me.dgvPEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxActualizarUsuarios.ResumeLayout(False)
        Me.GroupBoxActualizarUsuarios.PerformLayout()
        Me.GroupBoxPermisosUsuario.ResumeLayout(False)
        Me.GroupBoxPermisosUsuario.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsuarioBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrupoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsuarioBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents C1Ribbon1 As C1.Win.C1Ribbon.C1Ribbon
    Friend WithEvents RibbonApplicationMenu1 As C1.Win.C1Ribbon.RibbonApplicationMenu
    Friend WithEvents RibbonConfigToolBar1 As C1.Win.C1Ribbon.RibbonConfigToolBar
    Friend WithEvents RibbonQat1 As C1.Win.C1Ribbon.RibbonQat
    Friend WithEvents Usuarios As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents GroupAdministracionUsuarios As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents Sistemas As C1.Win.C1Ribbon.RibbonTab
    Public WithEvents Permisos As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents RibbonGroup3 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents Altas As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Bajas As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton1 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents AdministracionSistemas As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents Altas1 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Bajas1 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton21 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupVistas As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents RibbonButton2 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton3 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton4 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBoxBajasUsuarios As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxBajaUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents LabelBajaUsuarios As System.Windows.Forms.Label
    Friend WithEvents ButtonCancelarBajaUsuario As System.Windows.Forms.Button
    Friend WithEvents ButtonAceptarBajaUsuario As System.Windows.Forms.Button
    Friend WithEvents AdministradorDataSet As Admin.AdministradorDataSet
    Friend WithEvents UsuarioBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UsuarioTableAdapter As Admin.AdministradorDataSetTableAdapters.UsuarioTableAdapter
    Friend WithEvents RibbonTab1 As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents GroupAdministracionUsuarios1 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents Altas2 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Bajas2 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton12 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupBoxBajaGrupo As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxBajaGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBoxActualizacionGrupo As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxActualizaGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TextBoxActualizaGrupo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAltaGrupo As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxNombreGrupo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GetNombreUsuario As Admin.GetNombreUsuario
    Friend WithEvents UsuarioBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents UsuarioTableAdapter1 As Admin.GetNombreUsuarioTableAdapters.UsuarioTableAdapter
    Friend WithEvents GetNombreGrupo As Admin.GetNombreGrupo
    Friend WithEvents GrupoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GrupoTableAdapter As Admin.GetNombreGrupoTableAdapters.GrupoTableAdapter
    Friend WithEvents GroupBoxVistaUsuarioxGrupo As System.Windows.Forms.GroupBox
    Friend WithEvents C1TrueDBGridVistaUsuariosxGrupo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBoxAltaSistema As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TextBoxAltaSistema As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBajaSistema As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxBajaSistema As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents GroupBoxVistaSistemas As System.Windows.Forms.GroupBox
    Friend WithEvents C1TrueDBGridVistaSistemas As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBoxVistaUsuarios As System.Windows.Forms.GroupBox
    Friend WithEvents C1TrueDBGridVistaUsuarios As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBoxAltasUsuarios As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxGrupoUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents Grupo As System.Windows.Forms.Label
    Friend WithEvents ButtonCancelarAltaUsuario As System.Windows.Forms.Button
    Friend WithEvents ButtonAceptarAltaUsuario As System.Windows.Forms.Button
    Friend WithEvents InputRePassword As System.Windows.Forms.TextBox
    Friend WithEvents RePassword As System.Windows.Forms.Label
    Friend WithEvents InputPassword As System.Windows.Forms.TextBox
    Friend WithEvents Password As System.Windows.Forms.Label
    Friend WithEvents InputUsuario As System.Windows.Forms.TextBox
    Friend WithEvents NombreUsuario As System.Windows.Forms.Label
    Friend WithEvents GroupBoxActualizarUsuarios As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxActualizarGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxActualizarUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents LabelActualizarGrupo As System.Windows.Forms.Label
    Friend WithEvents ButtonCancelarActualizarUsuario As System.Windows.Forms.Button
    Friend WithEvents ButtonAceptarActualizarUsuario As System.Windows.Forms.Button
    Friend WithEvents TextBoxActualizarRePassword As System.Windows.Forms.TextBox
    Friend WithEvents LabelActualizarRePassword As System.Windows.Forms.Label
    Friend WithEvents TextBoxActualizarPassword As System.Windows.Forms.TextBox
    Friend WithEvents LabelActualizarPassword As System.Windows.Forms.Label
    Friend WithEvents LabelActualizarUsuario As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPermisosUsuario As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxPermisoUsuarios As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxPermisoSistema As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonConfigurarPermisos As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxVistaxGruposUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RibbonButton6 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupBoxVistaGrupos As System.Windows.Forms.GroupBox
    Friend WithEvents C1TrueDBGrid1 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents RibbonButton7 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupBoxActualizarSistema As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RibbonTab2 As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents RibbonGroup1 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents RibbonButton41 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupBoxPermisosEmpresa As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSelectE As System.Windows.Forms.Button
    Friend WithEvents cmbGrupoE As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents dgvPEmpresa As System.Windows.Forms.DataGridView

End Class
