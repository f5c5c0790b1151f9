Imports System.IO
Imports BasedeDatos
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The admin panels share one area of the form, so each ribbon handler hides every panel it
    ''' does not use. This one keeps only the group list, at 265x515, with its grid at 228x460
    ''' inside.
    ''' </summary>
    Private Sub RibbonButton6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton6.Click
        GroupBoxVistaGrupos.Show()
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
        GroupBoxVistaGrupos.Size = New System.Drawing.Size(265, 515)
        GroupBoxActualizarSistema.Hide()

        ' objDataSet is shared by the whole form, so this call replaces whatever another handler
        ' left in it.
        objDataSet = objAdministracion.GetDatos("Grupo", conexion)
        C1TrueDBGrid1.DataSource = objDataSet.Tables(0)
        C1TrueDBGrid1.Refresh()
        C1TrueDBGrid1.Size = New System.Drawing.Size(228, 460)

    End Sub

    ''' <summary>
    ''' Opens the system update view: the system list next to the update panel that holds ComboBox4,
    ''' TextBox3 and the file path in TextBox4, which Button18 uses.
    ''' </summary>
    Private Sub RibbonButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton7.Click
        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Hide()
        GroupBoxVistaUsuarios.Hide()
        GroupBoxActualizacionGrupo.Hide()
        GroupBoxActualizarSistema.Size = New System.Drawing.Size(300, 200)
        GroupBoxVistaUsuarioxGrupo.Hide()
        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Show()
        GroupBoxVistaSistemas.Size = New System.Drawing.Size(265, 515)
        GroupBoxVistaGrupos.Hide()
        GroupBoxActualizarSistema.Show()

        objDataSet = objAdministracion.GetDatos("Sistema", conexion)
        ' ComboBox4 shows and returns the first column of the "Sistema" table, so ComboBox4.Text
        ' is the system name that Button18 passes to the data layer.
        ComboBox4.DataSource = objDataSet.Tables("Sistema")
        ComboBox4.DisplayMember = objDataSet.Tables("Sistema").Columns(0).ToString
        ComboBox4.ValueMember = objDataSet.Tables("Sistema").Columns(0).ToString

        objDataSet = objAdministracion.GetDatos("Sistema", conexion)
        C1TrueDBGridVistaSistemas.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaSistemas.Refresh()
        C1TrueDBGridVistaSistemas.Size = New System.Drawing.Size(228, 460)
        ' Clears the description and the file path so text left from an earlier visit is not sent
        ' by Button18.
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox3.Focus()

    End Sub
    'para registrar el grupo de componentes por sistema 
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' An empty system name stops the handler before anything is written or any file is opened.
        If ComboBox4.Text = "" Then
            MessageBox.Show("El nombre del sistema es necesario", "Datos Incompletos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' ActualizarSistema receives the system name and TextBox3's text. Whether it returns
            ' True or False, execution continues to the component file, so components are imported
            ' even when this update returns False.
            If objAdministracion.ActualizarSistema(ComboBox4.Text, TextBox3.Text, conexion) = True Then
                TextBox3.Clear()
                objDataSet = objAdministracion.GetDatos("Sistema", conexion)
                C1TrueDBGridVistaSistemas.DataSource = objDataSet.Tables(0)
                C1TrueDBGridVistaSistemas.Refresh()
            Else
                TextBox3.Clear()
                ComboBox4.Refresh()
            End If
        End If
        ' lector is declared outside the Try so the Catch can close it when the file opened but a
        ' later step threw.
        Dim lector As StreamReader = Nothing
        Try
            ' TextBox4 holds the path chosen through Button10. An empty or missing path makes the
            ' constructor throw, which lands in the Catch and shows "Archivo Incorrecto".
            lector = New StreamReader(TextBox4.Text)
            Dim sLineaArchivo As String = ""
            Dim ArrComponentes As New ArrayList
            ' Components already recorded for the system are fetched once, before reading starts,
            ' and every file line is checked against this one snapshot.
            Dim dsComponenteAct As DataSet = objAdministracion.getComponentesSistema(ComboBox4.Text, conexion)
            Dim blnExist As Boolean
            ' Reads one line per pass. ReadLine returns Nothing at end of file, which both skips
            ' the body and ends the loop.
            Do
                sLineaArchivo = lector.ReadLine
                If sLineaArchivo IsNot Nothing Then
                    blnExist = False
                    ' Each line is compared with = as it stands, without trimming, against every
                    ' NombreComponente. Lines are checked only against the database, not against
                    ' each other. Example: the database holds "Caja" and the file has "Caja",
                    ' "Ventas", "Ventas", so ArrComponentes ends with "Ventas" twice.
                    For i = 0 To dsComponenteAct.Tables("Componentes").Rows.Count - 1
                        If dsComponenteAct.Tables("Componentes").Rows(i)("NombreComponente").ToString = sLineaArchivo Then
                            blnExist = True
                        End If
                    Next
                    If blnExist = True Then
                        blnExist = False
                    Else
                        ArrComponentes.Add(sLineaArchivo)
                    End If
                End If
            Loop While sLineaArchivo IsNot Nothing
            ' The file is closed before the insert, so it is released whatever InsertarComponentes
            ' returns.
            lector.Close()
            'Hacer el recorrido de los componentes en el archivo
            If objAdministracion.InsertarComponentes(ArrComponentes, ComboBox4.Text, conexion) = True Then
                ' The message names the system picked in ComboBox4.
                MessageBox.Show("El Sistema" + ComboBox4.Text + " fue actualizado correctamente", "Actualización de Componentes", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The system grid is reloaded only after a successful insert, so it reflects the
                ' new components.
                objDataSet = objAdministracion.GetDatos("Sistema", conexion)
                C1TrueDBGridVistaSistemas.DataSource = objDataSet.Tables(0)
                C1TrueDBGridVistaSistemas.Refresh()
            Else

                ' Any False result from InsertarComponentes is reported to the user as the file
                ' having no new components.
                MessageBox.Show("No existen actualizaciones en el Archivo", "Actualización de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        Catch ex As Exception
            ' Any exception from opening, reading or inserting ends here. The Nothing check
            ' matters when the constructor itself threw and lector was never assigned.
            If lector IsNot Nothing Then lector.Close()
            MessageBox.Show("Archivo Incorrecto", "Validación del Archivo", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub


    Private Sub Button14_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    'Seleccionar los usuarios por grupos para asignar permisos para los sistemas
    Private Sub ComboBox1_SelectedIndexChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Lists the users of the group chosen in ComboBox1 for the per-user permission panel.
        Dim dsUsuarios As DataSet = objAdministracion.GetUsuarioGrupo(ComboBox1.Text, conexion)
        ComboBoxPermisoUsuarios.ResetText()
        If dsUsuarios.Tables(0).Rows.Count > 0 Then
            dsUsuarios.Tables(0).Rows.Add("Todos")
        End If

        ComboBoxPermisoUsuarios.DataSource = dsUsuarios.Tables(0)
        ComboBoxPermisoUsuarios.DisplayMember = dsUsuarios.Tables(0).Columns(0).ToString
        ComboBoxPermisoUsuarios.ValueMember = dsUsuarios.Tables(0).Columns(0).ToString
        ComboBoxPermisoUsuarios.Refresh()
        ' The loop bound is fixed at the starting column count and each pass removes index 0, so
        ' all columns go. Example: with 4 columns, four removals at index 0 empty the grid.
        For i = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns.RemoveAt(0)
        Next


        ' Button17 stays disabled until the grid is rebuilt for the new group.
        Button17.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears only the description; ComboBox4 and TextBox4 keep their values.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        TextBox3.Clear()
        TextBox3.Focus()
    End Sub


    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Part of the chain ComboBox4, then TextBox3, then Button18 for keyboard entry. Enter moves
    ''' on, and any other key released in the combo opens its drop-down list.
    ''' </summary>
    Private Sub MoveNSaD(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ComboBox4.KeyUp
        If e.KeyData = Keys.Enter Then
            e.Handled = True
            TextBox3.Focus()
        Else
            e.Handled = True
            ComboBox4.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Starts the new-group chain: the name field goes to TextBox1, and MoveDaB2 then takes Enter
    ''' on to Button2.
    ''' </summary>
    Private Sub MoveNGaD(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxNombreGrupo.KeyUp
        If e.KeyData = Keys.Enter Then
            TextBox1.Focus()
        End If
    End Sub

    Private Sub MoveDaB2(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyData = Keys.Enter Then
            Button2.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Resets the new-group form and puts the cursor back on the name.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBoxNombreGrupo.Clear()
        TextBox1.Clear()
        TextBoxNombreGrupo.Focus()

    End Sub

    ''' <summary>
    ''' Only returns focus to the system combo of the removal panel.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ComboBoxBajaSistema.Focus()
    End Sub

    ''' <summary>
    ''' Same Enter and drop-down pattern for the group chosen for update; Enter continues to the new
    ''' name field.
    ''' </summary>
    Private Sub MoveNGaD1(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ComboBoxActualizaGrupo.KeyUp
        If e.KeyData = Keys.Enter Then
            TextBoxActualizaGrupo.Focus()
        Else
            ComboBoxActualizaGrupo.DroppedDown = True
        End If
    End Sub

    Private Sub ComboBoxBajaGrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button4.Focus()

    End Sub

    ''' <summary>
    ''' Picking a group to update sends the cursor straight to its new name.
    ''' </summary>
    Private Sub ComboBoxActualizaGrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxActualizaGrupo.SelectedIndexChanged
        TextBoxActualizaGrupo.Focus()

    End Sub

    Private Sub MoveDaB6(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxActualizaGrupo.KeyUp
        If e.KeyData = Keys.Enter Then
            Button6.Focus()
        End If
    End Sub

    ''' <summary>
    ''' New-user chain: user name, password, repeated password, group combo, then the accept button
    ''' through MoveGaBAU.
    ''' </summary>
    Private Sub MoveNUaC(ByVal sender As Object, ByVal e As KeyEventArgs) Handles InputUsuario.KeyUp
        If e.KeyData = Keys.Enter Then
            InputPassword.Focus()
        End If
    End Sub

    Private Sub MoveCaCC(ByVal sender As Object, ByVal e As KeyEventArgs) Handles InputPassword.KeyUp
        If e.KeyData = Keys.Enter Then
            InputRePassword.Focus()
        End If
    End Sub

    Private Sub MoveCCaG(ByVal sender As Object, ByVal e As KeyEventArgs) Handles InputRePassword.KeyUp
        If e.KeyData = Keys.Enter Then
            ComboBoxGrupoUsuario.Focus()
        End If
    End Sub

    Private Sub ComboBoxGrupoUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonAceptarAltaUsuario.Focus()
    End Sub

    ''' <summary>
    ''' The Try turns any exception raised while moving focus or opening the list into a generic
    ''' message instead of letting it leave the key event.
    ''' </summary>
    Private Sub MoveGaBAU(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ComboBoxGrupoUsuario.KeyUp
        Try
            If e.KeyData = Keys.Enter Then
                e.Handled = True
                ButtonAceptarAltaUsuario.Focus()
            Else
                ComboBoxGrupoUsuario.DroppedDown = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la Instancia", "validación", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    Private Sub ButtonCancelarAltaUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelarAltaUsuario.Click
        'Para limpiar los datos del formulario FormAltaUsuario
        InputUsuario.Clear()
        InputPassword.Clear()
        InputRePassword.Clear()
        InputUsuario.Focus()
    End Sub


    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button4.Focus()
    End Sub

    Private Sub ComboBoxActualizarUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBoxActualizarPassword.Focus()
    End Sub

    ''' <summary>
    ''' Update-user chain: password, repeated password, group combo, then the accept button through
    ''' MoveGaBADU.
    ''' </summary>
    Private Sub MoveCaCCA(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxActualizarPassword.KeyUp
        If e.KeyData = Keys.Enter Then
            TextBoxActualizarRePassword.Focus()
        End If
    End Sub

    Private Sub MoveCCaGA(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxActualizarRePassword.KeyUp
        If e.KeyData = Keys.Enter Then
            ComboBoxActualizarGrupo.Focus()
        End If
    End Sub

    Private Sub ComboBoxActualizarGrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonAceptarActualizarUsuario.Focus()
    End Sub


    ''' <summary>
    ''' Clears only the password fields; the selected user and group are kept.
    ''' </summary>
    Private Sub ButtonCancelarActualizarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelarActualizarUsuario.Click
        TextBoxActualizarPassword.Clear()
        TextBoxActualizarRePassword.Clear()
        TextBoxActualizarPassword.Focus()
    End Sub

    ''' <summary>
    ''' New-system chain: TextBoxAltaSistema to TextBox2 to Button8.
    ''' </summary>
    Private Sub MoveRASaD(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxAltaSistema.KeyUp
        If e.KeyData = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub MoveDaB8(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox2.KeyUp
        If e.KeyData = Keys.Enter Then
            Button8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets the new-system form and returns the cursor to the name.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TextBoxAltaSistema.Clear()
        TextBox2.Clear()
        TextBoxAltaSistema.Focus()
    End Sub
    ' para dar de baja Sistema

    Private Sub ComboBoxBajaSistema_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button12.Focus()
    End Sub


    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Finishes the ComboBox4, TextBox3, Button18 chain started in MoveNSaD.
    ''' </summary>
    Private Sub MoveDaB18(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox3.KeyUp
        If e.KeyData = Keys.Enter Then
            Button18.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears only the new group name; the chosen group stays selected.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TextBoxActualizaGrupo.Clear()
        TextBoxActualizaGrupo.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors MoveGaBAU for the update-user panel.
    ''' </summary>
    Private Sub MoveGaBADU(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ComboBoxActualizarGrupo.KeyUp
        Try
            If e.KeyData = Keys.Enter Then
                e.Handled = True
                ButtonAceptarActualizarUsuario.Focus()
            Else
                ComboBoxActualizarGrupo.DroppedDown = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la Instancia", "validación", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Closing this form also closes LoginAdmin.
    ''' </summary>
    Private Sub Cerrar(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        LoginAdmin.Close()
    End Sub

    ''' <summary>
    ''' Toggles chkValue and writes it into columns 1 through the second-to-last of every row in
    ''' DataGridView1. The value is also stored in the last column's Tag, which
    ''' DataGridView1_CellContentClick reads, so the two handlers stay in step. Example: with 8
    ''' columns, cells 1 to 6 get the value and cell 7's Tag holds it.
    ''' </summary>
    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        chkValue = Not chkValue
        For i = 0 To DataGridView1.RowCount - 1
            For k = 1 To DataGridView1.ColumnCount - 2
                DataGridView1.Rows(i).Cells(k).Value = chkValue
            Next
            DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Tag = chkValue
        Next
    End Sub

    ''' <summary>
    ''' The chosen path is only stored here; Button18 opens and reads it.
    ''' </summary>
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        OpenFileDialog1.ShowDialog()
        TextBox4.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Marking Enter as handled stops the control from processing it further before focus moves to
    ''' TextBox3. Other keys pass through unchanged.
    ''' </summary>
    Private Sub Avanzar(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            If e.KeyChar = Chr(Keys.Enter) Then
                e.Handled = True
                TextBox3.Focus()
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la Instancia", "validación", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike Avanzar, any key other than Enter opens the drop-down list, and the key itself is
    ''' left to the combo.
    ''' </summary>
    Private Sub avacdu(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBoxActualizarUsuario.KeyPress
        Try
            If e.KeyChar = Chr(Keys.Enter) Then
                e.Handled = True
                TextBoxActualizarPassword.Focus()
            Else
                ComboBoxActualizarUsuario.DroppedDown = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la Instancia", "validación", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Enter confirms the group to delete by moving to Button4; other keys open the list.
    ''' </summary>
    Private Sub avbg(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBoxBajaGrupo.KeyPress
        Try
            If e.KeyChar = Chr(Keys.Enter) Then
                e.Handled = True
                Button4.Focus()
            Else
                ComboBoxBajaGrupo.DroppedDown = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la Instancia", "validación", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves from the user to delete to its accept button; other keys open the list.
    ''' </summary>
    Private Sub avabU(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBoxBajaUsuario.KeyPress
        Try
            If e.KeyChar = Chr(Keys.Enter) Then
                e.Handled = True
                ButtonAceptarBajaUsuario.Focus()
            Else
                ComboBoxBajaUsuario.DroppedDown = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la Instancia", "validación", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves from the system to delete to Button12; other keys open the list.
    ''' </summary>
    Private Sub avBS(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBoxBajaSistema.KeyPress
        Try
            If e.KeyChar = Chr(Keys.Enter) Then
                e.Handled = True
                Button12.Focus()
            Else
                ComboBoxBajaSistema.DroppedDown = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la Instancia", "validación", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    Private Sub RibbonButton41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton41.Click

        ' visualiza las opciones de configurar sistema del administrador
        ' configura sistema para los usuarios
        'visualiza los items que se van a configurar
        'Este es el botón de permiso a sistema y empresa
        Me.Size = New System.Drawing.Size(600, 700)
        GroupBoxAltaGrupo.Hide()
        GroupBoxActualizarUsuarios.Hide()
        GroupBoxAltasUsuarios.Hide()
        GroupBoxBajaGrupo.Hide()
        GroupBoxBajasUsuarios.Hide()
        GroupBoxVistaUsuarios.Hide()
        GroupBoxActualizacionGrupo.Hide()
        GroupBoxVistaUsuarioxGrupo.Hide()
        GroupBoxAltaSistema.Hide()
        GroupBoxBajaSistema.Hide()
        GroupBoxVistaSistemas.Hide()
        GroupBoxVistaGrupos.Hide()
        GroupBoxActualizarSistema.Hide()
        GroupBoxPermisosUsuario.Hide()
        GroupBoxPermisosEmpresa.Show()
        GroupBoxPermisosEmpresa.Size = New System.Drawing.Size(575, 500)
        ' A data-bound ComboBox does not allow its Items to be changed, so DataSource is released
        ' before Items.Clear.
        cmbSistemaE.DataSource = Nothing
        cmbSistemaE.Items.Clear()
        ' Clearing blnProcesoActivado first means the selection events raised by the bindings
        ' below only empty the grid instead of running cmdConfiguraE.
        blnProcesoActivado = False
        objDataSet = objAdministracion.GetDatos("Grupo", conexion)
        ' Binding cmbGrupoE raises its SelectedIndexChanged, which reads this DataTable back
        ' through DataSource and loads the group's users.
        cmbGrupoE.DataSource = objDataSet.Tables("Grupo")
        cmbGrupoE.DisplayMember = objDataSet.Tables("Grupo").Columns(0).ToString
        cmbGrupoE.ValueMember = objDataSet.Tables("Grupo").Columns(0).ToString

        objDataSet = objAdministracion.GetDatos("Sistema", conexion)
        cmbSistemaE.DataSource = objDataSet.Tables("Sistema")
        cmbSistemaE.DisplayMember = objDataSet.Tables("Sistema").Columns(0).ToString
        cmbSistemaE.ValueMember = objDataSet.Tables("Sistema").Columns(0).ToString

    End Sub

    ' selecciona el grupo al que se van a dar configura permisos
    Private Sub cmbGrupoE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGrupoE.SelectedIndexChanged
        Dim dtTable As DataTable
        Dim dtGrupo As DataRow
        Dim strPropietario As String
        Dim dsUsuarios As DataSet = objAdministracion.GetUsuarioGrupo(cmbGrupoE.Text, conexion)
        ' DataSource is read back as the DataTable bound in RibbonButton41, so this handler
        ' depends on that binding.
        dtTable = cmbGrupoE.DataSource
        ' Single quotes are doubled so the filter expression stays valid. Example: Ventas'1
        ' becomes 'Ventas''1'. When no idGrupo matches, the label and check box keep their
        ' previous values.
        If dtTable.Select("idGrupo = '" + cmbGrupoE.Text.Replace("'", "''") + "'").Count > 0 Then
            dtGrupo = dtTable.Select("idGrupo = '" + cmbGrupoE.Text.Replace("'", "''") + "'")(0)
            ' lblSucursalGpo carries the group's IdentEmpresas to GetPermisosEmpresaSistema.
            ' chkSiSucursalesEmp is checked only when ManejaSucursales is exactly "1", and it
            ' later decides whether the Sucursal grid column is visible.
            lblSucursalGpo.Text = dtGrupo("IdentEmpresas").ToString
            strPropietario = dtGrupo("ManejaSucursales").ToString
            chkSiSucursalesEmp.Checked = If(strPropietario = "1", True, False)
        End If
        cmbUsuarioE.ResetText()

        If dsUsuarios.Tables(0).Rows.Count > 0 Then
            dsUsuarios.Tables(0).Rows.Add("Todos")
        End If

        cmbUsuarioE.DataSource = dsUsuarios.Tables(0)
        cmbUsuarioE.DisplayMember = dsUsuarios.Tables(0).Columns(0).ToString
        cmbUsuarioE.ValueMember = dsUsuarios.Tables(0).Columns(0).ToString
        cmbUsuarioE.Refresh()

        ' Removes every column with the same index-0 idiom used for DataGridView1.
        For i = 0 To dgvPEmpresa.ColumnCount - 1
            dgvPEmpresa.Columns.RemoveAt(0)
        Next

        ' Saving stays disabled until cmdConfiguraE builds a grid for the newly chosen group.
        cmdGuardar.Enabled = False
    End Sub
    ' configura las opciones que se van a tener en la empresa
    Private Sub cmdConfiguraE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfiguraE.Click
        Dim chk As DataGridViewCheckBoxColumn
        Dim drUsuario As DataRowView
        ' verifica si no hay un sistema seleccionado o un usuario entonces envia un mensaje de error
        If cmbSistemaE.Text = "" OrElse cmbUsuarioE.Text = "" Then
            MessageBox.Show("Todos los campos son necesarios", "Datos Incompletos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            For i = 0 To dgvPEmpresa.ColumnCount - 1
                dgvPEmpresa.Columns.RemoveAt(0)
            Next      ' si ya hay seleccionado un sistema entonces le quita las opciones en el datagrid

            'selecciona el índice del combo del usuario
            ' sirve para checar la zona
            drUsuario = cmbUsuarioE.Items(0)
            ' Saving and select-all become usable only once a grid exists for the chosen user and
            ' system.
            cmdGuardar.Enabled = True
            cmdSelectE.Enabled = True
            If cmbUsuarioE.Text = "Todos" Then
                'Todos los sistemas llenan el datagrid
                objDataSet = objAdministracion.GetPermisosEmpresaSistema(cmbSistemaE.Text, drUsuario.Item(0).ToString, conexion, lblSucursalGpo.Text)

            Else
                'Por usuario cargar datos del grid
                objDataSet = objAdministracion.GetPermisosEmpresaSistema(cmbSistemaE.Text, cmbUsuarioE.Text, conexion, lblSucursalGpo.Text)
            End If
            ' Column 0 of the returned table holds the company key that cmdGuardar saves, and
            ' column 1 holds the stored permission number.
            dgvPEmpresa.DataSource = objDataSet.Tables(0)
            ' The unbound check column is inserted at index 2, so the table's third column moves
            ' to index 3 and is renamed Sucursal. cmdGuardar reads the tick from cell 2 and the
            ' branch from cell 3 by these positions.
            chk = New DataGridViewCheckBoxColumn(False)
            chk.HeaderText = "Visualizar"
            dgvPEmpresa.Columns.Insert(2, chk)
            dgvPEmpresa.Columns(2).Width = 50
            dgvPEmpresa.Columns(2).Name = "Ejecutar"
            dgvPEmpresa.Columns(3).Width = 50
            dgvPEmpresa.Columns(3).Name = "Sucursal"
            ' Sucursal is shown only for groups whose ManejaSucursales value checked
            ' chkSiSucursalesEmp.
            dgvPEmpresa.Columns(3).Visible = chkSiSucursalesEmp.Checked
            dgvPEmpresa.Columns(3).HeaderText = "Sucursal"

            ' quitar los checks de todos los sistemas por default y que solo aparezca el check de execute
            For i = 0 To dgvPEmpresa.RowCount - 1
                ' The listed numbers are exactly the values from 0 to 31 that have the 2 bit set,
                ' so a row is ticked when its stored permission includes 2. cmdGuardar writes 2
                ' for a ticked row, which reloads ticked, and 32 for an unticked one, which is
                ' outside the list and reloads unticked. A non-numeric value makes Integer.Parse
                ' throw.
                Select Case Integer.Parse(dgvPEmpresa.Item(1, i).Value.ToString)
                    Case 2, 3, 6, 7, 10, 11, 14, 15, 18, 19, 22, 23, 26, 27, 30, 31
                        dgvPEmpresa.Item(2, i).Value = True
                End Select

            Next
            dgvPEmpresa.Columns(0).Width = 230
            ' Column 1 is hidden only after the loop above has read it.
            dgvPEmpresa.Columns(1).Visible = False
            dgvPEmpresa.Refresh()
            ' With chkValue reset, the next cmdSelectE click ticks every row.
            chkValue = False
            ' From now on, choosing another user in cmbUsuarioE reloads the grid automatically.
            blnProcesoActivado = True
        End If
    End Sub
    ' guarda las opciones seleccionadas en el DGRID de la empresa
    Private Sub cmdGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click
        Dim intRegistros As Integer = 0
        Dim intPermisos As Integer = 0
        Dim intSucursal As Integer = 0
        'Por cada registro del dgrid dar de alta su permiso este dato debe ser
        For i = 0 To dgvPEmpresa.RowCount - 1
            ' A row's value is 2 when its Ejecutar cell is ticked and 32 otherwise. Example:
            ' ticked gives 0 + 2 = 2; unticked leaves 0, which becomes 32.
            If dgvPEmpresa.Rows(i).Cells(2).Value = True Then
                intPermisos = 2 + intPermisos
            End If
            If intPermisos = 0 Then
                intPermisos = 32
            End If
            intSucursal = 0
            ' The branch number comes from cell 3 when it is numeric and is 0 otherwise.
            If IsNumeric(dgvPEmpresa.Rows(i).Cells(3).Value) Then intSucursal = Val(dgvPEmpresa.Rows(i).Cells(3).Value)
            'ejecutar la sentencia de inserción de permiso
            If cmbUsuarioE.Text = "Todos" Then
                ' blnGuardado turns False as soon as any single user's insert fails for this row.
                Dim blnGuardado As Boolean = True
                For k = 0 To cmbUsuarioE.Items.Count - 2
                    ' primer parámetro usuario, segundo empresa, tercer , cuarto sistema, , conexion
                    If Not objAdministracion.InsertarUsuariotieneEmpresa(DirectCast(cmbUsuarioE.Items(k), DataRowView)(0).ToString, dgvPEmpresa.Item(0, i).Value.ToString, intPermisos, cmbSistemaE.Text, intSucursal, conexion) Then blnGuardado = False
                Next
                ' Counted once per grid row in both branches, when it was written for every user,
                ' so the check below compares grid rows.
                If blnGuardado Then intRegistros += 1
            Else
                'Solo para el usuario selecionado
                If objAdministracion.InsertarUsuariotieneEmpresa(cmbUsuarioE.Text, dgvPEmpresa.Item(0, i).Value.ToString, intPermisos, cmbSistemaE.Text, intSucursal, conexion) Then intRegistros += 1
            End If ' cuando solo inserta para el usuario que Desea todos

            ' Reset so the next row starts again from 0.
            intPermisos = 0
        Next ' por cada registro de permiso por cliente

        ' Success is reported only when every grid row was counted. One failed row shows the error
        ' message even though the other rows have already been written.
        If intRegistros = dgvPEmpresa.RowCount Then
            MessageBox.Show("Los datos fueron guardados satisfactoriamente", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Los datos no fueron guardados correctamente vuelva a intentarlo", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ' le da un valor a todos los rows de la empresa
    Private Sub cmdSelectE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectE.Click
        ' Toggles chkValue and applies it to every row's Ejecutar cell. The first click after
        ' cmdConfiguraE ticks all rows, because cmdConfiguraE leaves chkValue False.
        chkValue = Not chkValue
        For i = 0 To dgvPEmpresa.RowCount - 1
            dgvPEmpresa.Rows(i).Cells(2).Value = chkValue
        Next

    End Sub

    ' si seleccione a un usuario hace la carga de informacion 
    Private Sub cmbUsuarioE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUsuarioE.SelectedIndexChanged
        ' When a system is chosen and a grid has already been configured, changing the user
        ' re-runs cmdConfiguraE for that user. Otherwise the grid is emptied.
        If cmbSistemaE.Text.Length > 0 And blnProcesoActivado Then
            cmdConfiguraE.PerformClick()
        Else
            dgvPEmpresa.DataSource = Nothing
            dgvPEmpresa.Columns.Clear()
        End If
    End Sub

    ' si selecciona un sistema
    Private Sub cmbSistemaE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSistemaE.SelectedIndexChanged
        ' A new system invalidates the current grid, so it is cleared and both buttons are
        ' disabled. Clearing blnProcesoActivado also stops user changes from reloading until
        ' cmdConfiguraE is clicked again.
        dgvPEmpresa.DataSource = Nothing
        dgvPEmpresa.Columns.Clear()
        cmdSelectE.Enabled = False
        cmdGuardar.Enabled = False
        blnProcesoActivado = False

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = DataGridView1.Columns("Todos").Index Then

            For i As Int16 = 2 To 6
                DataGridView1.Item(i, e.RowIndex).Value = Not CBool(DataGridView1.Item(e.ColumnIndex, e.RowIndex).Tag)
            Next
            DataGridView1.Item(e.ColumnIndex, e.RowIndex).Tag = Not CBool(DataGridView1.Item(e.ColumnIndex, e.RowIndex).Tag)
        End If
    End Sub
End Class
