' Implements the administration screen's actions: creating, deleting and updating groups, users
' and systems, and editing each user's permissions per system component. Each handler checks the
' form's inputs, calls a method on objAdministracion with the shared conexion, reports the result
' in a message box, then re-reads the affected table into objDataSet and rebinds the matching grid
' or combo. objDataSet is one shared field that every handler overwrites, so it always holds only
' the last query. Permissions appear as five checkbox columns built from a numeric value, and
' Button17 saves them back by summing the weights 16, 8, 4, 2 and 1.
Imports System
Imports BasedeDatos.BaseDatosSQLSERVER
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO.IsolatedStorage
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServerCe
Imports Microsoft.Synchronization.Data.Server
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Control Estadistico "

    ''' <summary>
    ''' Hides every group box on the form before loading the Sistema table; it has no Handles
    ''' clause, so it only runs if wired elsewhere.
    ''' </summary>
    Private Sub RibbonButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
        GroupBoxActualizarSistema.Hide()
        ' The result is stored but not bound to any control here.
        objDataSet = objAdministracion.GetDatos("Sistema", conexion)
    End Sub

#Region "Administración de Grupos"
    'ALTA GRUPOS
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Only an empty name is rejected here; every other check is left to InsertarGrupo, whose
        ' False result leads to the generic message below.
        If TextBoxNombreGrupo.Text = "" Then
            MessageBox.Show("El nombre del grupo es un campo necesario", _
                "Datos Incompletos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf objAdministracion.InsertarGrupo(TextBoxNombreGrupo.Text, TextBox1.Text, txtIdEmprGrupo.Text, chkSiSucursales.Checked, conexion) = True Then
            ' On success all four group inputs are reset so the next entry starts blank, including
            ' the company id and the branches checkbox.
            MessageBox.Show(TextBoxNombreGrupo.Text & " :fue dado de alta correctamente", _
            "Alta de Grupo", MessageBoxButtons.OK)
            TextBoxNombreGrupo.Clear()
            TextBox1.Clear()
            txtIdEmprGrupo.Clear()
            chkSiSucursales.Checked = False

            ' Re-reads the whole Grupo table so the grid shows the new row; the grid is bound to
            ' the first table of the new DataSet.
            objDataSet = objAdministracion.GetDatos("Grupo", conexion)
            C1TrueDBGrid1.DataSource = objDataSet.Tables(0)
            C1TrueDBGrid1.Refresh()

        Else
            ' On failure only the name and the second text box are cleared, so the company id and
            ' the checkbox keep their values for a retry.
            MessageBox.Show("Sus datos no son validos", "Validación de Grupo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBoxNombreGrupo.Clear()
            TextBox1.Clear()
        End If

    End Sub

    'Baja de Grupos
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' An empty combo text means there is nothing to pick, which the message reports as no
        ' groups existing.
        If ComboBoxBajaGrupo.Text = "" Then
            MessageBox.Show("No existen Grupos", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' A False result is reported as the group still containing elements.
            If objAdministracion.BorrarGrupo(ComboBoxBajaGrupo.Text, conexion) = True Then
                MessageBox.Show("El grupo " & ComboBoxBajaGrupo.Text & " ha sido eliminado satisfactoriamente", "Eliminación Satisfactoria", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' ResetText clears the shown text before the combo is rebound to the fresh table,
                ' so the deleted name does not stay visible.
                ComboBoxBajaGrupo.ResetText()
                ' The combo shows and returns the first column of Grupo for both display and
                ' value.
                objDataSet = objAdministracion.GetDatos("Grupo", conexion)
                ComboBoxBajaGrupo.DataSource = objDataSet.Tables("Grupo")
                ComboBoxBajaGrupo.DisplayMember = objDataSet.Tables("Grupo").Columns(0).ToString
                ComboBoxBajaGrupo.ValueMember = objDataSet.Tables("Grupo").Columns(0).ToString
                ComboBoxBajaGrupo.Refresh()

                ' A second read gives the grid its own DataSet, because objDataSet is reassigned
                ' and the combo keeps the table from the first read.
                objDataSet = objAdministracion.GetDatos("Grupo", conexion)
                C1TrueDBGrid1.DataSource = objDataSet.Tables(0)
                C1TrueDBGrid1.Refresh()
            Else
                MessageBox.Show("El grupo " & ComboBoxBajaGrupo.Text & " no se puede eliminar ya que contiene elementos", "Eliminación fallida", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    'Actualizacion de Grupos
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' The group to update is picked by the combo text; the new values come from the text box,
        ' company id and checkbox.
        If ComboBoxActualizaGrupo.Text = "" Then
            MessageBox.Show("El nombre del grupo es necesario", "Datos Incompletos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf objAdministracion.ActualizarGrupo(ComboBoxActualizaGrupo.Text, TextBoxActualizaGrupo.Text, txtIdEmprGrupoA.Text, chkSiSucursalesA.Checked, conexion) = True Then
            ' On success the edit fields are cleared but the combo keeps the selected group, so it
            ' can be updated again.
            MessageBox.Show(ComboBoxActualizaGrupo.Text & " :fue actualizado correctamente", _
            "Actualización de Grupo", MessageBoxButtons.OK)
            TextBoxActualizaGrupo.Clear()
            txtIdEmprGrupoA.Clear()
            chkSiSucursalesA.Checked = False

            objDataSet = objAdministracion.GetDatos("Grupo", conexion)
            C1TrueDBGrid1.DataSource = objDataSet.Tables(0)
            C1TrueDBGrid1.Refresh()
        Else
            ' Only the new name is cleared on failure; the company id and checkbox stay for a
            ' retry.
            MessageBox.Show("Error en la actualización", "Validación de Actualización", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBoxActualizaGrupo.Clear()
            ComboBoxActualizaGrupo.Refresh()
        End If
    End Sub
#End Region

#Region " ARCHIVO DE COMPONENTES "
    'Funcion para poder abrir el archivo con extension *.txt
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        ' The dialog result is not checked, so on Cancel the box gets whatever FileName already
        ' held, which may be empty; Button8 then reports the file as wrong.
        OpenFileDialog1.ShowDialog()
        TextBoxAltaSistema.Text = OpenFileDialog1.FileName

    End Sub

#End Region

#Region "Alta de Usuario"
    'ALTA USUARIOS
    Private Sub ButtonAceptarAltaUsuario_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAceptarAltaUsuario.Click

        ' All four fields must be filled before the two passwords are compared, so an empty
        ' password never reaches the match check.
        If InputUsuario.Text = "" OrElse _
            InputPassword.Text = "" OrElse _
            InputRePassword.Text = "" OrElse ComboBoxGrupoUsuario.Text = "" Then
            MessageBox.Show("Todos los campos son necesarios", "Datos Incompletos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf InputPassword.Text <> InputRePassword.Text Then
            ' On mismatch only the two password boxes are cleared, keeping the user name and
            ' group.
            MessageBox.Show("Escribe correctamente la contraseña en ambos campos", _
                "Validación de Contraseña", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            InputPassword.Clear()
            InputRePassword.Clear()
        ElseIf objAdministracion.InsertarUsuario(InputUsuario.Text, _
                InputPassword.Text, _
                Me.ComboBoxGrupoUsuario.Text, conexion) = True Then
            ' The group is passed as the combo's visible text, not its SelectedValue.
            MessageBox.Show(InputUsuario.Text & " :fue dado de alta correctamente", _
                "Alta de Usuario", MessageBoxButtons.OK)
            InputUsuario.Clear()
            InputPassword.Clear()
            InputRePassword.Clear()
            ' Rebinds the users grid with GetUsuarioPasswordGrupo, the same query used after
            ' delete and update, so all three show the same view.
            objDataSet = objAdministracion.GetUsuarioPasswordGrupo(conexion)
            C1TrueDBGridVistaUsuarios.DataSource = objDataSet.Tables(0)
            C1TrueDBGridVistaUsuarios.Refresh()
        Else
            ' A False result from InsertarUsuario clears all three text inputs but leaves the
            ' group selection.
            MessageBox.Show("Sus datos no son validos", _
                "Validación de Usuario", MessageBoxButtons.OK, MessageBoxIcon.Information)
            InputUsuario.Clear()
            InputPassword.Clear()
            InputRePassword.Clear()
        End If

    End Sub

    'Baja de usuarios
    Private Sub ButtonAceptarBajaUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAceptarBajaUsuario.Click
        ' An empty combo text is read as there being no users to delete.
        If ComboBoxBajaUsuario.Text = "" Then
            MessageBox.Show("No existen Usuarios", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf ComboBoxBajaUsuario.Text = "Administrador" Then
            ' The Administrador account is guarded by an exact, case-sensitive name match in the
            ' form before any call to BorrarUsuario.
            MessageBox.Show("El usuario Administrador no puede ser eliminado.", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Only the True path gives feedback.
            If objAdministracion.BorrarUsuario(ComboBoxBajaUsuario.Text, conexion) = True Then
                MessageBox.Show("El usuario " & ComboBoxBajaUsuario.Text & " ha sido eliminado satisfactoriamente", "Eliminación Satisfactoria", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Same rebind pattern as group deletion: clear the text, then bind to the first
                ' column of the re-read Usuario table.
                ComboBoxBajaUsuario.ResetText()
                ' objDataSet is overwritten here and again below, so the combo and the users grid
                ' end up bound to different DataSets.
                objDataSet = objAdministracion.GetDatos("Usuario", conexion)
                ComboBoxBajaUsuario.DataSource = objDataSet.Tables("Usuario")
                ComboBoxBajaUsuario.DisplayMember = objDataSet.Tables("Usuario").Columns(0).ToString
                ComboBoxBajaUsuario.ValueMember = objDataSet.Tables("Usuario").Columns(0).ToString
                ComboBoxBajaUsuario.Refresh()

                objDataSet = objAdministracion.GetUsuarioPasswordGrupo(conexion)
                C1TrueDBGridVistaUsuarios.DataSource = objDataSet.Tables(0)
                C1TrueDBGridVistaUsuarios.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Moves focus to the delete button after a selection, so Enter confirms the delete; it has no
    ''' Handles clause here.
    ''' </summary>
    Private Sub ComboBoxBajaUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonAceptarBajaUsuario.Focus()
    End Sub

    ''' <summary>
    ''' Has no body and no Handles clause.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Unlike the _1 handler below, it passes the selected group's value, not its text, and does no
    ''' validation.
    ''' </summary>
    Private Sub ButtonAceptarActualizarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Integer.Parse throws if SelectedValue is Nothing or not numeric; the parsed number goes
        ' back out as a string.
        objAdministracion.ActualizarUsuario(ComboBoxActualizarUsuario.Text, TextBoxActualizarPassword.Text, CStr(Integer.Parse(ComboBoxActualizarGrupo.SelectedValue.ToString())), conexion)
    End Sub

    'ACTUALIZAR USUARIO
    Private Sub ButtonAceptarActualizarUsuario_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAceptarActualizarUsuario.Click
        ' Same rules as user creation: all four fields are required, then the two passwords must
        ' match.
        If ComboBoxActualizarUsuario.Text = "" OrElse _
            TextBoxActualizarPassword.Text = "" OrElse _
            TextBoxActualizarRePassword.Text = "" OrElse ComboBoxActualizarGrupo.Text = "" Then
            ' Validation failures return without touching the user or group combos.
            MessageBox.Show("Todos los campos son necesarios", "Datos Incompletos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf TextBoxActualizarPassword.Text <> TextBoxActualizarRePassword.Text Then
            ' On mismatch both password boxes are emptied so the user must retype them.
            MessageBox.Show("Escribe correctamente la contraseña en ambos campos", _
                "Validación de Contraseña", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBoxActualizarPassword.Clear()
            TextBoxActualizarRePassword.Clear()
        ElseIf objAdministracion.ActualizarUsuario(ComboBoxActualizarUsuario.Text, _
                TextBoxActualizarPassword.Text, _
                Me.ComboBoxActualizarGrupo.Text, conexion) = True Then
            ' On success the passwords are cleared but the chosen user and group stay selected.
            MessageBox.Show(ComboBoxActualizarUsuario.Text & " :fue actualizado correctamente", _
                "Actualización de Usuario", MessageBoxButtons.OK)
            TextBoxActualizarPassword.Clear()
            TextBoxActualizarRePassword.Clear()
            ' Rebinds the users grid so the changed group or password shows at once.
            objDataSet = objAdministracion.GetUsuarioPasswordGrupo(conexion)
            C1TrueDBGridVistaUsuarios.DataSource = objDataSet.Tables(0)
            C1TrueDBGridVistaUsuarios.Refresh()
        Else
            ' A False result from ActualizarUsuario clears only the password fields.
            MessageBox.Show("Sus datos no son validos", _
                "Validación de Actualización", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBoxActualizarPassword.Clear()
            TextBoxActualizarRePassword.Clear()
        End If
    End Sub
#End Region

#Region "Alta de Sistemas"

    ' ****** object - Datos Generales - Que si se va a utilizar, cuál es su direccion en donde se llevara acabo la Transaccion -- Funcionales - cuáles son los codigos que se van a utilizar -- Finales ****** '
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Any exception in the block, from a missing path or unreadable file to an empty file
        ' making Item(0) fail, ends in the Archivo Incorrecto message.
        Try
            ' The path comes from TextBoxAltaSistema, normally filled by Button13's file dialog.
            Dim objStreamReader As New StreamReader(TextBoxAltaSistema.Text)
            Dim stringLinea As String = ""
            Dim objArrayList As ArrayList = New ArrayList()

            ' Reads every line into the list, including blank ones; ReadLine returns Nothing only
            ' at end of file, which ends the loop.
            Do
                stringLinea = objStreamReader.ReadLine()
                If stringLinea IsNot Nothing Then
                    objArrayList.Add(stringLinea)
                End If
            Loop Until stringLinea Is Nothing
            ' Closed before the database calls, so the file is not locked while they run.
            objStreamReader.Close()

            ' The first line is the system's name and TextBox2 supplies the second value. For a
            ' file with lines "Ventas", "A1" and "A2", the system is Ventas.
            If objAdministracion.InsertarSistema(objArrayList.Item(0).ToString(), TextBox2.Text, conexion) = True Then
                ' Runs only if the system was inserted; it gets the whole list, first line
                ' included, plus the name again to link each component.
                If objAdministracion.InsertarComponentes(objArrayList, objArrayList.Item(0).ToString(), conexion) = True Then
                    MessageBox.Show("El Sistema" & objArrayList.Item(0).ToString() & " fue agregado correctamente", "Validación de Componentes", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' The systems grid is refreshed only when both inserts succeeded.
                    objDataSet = objAdministracion.GetDatos("Sistema", conexion)
                    C1TrueDBGridVistaSistemas.DataSource = objDataSet.Tables(0)
                    C1TrueDBGridVistaSistemas.Refresh()
                Else
                    MessageBox.Show("No se pudo dar de alta el Sistema", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No se pudo dar de alta el Sistema", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Inputs are cleared and focus goes back to the path box whether or not the inserts
            ' succeeded.
            TextBoxAltaSistema.Clear()
            TextBox2.Clear()
            TextBoxAltaSistema.Focus()

        Catch ex As Exception
            ' The catch clears the same inputs as the normal path, so the form looks the same
            ' after any outcome.
            MessageBox.Show("Archivo Incorrecto", "Validación del Archivo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBoxAltaSistema.Clear()
            TextBox2.Clear()
            TextBoxAltaSistema.Focus()
        End Try
    End Sub

    'Baja de Sistemas
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' An empty combo text is read as there being no systems.
        If ComboBoxBajaSistema.Text = "" Then
            MessageBox.Show("No existen Sistemas", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' A False result is reported as the system still being used by users.
            If objAdministracion.BorrarSistema(ComboBoxBajaSistema.Text, conexion) = True Then
                MessageBox.Show("El sistema " & ComboBoxBajaSistema.Text & " ha sido eliminado satisfactoriamente", "Eliminación Satisfactoria", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ComboBoxBajaSistema.ResetText()
                objDataSet = objAdministracion.GetDatos("Sistema", conexion)
                ComboBoxBajaSistema.DataSource = objDataSet.Tables("Sistema")
                ComboBoxBajaSistema.DisplayMember = objDataSet.Tables("Sistema").Columns(0).ToString
                ComboBoxBajaSistema.ValueMember = objDataSet.Tables("Sistema").Columns(0).ToString
                ComboBoxBajaSistema.Refresh()

                objDataSet = objAdministracion.GetDatos("Sistema", conexion)
                C1TrueDBGridVistaSistemas.DataSource = objDataSet.Tables(0)
                C1TrueDBGridVistaSistemas.Refresh()
            Else
                ' The combo keeps its current binding when deletion fails.
                MessageBox.Show("El sistema " & ComboBoxBajaSistema.Text & " no se puede eliminar ya que hay usuarios que lo utilizan", "Eliminación Incorrecta", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
#End Region

#Region "Permisos"

    Private Sub ButtonExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#End Region

#Region "Permisos"

    ''' <summary>
    ''' Both save buttons are disabled first, so a grid built for the previous user cannot be saved
    ''' under the new one.
    ''' </summary>
    Private Sub ComboBoxPermisoUsuarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPermisoUsuarios.SelectedIndexChanged

        ' Button17 saves the permissions; Button9 is enabled and disabled together with it.
        Button17.Enabled = False
        Button9.Enabled = False
        ' Si ya se cargo el comboBox de Sistemas hacemos clic en el boton ConfigurarPermisos
        If ComboBoxPermisoSistema.Text.Length > 0 And blnProcesoActivado = True Then
            ' When a system is chosen and the grid was already built, the grid is rebuilt at once
            ' for the new user. blnProcesoActivado becomes True only at the end of a successful
            ' build.
            ButtonConfigurarPermisos.PerformClick()
        Else
            ' Otherwise the grid is emptied, including its columns, so no stale checkbox columns
            ' remain.
            DataGridView1.DataSource = Nothing
            DataGridView1.Columns.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Changing system discards the grid and clears blnProcesoActivado, so changing user afterwards
    ''' no longer rebuilds the grid until ButtonConfigurarPermisos is clicked.
    ''' </summary>
    Private Sub ComboBoxPermisoSistema_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPermisoSistema.SelectedIndexChanged
        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()
        Button17.Enabled = False
        Button9.Enabled = False
        ' Reset here so the user combo's handler stops triggering a rebuild.
        blnProcesoActivado = False
    End Sub

    Private Sub ButtonConfigurarPermisos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConfigurarPermisos.Click
        If ComboBoxPermisoSistema.Text = "" OrElse _
            ComboBoxPermisoUsuarios.Text = "" Then
            MessageBox.Show("Todos los campos son necesarios", "Datos Incompletos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Borramos las columnas que ya estaban creadas
        For intContador As Integer = 0 To DataGridView1.ColumnCount - 1
            ' Always removes index 0, once for each column present when the loop starts, which
            ' empties the column collection.
            DataGridView1.Columns.RemoveAt(0)
        Next
        'Link para textos dentro del DataGridView (celdas o columnas)
        'http://www.dotnetspider.com/resources/4518-DataGridView-Some-Sample-codes.aspx

        'Link de información de checkBoxes en datagridview
        'http://www.mcse.ms/archive60-2005-9-1022544.html

        ' *** Inicio Agregar columnas de CheckBoxes en la ultima posicion
        Dim objRow As DataRowView = ComboBoxPermisoUsuarios.Items.Item(0)
        ' The buttons are enabled before the data loads; they stay disabled only when validation
        ' exits early.
        Button17.Enabled = True
        Button9.Enabled = True


        If ComboBoxPermisoUsuarios.Text = "Todos" Then
            ' objRow.Item(0) is the first column of the first item's row, the same column shown as
            ' the user's name.
            objDataSet = objAdministracion.GetPermisosUsuarioSistema(ComboBoxPermisoSistema.Text, objRow.Item(0).ToString, conexion)
        Else
            ' For a single user the combo text is the user name passed to the query.
            objDataSet = objAdministracion.GetPermisosUsuarioSistema(ComboBoxPermisoSistema.Text, ComboBoxPermisoUsuarios.Text, conexion)
        End If

        ' The query's table is expected to put the component name in column 0 and the stored
        ' numeric permission in column 1; later steps use both by index.
        DataGridView1.DataSource = objDataSet.Tables(0)

        ' The checkbox columns go in at positions 2 to 6, right after the two data columns, and
        ' Button17 reads them back by these indices.
        Dim checkBoxAlta As New System.Windows.Forms.DataGridViewCheckBoxColumn(False)
        checkBoxAlta.HeaderText = "Agregar"

        'Agregamos la columna Alta
        DataGridView1.Columns.Insert(2, checkBoxAlta)
        'inicializamos los atributos del CheckBox

        DataGridView1.Columns(2).Width = 50
        ' Names are set after insertion through the position index, which works only because each
        ' insert goes to the next position.
        DataGridView1.Columns(2).Name = "Agregar"

        Dim checkBoxEditar As New System.Windows.Forms.DataGridViewCheckBoxColumn(False)
        checkBoxEditar.HeaderText = "Editar"

        'Añadirmos la columna Edicion
        DataGridView1.Columns.Insert(3, checkBoxEditar)
        ' Each checkbox column is fixed at 50 pixels wide.
        DataGridView1.Columns(3).Width = 50
        DataGridView1.Columns(3).Name = "Editar"

        Dim checkBoxImpresion As New System.Windows.Forms.DataGridViewCheckBoxColumn(False)
        checkBoxImpresion.HeaderText = "Imprimir"

        'Añadirmos la columna Impresion
        DataGridView1.Columns.Insert(4, checkBoxImpresion)
        DataGridView1.Columns(4).Width = 50
        DataGridView1.Columns(4).Name = "Imprimir"


        Dim checkBoxVisualizacion As New System.Windows.Forms.DataGridViewCheckBoxColumn(False)
        checkBoxVisualizacion.HeaderText = "Visualizar"

        'Añadirmos la columna Visualizar
        DataGridView1.Columns.Insert(5, checkBoxVisualizacion)
        DataGridView1.Columns(5).Width = 50
        ' Header says Visualizar but the column name is Ejecutar; the code reads columns by index,
        ' so only the header is shown.
        DataGridView1.Columns(5).Name = "Ejecutar"


        'Agregamos la columna Eliminar
        Dim checkBoxDelete As New System.Windows.Forms.DataGridViewCheckBoxColumn(False)
        ' Eliminar is the last checkbox, at position 6, weight 1.
        checkBoxDelete.HeaderText = "Eliminar"
        DataGridView1.Columns.Insert(6, checkBoxDelete)
        DataGridView1.Columns(6).Width = 50
        DataGridView1.Columns(6).Name = "Eliminar"


        ' Celda con boton para todos
        Dim dgvButtonTodos As New DataGridViewButtonColumn()
        ' A button column at position 7 whose Tag per row records whether all five boxes are
        ' ticked.
        dgvButtonTodos.HeaderText = "Todos"
        dgvButtonTodos.FlatStyle = FlatStyle.Standard

        'Añadirmos la columna Todos
        DataGridView1.Columns.Insert(7, dgvButtonTodos)
        DataGridView1.Columns(7).Width = 50
        DataGridView1.Columns(7).Name = "Todos"

        ' ***** Fin Agregar columnas de CheckBoxes en la ultima posicion *******

        'recorremos cada renglon
        Dim contCheckBoxActivado As Short = 0

        ' Turns the hidden column-1 value into ticks. Each Select tests one bit: 16 Agregar, 8
        ' Editar, 4 Imprimir, 2 Visualizar, 1 Eliminar. For 21 (16+4+1), Agregar, Imprimir and
        ' Eliminar are ticked.
        For intRenglon As Integer = 0 To DataGridView1.RowCount - 1
            contCheckBoxActivado = 0
            ' Integer.Parse throws if column 1 is empty or not numeric.
            Select Case Integer.Parse(DataGridView1.Item(1, intRenglon).Value.ToString)
                Case 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31
                    DataGridView1.Item(2, intRenglon).Value = True
                    contCheckBoxActivado += 1
            End Select

            ' These values are the numbers from 0 to 31 with the 8 bit set.
            Select Case Integer.Parse(DataGridView1.Item(1, intRenglon).Value.ToString)
                Case 8, 9, 10, 11, 12, 13, 14, 15, 24, 25, 26, 27, 28, 29, 30, 31
                    DataGridView1.Item(3, intRenglon).Value = True
                    contCheckBoxActivado += 1
            End Select

            ' These values are the numbers from 0 to 31 with the 4 bit set.
            Select Case Integer.Parse(DataGridView1.Item(1, intRenglon).Value.ToString)
                Case 4, 5, 6, 7, 12, 13, 14, 15, 20, 21, 22, 23, 28, 29, 30, 31
                    DataGridView1.Item(4, intRenglon).Value = True
                    contCheckBoxActivado += 1
            End Select

            ' These values are the numbers from 0 to 31 with the 2 bit set.
            Select Case Integer.Parse(DataGridView1.Item(1, intRenglon).Value.ToString)
                Case 2, 3, 6, 7, 10, 11, 14, 15, 18, 19, 22, 23, 26, 27, 30, 31
                    DataGridView1.Item(5, intRenglon).Value = True
                    contCheckBoxActivado += 1
            End Select

            ' The odd numbers up to 31, the 1 bit.
            Select Case Integer.Parse(DataGridView1.Item(1, intRenglon).Value.ToString)
                ' A stored 32, or any value above 31, matches none of the five lists, so every box
                ' stays unticked.
                Case 1, 3, 5, 7, 9, 11, 13, 15, 17, 19, 21, 23, 25, 27, 29, 31
                    DataGridView1.Item(6, intRenglon).Value = True
                    contCheckBoxActivado += 1
            End Select

            'Configuramos el boton todos
            DataGridView1.Item(7, intRenglon).Tag = (contCheckBoxActivado = 5)
            ' Tag is True only when the counter reached 5, which happens only for a stored value
            ' of 31.
            DataGridView1.Item(7, intRenglon).Value = "Todos"

        Next

        ' Actualiza columnas
        DataGridView1.Columns(0).Width = 185
        ' Hides the raw value once the checkboxes show it; the column stays in the grid so its
        ' index remains 1.
        DataGridView1.Columns(1).Visible = False
        DataGridView1.Refresh()
        ' chkValue is reset here after each build.
        chkValue = False
        ' Marks the grid as built, which lets a later user change rebuild it automatically.
        blnProcesoActivado = True

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        'validamos los checks activados 
        Dim contRegistros As Integer = 0
        ' Reset to 0 at the end of each row, so each row's total is computed alone.
        Dim checkBoxActivados As Integer = 0

        ' Uses the same column order as the build: 2 Agregar, 3 Editar, 4 Imprimir, 5 Visualizar,
        ' 6 Eliminar.
        For intRenglon As Integer = 0 To DataGridView1.RowCount - 1
            'Agregar
            If DataGridView1.Rows(intRenglon).Cells(2).Value = True Then
                ' Weights match the build's bits, so ticking Agregar and Eliminar gives 16+1 = 17,
                ' which the build turns back into the same two ticks.
                checkBoxActivados = 16 + checkBoxActivados

            End If
            'Editar
            If DataGridView1.Rows(intRenglon).Cells(3).Value = True Then
                checkBoxActivados = 8 + checkBoxActivados

            End If
            'imprimir
            If DataGridView1.Rows(intRenglon).Cells(4).Value = True Then
                checkBoxActivados = 4 + checkBoxActivados

            End If
            'Visualizar
            If DataGridView1.Rows(intRenglon).Cells(5).Value = True Then
                checkBoxActivados = 2 + checkBoxActivados

            End If
            'Eliminar
            If DataGridView1.Rows(intRenglon).Cells(6).Value = True Then
                ' The largest possible total is 31, with all five boxes ticked.
                checkBoxActivados = 1 + checkBoxActivados

            End If

            ' A row with no ticks is stored as 32 instead of 0; the build reads 32 back as no
            ' ticks.
            If checkBoxActivados = 0 Then checkBoxActivados = 32

            If ComboBoxPermisoUsuarios.Text = "Todos" Then
                Dim blnGuardado As Boolean = True
                ' Stops at Count - 2, so the last combo item is skipped.
                For intUsuarios As Integer = 0 To ComboBoxPermisoUsuarios.Items.Count - 2

                    ' Each item is a DataRowView; column 0 of its row is passed as the user name.
                    Dim objRowItem As DataRowView = ComboBoxPermisoUsuarios.Items(intUsuarios)
                    ' Column 0 of the grid row is the component name. A failure for any user marks
                    ' the row as not saved, but the loop still tries every user.
                    If Not objAdministracion.InsertarUsuariotieneComponente(objRowItem.Item(0).ToString, DataGridView1.Item(0, intRenglon).Value.ToString, checkBoxActivados, ComboBoxPermisoSistema.Text, conexion) Then blnGuardado = False

                Next
                ' Counts one per grid row, when it was written for every user. The final
                ' comparison is against the row count, not the number of inserts.
                If blnGuardado Then contRegistros += 1
            Else
                ' A single-user save counts the row only when the insert returns True.
                If objAdministracion.InsertarUsuariotieneComponente(ComboBoxPermisoUsuarios.Text, DataGridView1.Item(0, intRenglon).Value.ToString, checkBoxActivados, ComboBoxPermisoSistema.Text, conexion) Then contRegistros += 1
            End If
            ' Without this reset the next row's weights would add onto this row's total.
            checkBoxActivados = 0
        Next

        ' Success is shown only when every row was counted; with no rows, 0 equals 0 and the
        ' success message shows.
        If contRegistros = DataGridView1.RowCount Then
            MessageBox.Show("Los datos fueron guardados satisfactoriamente", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Los datos no fueron guardados correctamente vuelva a intentarlo", "Validación de Datos", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

#End Region


    ''' <summary>
    ''' Has no Handles clause; it would bind the main users grid filtered by the group picked in
    ''' ComboBoxVistaxGruposUsuario.
    ''' </summary>
    Private Sub ComboBoxVistaGrupoUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Uses the overload of GetUsuarioPasswordGrupo that takes a group name.
        objDataSet = objAdministracion.GetUsuarioPasswordGrupo(ComboBoxVistaxGruposUsuario.Text, conexion)
        C1TrueDBGridVistaUsuarios.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaUsuarios.Refresh()

    End Sub

    ''' <summary>
    ''' Filters the users-by-group grid by the selected group's text each time the selection
    ''' changes.
    ''' </summary>
    Private Sub ComboBoxVistaxGruposUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxVistaxGruposUsuario.SelectedIndexChanged

        ' Binds straight to the query's first table without saving it in objDataSet, so the shared
        ' field is untouched.
        C1TrueDBGridVistaUsuariosxGrupo.DataSource = objAdministracion.GetUsuarioPasswordGrupo(ComboBoxVistaxGruposUsuario.Text, conexion).Tables(0)
        C1TrueDBGridVistaUsuariosxGrupo.Refresh()
        ' The grid is resized to 228 by 415 pixels on every selection change.
        C1TrueDBGridVistaUsuariosxGrupo.Size = New Size(228, 415)

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it binds the same query but sizes the grid to 350 by 150 pixels
    ''' instead.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        objDataSet = objAdministracion.GetUsuarioPasswordGrupo(ComboBoxVistaxGruposUsuario.Text, conexion)
        C1TrueDBGridVistaUsuariosxGrupo.DataSource = objDataSet.Tables(0)
        C1TrueDBGridVistaUsuariosxGrupo.Refresh()
        ' Different size from the live handler above, so whichever runs last sets the grid's size.
        C1TrueDBGridVistaUsuariosxGrupo.Size = New Size(350, 150)

    End Sub

    ''' <summary>
    ''' Has no body and no Handles clause.
    ''' </summary>
    Private Sub ComboBoxPermisoGrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


End Class
