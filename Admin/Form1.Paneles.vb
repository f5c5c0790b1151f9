' Switches the administration window between panels for users, groups, systems and permissions by
' hiding every GroupBox and then showing and resizing only the ones the chosen ribbon item needs.
' Each handler then reloads data through objAdministracion, passing the connection string that
' getInstancia stores in conexion, and binds the returned DataSet tables to combo boxes or
' C1TrueDBGrid grids. The shared field objDataSet is overwritten by every GetDatos or
' GetUsuarioPasswordGrupo call. So each binding reads its table names and column names from
' objDataSet right after its own fetch, before the next fetch replaces it.
Imports System.Data.Sql
Imports System.Drawing.Color
Imports System.Security.AccessControl
Imports C1.Win.C1TrueDBGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the starting window size to 600 by 700 and hides RibbonTab2. RibbonButton4_Click
    ''' restores the same size when the permissions panel opens.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Size = New Size(600, 700)

        RibbonTab2.Visible = False

    End Sub

    ''' <summary>
    ''' Stores the connection string that every GetDatos, GetUsuarioPasswordGrupo and
    ''' InsertarUsuario call in this file passes along, so it has to be set before any of those
    ''' handlers runs a query.
    ''' </summary>
    Public Sub getInstancia(ByVal strConexion As String)

        conexion = strConexion

    End Sub

    ''' <summary>
    ''' Runs when the Usuarios tab is selected or Altas is clicked, and opens the add-user layout:
    ''' the user list on the left (265 by 515) and the add form (300 by 260).
    ''' </summary>
    Private Sub Altas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Usuarios.Select, Altas.Click


        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxVistaUsuarios.Show()
        GroupBoxVistaUsuarios.Size = New Size(265, 515)

        GroupBoxAltasUsuarios.Show()
        GroupBoxAltasUsuarios.Size = New Size(300, 260)

        GroupBoxActualizacionGrupo.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()

        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        ' DisplayMember and ValueMember both name column 0 of the Grupo table, so SelectedValue is
        ' the first column's value, which ButtonAceptarAltaUsuario_Click later parses as an
        ' integer.
        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        ComboBoxGrupoUsuario.DataSource = objDataSet.Tables("Grupo")
        ComboBoxGrupoUsuario.DisplayMember = objDataSet.Tables("Grupo").Columns(0).ToString
        ComboBoxGrupoUsuario.ValueMember = objDataSet.Tables("Grupo").Columns(0).ToString

        ' Replacing objDataSet here does not unbind the combo box, because the combo already holds
        ' a reference to the Grupo table from the previous result.
        objDataSet = objAdministracion.GetUsuarioPasswordGrupo(conexion)

        ' Binds the first table of the user-password-group result; the grid is set to 228 by 460
        ' so it fits inside the 265 by 515 group box.
        C1TrueDBGridVistaUsuarios.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaUsuarios.Refresh()
        C1TrueDBGridVistaUsuarios.Size = New Size(228, 460)

        ' Puts the cursor in the user name box so typing can start right away.
        InputUsuario.Focus()

    End Sub

    Private Sub NombreUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FlowLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles FlowLayoutPanel1.Paint

    End Sub

    ''' <summary>
    ''' Shows only the user list, with no add, update or delete form beside it, and refreshes the
    ''' list from GetUsuarioPasswordGrupo.
    ''' </summary>
    Private Sub RibbonButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton2.Click


        'Ocualto las demas tablas

        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()


        GroupBoxVistaUsuarios.Show()
        GroupBoxVistaUsuarios.Size = New Size(265, 515)

        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()

        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        objDataSet = objAdministracion.GetUsuarioPasswordGrupo(conexion)

        C1TrueDBGridVistaUsuarios.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaUsuarios.Refresh()
        C1TrueDBGridVistaUsuarios.Size = New Size(228, 460)

    End Sub

    ''' <summary>
    ''' Inserts the user with the typed name and password and the selected group. The group value is
    ''' turned into a string, parsed as Int32 and turned back into a string, so a SelectedValue of 7
    ''' reaches InsertarUsuario as "7" and one of " 7 " becomes "7". A value that is not a whole
    ''' number throws FormatException, and having no selection throws on ToString; in both cases
    ''' nothing is inserted.
    ''' </summary>
    Private Sub ButtonAceptarAltaUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        objAdministracion.InsertarUsuario(InputUsuario.Text, InputPassword.Text, CStr(Int32.Parse(ComboBoxGrupoUsuario.SelectedValue.ToString)), conexion)
        ' Hides the add form after the insert; the user grid is not reloaded here.
        GroupBoxAltasUsuarios.Hide()
    End Sub

    ''' <summary>
    ''' Runs when RibbonTab1 is selected or Altas2 is clicked, and shows the group list together
    ''' with the add-group form (300 by 255).
    ''' </summary>
    Private Sub Altas2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonTab1.Select, Altas2.Click

        GroupBoxVistaGrupos.Show()
        GroupBoxVistaGrupos.Size = New Size(265, 515)

        GroupBoxAltaGrupo.Show()
        GroupBoxAltaGrupo.Size = New Size(300, 255)

        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()

        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()

        GroupBoxActualizarSistema.Hide()

        ' Fills ComboBoxBajaSistema from the Sistema table here as well, even though its panel
        ' stays hidden; Bajas1_Click fills it again before showing that panel.
        objDataSet = objAdministracion.GetDatos("Sistema", conexion)

        ComboBoxBajaSistema.DataSource = objDataSet.Tables("Sistema")
        ComboBoxBajaSistema.DisplayMember = objDataSet.Tables("Sistema").Columns(0).ToString
        ComboBoxBajaSistema.ValueMember = objDataSet.Tables("Sistema").Columns(0).ToString


        ' The group grid gets its own fresh Grupo fetch, which now replaces the Sistema result in
        ' objDataSet.
        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        C1TrueDBGrid1.DataSource = objDataSet.Tables(0)
        C1TrueDBGrid1.Refresh()
        C1TrueDBGrid1.Size = New Size(228, 460)

        TextBoxNombreGrupo.Focus()
        ' Hides display columns 2 and 3 of the first split, so the Grupo result has to have at
        ' least four columns or the index lookup fails.
        C1TrueDBGrid1.Splits(0).DisplayColumns(2).Visible = False
        C1TrueDBGrid1.Splits(0).DisplayColumns(3).Visible = False

    End Sub

    ''' <summary>
    ''' Opens the delete-group form (300 by 160) beside the group list.
    ''' </summary>
    Private Sub Bajas2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bajas2.Click

        'Ocualto las demas tablas
        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()

        'Aqui se actualiza la tabla de grupos
        GroupBoxVistaGrupos.Show()
        GroupBoxVistaGrupos.Size = New Size(265, 515)

        GroupBoxBajaGrupo.Show()
        GroupBoxBajaGrupo.Size = New Size(300, 160)

        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()
        GroupBoxVistaUsuarios.Hide()
        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()

        GroupBoxActualizarSistema.Hide()

        ' The Grupo table is fetched twice, once for the combo box and once for the grid, so the
        ' two controls are bound to separate DataSets rather than sharing one table.
        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        ComboBoxBajaGrupo.DataSource = objDataSet.Tables("Grupo")
        ComboBoxBajaGrupo.DisplayMember = objDataSet.Tables("Grupo").Columns(0).ToString
        ComboBoxBajaGrupo.ValueMember = objDataSet.Tables("Grupo").Columns(0).ToString


        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        C1TrueDBGrid1.DataSource = objDataSet.Tables(0)
        C1TrueDBGrid1.Refresh()
        C1TrueDBGrid1.Size = New Size(228, 460)

        ' Focus goes to the combo box because deleting starts with picking an existing group.
        ComboBoxBajaGrupo.Focus()

    End Sub

    ''' <summary>
    ''' Opens the update-group form (300 by 255) beside the group list and loads the groups into the
    ''' update combo box and the grid.
    ''' </summary>
    Private Sub RibbonButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton12.Click


        'Ocualto las demas tablas
        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()
        GroupBoxVistaGrupos.Show()
        GroupBoxVistaGrupos.Size = New Size(265, 515)


        'Aqui se actualiza la tabla de grupos
        GroupBoxActualizacionGrupo.Show()
        GroupBoxActualizacionGrupo.Size = New Size(300, 255)

        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()

        GroupBoxVistaGrupos.Show()
        GroupBoxVistaGrupos.Size = New Size(265, 515)

        GroupBoxActualizarSistema.Hide()

        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        ComboBoxActualizaGrupo.DataSource = objDataSet.Tables("Grupo")
        ComboBoxActualizaGrupo.DisplayMember = objDataSet.Tables("Grupo").Columns(0).ToString
        ComboBoxActualizaGrupo.ValueMember = objDataSet.Tables("Grupo").Columns(0).ToString

        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        C1TrueDBGrid1.DataSource = objDataSet.Tables(0)
        C1TrueDBGrid1.Refresh()
        C1TrueDBGrid1.Size = New Size(228, 460)

        ComboBoxActualizaGrupo.Focus()


    End Sub

    ''' <summary>
    ''' Hides every panel and loads nothing, which leaves the form area empty.
    ''' </summary>
    Private Sub RibbonButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        'Ocualto las demas tablas
        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()
        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()

        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

    End Sub

    ''' <summary>
    ''' Runs when the Permisos tab is selected or RibbonButton4 is clicked. It resets the window to
    ''' 600 by 700 and shows only the permissions panel at 575 by 500.
    ''' </summary>
    Private Sub RibbonButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Permisos.Select, RibbonButton4.Click

        Me.Size = New Size(600, 700)
        'Ocualto las demas tablas

        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()

        GroupBoxPermisosUsuario.Show()
        GroupBoxPermisosUsuario.Size = New Size(575, 500)
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()
        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()

        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        ' The flag is cleared before the combo boxes are rebound, because assigning a DataSource
        ' can change the selection and raise the combo box's selection events.
        blnProcesoActivado = False

        ' DataSource has to be set to Nothing before Items.Clear, because WinForms refuses to
        ' clear the Items of a combo box that is still data-bound.
        ComboBoxPermisoSistema.DataSource = Nothing
        ComboBoxPermisoSistema.Items.Clear()

        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        ' The group combo box and the system combo box each bind column 0 as both the displayed
        ' text and the value, so a selection yields that column's value directly.
        ComboBox1.DataSource = objDataSet.Tables("Grupo")
        ComboBox1.DisplayMember = objDataSet.Tables("Grupo").Columns(0).ToString
        ComboBox1.ValueMember = objDataSet.Tables("Grupo").Columns(0).ToString

        objDataSet = objAdministracion.GetDatos("Sistema", conexion)

        ComboBoxPermisoSistema.DataSource = objDataSet.Tables("Sistema")
        ComboBoxPermisoSistema.DisplayMember = objDataSet.Tables("Sistema").Columns(0).ToString
        ComboBoxPermisoSistema.ValueMember = objDataSet.Tables("Sistema").Columns(0).ToString

    End Sub

    ''' <summary>
    ''' Shows only the system list, widened to 528 pixels because there is no form beside it; the
    ''' grid inside stays 228 by 460.
    ''' </summary>
    Private Sub RibbonButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton21.Click


        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()

        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()

        GroupBoxVistaSistemas.Show()
        GroupBoxVistaSistemas.Size = New Size(528, 515)

        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()


        objDataSet = objAdministracion.GetDatos("Sistema", conexion)

        C1TrueDBGridVistaSistemas.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaSistemas.Refresh()
        C1TrueDBGridVistaSistemas.Size = New Size(228, 460)

    End Sub

    ''' <summary>
    ''' Hides every panel and fetches the Sistema table into objDataSet without binding it to any
    ''' control.
    ''' </summary>
    Private Sub RibbonButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()

        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()

        GroupBoxVistaSistemas.Hide()
        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        objDataSet = objAdministracion.GetDatos("Sistema", conexion)

    End Sub

    ''' <summary>
    ''' Opens the delete-system form (300 by 160) beside the system list, fills ComboBoxBajaSistema
    ''' with the system names and moves focus to Button12.
    ''' </summary>
    Private Sub Bajas1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bajas1.Click

        'Ocualto las demas tablas

        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()

        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Show()
        GroupBoxBajaSistema.Size = New Size(300, 160)

        GroupBoxVistaSistemas.Show()
        GroupBoxVistaSistemas.Size = New Size(265, 515)
        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        objDataSet = objAdministracion.GetDatos("Sistema", conexion)

        ComboBoxBajaSistema.DataSource = objDataSet.Tables("Sistema")
        ComboBoxBajaSistema.DisplayMember = objDataSet.Tables("Sistema").Columns(0).ToString
        ComboBoxBajaSistema.ValueMember = objDataSet.Tables("Sistema").Columns(0).ToString


        ' A second, separate Sistema fetch feeds the grid, so the combo box keeps its own table
        ' from the fetch above.
        objDataSet = objAdministracion.GetDatos("Sistema", conexion)

        C1TrueDBGridVistaSistemas.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaSistemas.Refresh()
        C1TrueDBGridVistaSistemas.Size = New Size(228, 460)

        Button12.Focus()

    End Sub

    ''' <summary>
    ''' Runs when the Sistemas tab is selected or Altas1 is clicked, and opens the add-system form
    ''' (300 by 160) beside the system list with focus on the name box.
    ''' </summary>
    Private Sub Altas1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sistemas.Select, Altas1.Click

        'Ocualto las demas tablas

        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()

        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Show()
        GroupBoxAltaSistema.Size = New Size(300, 160)
        GroupBoxBajaSistema.Hide()

        GroupBoxVistaSistemas.Show()
        GroupBoxVistaSistemas.Size = New Size(265, 515)
        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        ' Only the grid is loaded here; the add form takes a typed name, so no combo box needs
        ' data.
        objDataSet = objAdministracion.GetDatos("Sistema", conexion)

        C1TrueDBGridVistaSistemas.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaSistemas.Refresh()
        C1TrueDBGridVistaSistemas.Size = New Size(228, 460)

        TextBoxAltaSistema.Focus()

    End Sub

    ''' <summary>
    ''' Shows the users-by-group panel and fills its combo box with the groups; no grid is bound in
    ''' this handler.
    ''' </summary>
    Private Sub RibbonButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton3.Click

        'Ocualto las demas tablas

        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Hide()

        GroupBoxActualizacionGrupo.Hide()

        'Aqui se actualiza la tabla de UsuarioxGrupo
        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()

        GroupBoxVistaUsuarioxGrupo.Show()
        GroupBoxVistaUsuarioxGrupo.Size = New Size(265, 515)

        GroupBoxVistaSistemas.Hide()
        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        ComboBoxVistaxGruposUsuario.DataSource = objDataSet.Tables("Grupo")
        ComboBoxVistaxGruposUsuario.DisplayMember = objDataSet.Tables("Grupo").Columns(0).ToString
        ComboBoxVistaxGruposUsuario.ValueMember = objDataSet.Tables("Grupo").Columns(0).ToString


    End Sub

    ''' <summary>
    ''' Opens the update-user form (300 by 260) beside the user list. It makes three fetches in
    ''' order: users for the user picker, groups for the group picker, then the joined
    ''' user-password-group rows for the grid.
    ''' </summary>
    Private Sub RibbonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton1.Click

        'Ocualto las demas tablas

        GroupBoxAltaGrupo.Hide()

        GroupBoxVistaUsuarios.Show()
        GroupBoxVistaUsuarios.Size = New Size(265, 515)

        GroupBoxActualizarUsuarios.Show()
        GroupBoxActualizarUsuarios.Size = New Size(300, 260)

        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()

        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        'Aqui se actualiza la tabla de usuarios

        objDataSet = objAdministracion.GetDatos("Usuario", conexion)

        ' Binding column 0 of the Usuario table as both text and value means the picker's
        ' SelectedValue is that first column's value.
        ComboBoxActualizarUsuario.DataSource = objDataSet.Tables("Usuario")
        ComboBoxActualizarUsuario.DisplayMember = objDataSet.Tables("Usuario").Columns(0).ToString
        ComboBoxActualizarUsuario.ValueMember = objDataSet.Tables("Usuario").Columns(0).ToString

        'Aqui se actualizan los grupos

        objDataSet = objAdministracion.GetDatos("Grupo", conexion)

        ComboBoxActualizarGrupo.DataSource = objDataSet.Tables("Grupo")
        ComboBoxActualizarGrupo.DisplayMember = objDataSet.Tables("Grupo").Columns(0).ToString
        ComboBoxActualizarGrupo.ValueMember = objDataSet.Tables("Grupo").Columns(0).ToString


        objDataSet = objAdministracion.GetUsuarioPasswordGrupo(conexion)

        C1TrueDBGridVistaUsuarios.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaUsuarios.Refresh()
        C1TrueDBGridVistaUsuarios.Size = New Size(228, 460)

        ' Focus goes to the password box, while the user and group are chosen from the combo boxes
        ' filled above.
        TextBoxActualizarPassword.Focus()

    End Sub

    ''' <summary>
    ''' Opens the delete-user form (300 by 160) beside the user list, fills the user picker from the
    ''' Usuario table and the grid from GetUsuarioPasswordGrupo.
    ''' </summary>
    Private Sub Bajas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bajas.Click

        'Ocualto las demas tablas

        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()

        GroupBoxBajasUsuarios.Show()
        GroupBoxBajasUsuarios.Size = New Size(300, 160)

        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()

        GroupBoxVistaUsuarios.Show()
        GroupBoxVistaUsuarios.Size = New Size(265, 515)
        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()

        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()

        GroupBoxVistaSistemas.Hide()
        GroupBoxVistaGrupos.Hide()

        GroupBoxActualizarSistema.Hide()

        'Aqui se actualiza la tabla de usuarios

        objDataSet = objAdministracion.GetDatos("Usuario", conexion)

        ComboBoxBajaUsuario.DataSource = objDataSet.Tables("Usuario")
        ComboBoxBajaUsuario.DisplayMember = objDataSet.Tables("Usuario").Columns(0).ToString
        ComboBoxBajaUsuario.ValueMember = objDataSet.Tables("Usuario").Columns(0).ToString

        objDataSet = objAdministracion.GetUsuarioPasswordGrupo(conexion)

        C1TrueDBGridVistaUsuarios.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaUsuarios.Refresh()
        C1TrueDBGridVistaUsuarios.Size = New Size(228, 460)

        ' Focus goes to the accept button, so pressing Enter confirms the user shown first in the
        ' picker unless another one is chosen.
        ButtonAceptarBajaUsuario.Focus()

    End Sub

End Class
