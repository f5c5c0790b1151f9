Imports System.Data
Imports System.Data.SqlClient
Imports BasedeDatos

Public Class Administracion

    ''' <summary>
    ''' One SqlServer helper is shared by every method, and each method passes it its own connection
    ''' string instead of this class keeping one.
    ''' </summary>
    Private objSqlServer As New SqlServer

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL string literal; for
    ''' example, it's becomes it''s. Nothing is handed back unchanged, and VB string concatenation
    ''' then treats it as an empty string.
    ''' </summary>
    Private Function Escapar(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns a possibly dotted name into bracket-quoted parts for use as a table or column name.
    ''' Each dot-separated part is trimmed, stripped of an existing [..] wrapper with its ]]
    ''' unescaped, then has any ] doubled and is rewrapped. For example, dbo.[A]]B] gives
    ''' [dbo].[A]]B] and Usuario gives [Usuario]. The unwrap step keeps input that is already
    ''' bracketed from being wrapped twice.
    ''' </summary>
    Private Function Identificador(ByVal nombre As String) As String
        If nombre Is Nothing Then Return nombre
        Dim partes As String() = nombre.Split("."c)
        For i As Integer = 0 To partes.Length - 1
            Dim parte As String = partes(i).Trim()
            If parte.Length >= 2 AndAlso parte.StartsWith("[") AndAlso parte.EndsWith("]") Then
                parte = parte.Substring(1, parte.Length - 2).Replace("]]", "]")
            End If
            partes(i) = "[" + parte.Replace("]", "]]") + "]"
        Next
        Return String.Join(".", partes)
    End Function

    ''' <summary>
    ''' Inserts one Componente row per list item for the given system. It reports True only when at
    ''' least one insert ran and none failed. The loop starts at index 1, so item 0 is never
    ''' inserted: a list of three items inserts items 1 and 2, and a list of zero or one item leaves
    ''' flag at 0 and returns False.
    ''' </summary>
    Public Function InsertarComponentes(ByVal ComponetList As ArrayList, ByVal Sistema As String, ByVal conexion As String) As Boolean
        ' Three states: 0 means nothing inserted yet, 1 means every insert so far succeeded, and
        ' -1 means some insert failed. Once at -1 it stays there, so a failure followed by a
        ' success still ends as -1 and False.
        Dim flag As Integer = 0

        Dim Query As String
        For i As Integer = 1 To ComponetList.Count - 1

            Query = "Insert into componente (Sistema_idSistema,NombreComponente) values('" _
                    + Escapar(Sistema) + "','" _
                    + Escapar(ComponetList.Item(i).ToString) + "')"

            ' A failed insert does not stop the loop, and the remaining items are still attempted.
            If objSqlServer.ExecuteQuerySet(Query, conexion) Then
                If flag <> -1 Then flag = 1
            Else
                flag = -1
            End If

        Next

        If flag = 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function InsertarUsuario(ByVal NombreUsuario As String, ByVal Password As String, _
                                    ByVal Grupo As String, ByVal conexion As String) As Boolean
        Dim Query As String
        ' Grupo goes into the foreign key Grupo_idGrupo, so under the schema built by construirBD
        ' the group must already exist for the insert to be accepted.
        Query = "Insert Into Usuario(Grupo_idGrupo,idUsuario, Pasword) values('" + Escapar(Grupo.ToString) + "','" + Escapar(NombreUsuario) + "','" _
                + Escapar(Password) + "')"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    ''' <summary>
    ''' Removes the user's component and company permissions before the user row, because both link
    ''' tables reference Usuario with ON DELETE NO ACTION in construirBD and would otherwise block
    ''' the final delete. The two preliminary deletes ignore their results, so only the last one
    ''' decides the return value.
    ''' </summary>
    Public Function BorrarUsuario(ByVal NombreUsuario As String, ByVal conexion As String) As Boolean
        Dim Query As String
        Query = "Delete from Usuario_tiene_Componente where Usuario_idUsuario='" + Escapar(NombreUsuario) + "'"
        objSqlServer.ExecuteQuerySet(Query, conexion)
        Query = "Delete from Usuario_tiene_Empresa where Usuario_idUsuario='" + Escapar(NombreUsuario) + "'"
        objSqlServer.ExecuteQuerySet(Query, conexion)
        Query = "Delete from Usuario where idUsuario='" + Escapar(NombreUsuario) + "'"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    Public Function ActualizarUsuario(ByVal NombreUsuario As String, ByVal Password As String, _
                                      ByVal Grupo As String, ByVal conexion As String) As Boolean
        Dim Query As String
        ' Overwrites both password and group of the row matched by idUsuario. The user name itself
        ' is the key in the where clause and is not changed here.
        Query = "Update Usuario set Pasword='" + Escapar(Password) + "',Grupo_idGrupo='" + Escapar(Grupo) + "' where idUsuario='" + Escapar(NombreUsuario) + "'"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    ''' <summary>
    ''' Nombre becomes the primary key idGrupo, so a repeated name is refused by the database.
    ''' </summary>
    Public Function InsertarGrupo(ByVal Nombre As String, ByVal Descripcion As String, ByVal IdEmpGrupo As String, ByVal siSucursales As Integer, ByVal conexion As String) As Boolean
        Dim Query As String

        ' IdEmpGrupo goes into the SQL unquoted as an integer, so empty or non-numeric text is
        ' replaced by 0 first. siSucursales is stored as its absolute value, so -1 (what
        ' CInt(True) gives in VB) is written as 1.
        If IdEmpGrupo = "" Or Not IsNumeric(IdEmpGrupo) Then IdEmpGrupo = "0"

        Query = "Insert Into Grupo(idGrupo,Descripcion, IdentEmpresas, ManejaSucursales) values('" + Escapar(Nombre) + "','" + Escapar(Descripcion) + "', " + IdEmpGrupo + ", " + Math.Abs(siSucursales).ToString + ")"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    ''' <summary>
    ''' Deletes only the Grupo row and does not clear dependants first, unlike BorrarUsuario. Users
    ''' still pointing at the group through Usuario.Grupo_idGrupo (NO ACTION in construirBD) keep
    ''' the database from removing it.
    ''' </summary>
    Public Function BorrarGrupo(ByVal NombreGrupo As String, ByVal conexion As String) As Boolean
        Dim Query As String
        Query = "Delete from Grupo where idGrupo='" + Escapar(NombreGrupo) + "'"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    Public Function ActualizarGrupo(ByVal NombreGrupo As String, ByVal NuevaDescripcion As String, ByVal IdEmpGrupo As String, ByVal siSucursales As Integer, ByVal conexion As String) As Boolean
        Dim Query As String

        ' Same numeric normalisation as InsertarGrupo. idGrupo only selects the row and is not
        ' changed.
        If IdEmpGrupo = "" Or Not IsNumeric(IdEmpGrupo) Then IdEmpGrupo = "0"

        Query = "Update Grupo set Descripcion='" + Escapar(NuevaDescripcion) + "', IdentEmpresas = " + IdEmpGrupo + ", ManejaSucursales = " + Math.Abs(siSucursales).ToString + " where idGrupo='" + Escapar(NombreGrupo) + "'"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    Public Function InsertarSistema(ByVal Nombre As String, ByVal Descripcion As String, ByVal conexion As String) As Boolean
        Dim Query As String
        Query = "Insert Into Sistema(idSistema,Descripcion) values('" + Escapar(Nombre) + "','" + Escapar(Descripcion) + "')"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    Public Function BorrarSistema(ByVal NombreSistema As String, ByVal conexion As String) As Boolean
        Dim Query As String
        ' Components are removed before the system because Componente references Sistema with NO
        ' ACTION. The outcome of this first delete is not checked, so the return value reflects
        ' only the Sistema delete.
        Query = "Delete from  Componente where Sistema_idSistema='" + Escapar(NombreSistema) + "'"
        objSqlServer.ExecuteQuerySet(Query, conexion)
        Query = "Delete from Sistema where idSistema='" + Escapar(NombreSistema) + "'"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    Public Function ActualizarSistema(ByVal NombreSistema As String, ByVal Descripcion As String, ByVal conexion As String) As Boolean
        Dim Query As String
        Query = "Update Sistema set Descripcion='" + Escapar(Descripcion) + "' where idSistema='" + Escapar(NombreSistema) + "'"
        Return objSqlServer.ExecuteQuerySet(Query, conexion)
    End Function

    Public Function GetUsuarioGrupo(ByVal Grupo As String, ByVal conexion As String) As DataSet
        Dim Query As String
        Dim ds As DataSet
        ' Returns one column, idUsuario, for every user whose group key equals Grupo. An unknown
        ' group matches no rows.
        Query = "select idUsuario from Usuario where Grupo_idGrupo='" + Escapar(Grupo) + "'"
        ds = objSqlServer.ExecuteQueryGet(Query, conexion)

        Return ds
    End Function

    Public Function GetDatos(ByVal NombreTabla As String, ByVal conexion As String) As DataSet
        Dim ds As DataSet
        Dim Query As String
        ' The SQL text gets the bracket-quoted name from Identificador, while the raw, unquoted
        ' name is passed as the third argument to ExecuteQueryGet.
        Query = "select * from " + Identificador(NombreTabla)
        ds = objSqlServer.ExecuteQueryGet(Query, conexion, NombreTabla)

        Return ds
    End Function

    Public Function GetUsuarioPasswordGrupo(ByVal conexion As String) As DataSet
        Dim Query As String
        Dim ds As DataSet
        ' Lists every user with its group, joined on Grupo_idGrupo = idGrupo. The columns come out
        ' aliased Grupo and Usuario, and no password column is selected.
        Query = "select idGrupo as Grupo,idUsuario as Usuario from Usuario,Grupo where Grupo_idGrupo=idGrupo"
        ds = objSqlServer.ExecuteQueryGet(Query, conexion)

        Return ds
    End Function

    Public Function GetUsuarioPasswordGrupo(ByVal grupo As String, ByVal conexion As String) As DataSet
        Dim Query As String
        Dim ds As DataSet
        ' Same listing restricted to one group.
        Query = "select idGrupo as Grupo, idUsuario as Usuario from Usuario,Grupo where Grupo_idGrupo=idGrupo and idGrupo='" + Escapar(grupo) + "'"
        ds = objSqlServer.ExecuteQueryGet(Query, conexion)

        Return ds
    End Function

    ''' <summary>
    ''' Builds the result table by hand instead of filling it from the query: Tabla_de_Permisos has
    ''' five text columns and is filled row by row from a SqlDataReader. filtro names the column to
    ''' filter on and usuario gives its value. For example, filtro idGrupo and usuario Ventas
    ''' produce the term [idGrupo]='Ventas', so one method serves lookups by user, group or system.
    ''' </summary>
    Public Function GetComponenteEstadoSistema(ByVal filtro As String, ByVal usuario As String, ByVal conexion As String) As DataSet
        Dim Query As String
        Dim ds As New DataSet
        Dim tmp As DataRow
        Dim TablaPermisos As DataTable = ds.Tables.Add("Tabla_de_Permisos")

        TablaPermisos.Columns.Add("Grupo")
        TablaPermisos.Columns.Add("Usuario")
        TablaPermisos.Columns.Add("Sistema")
        TablaPermisos.Columns.Add("Componente")
        TablaPermisos.Columns.Add("Habilitado")

        Dim sqlrdataReader As SqlDataReader
        ' The select order (group, user, system, component, state name) must match the ordinals 0
        ' to 4 read below. All six tables are joined through where-clause equalities, so only
        ' users with at least one assigned component appear.
        Query = "select idGrupo,idUsuario,idSistema,NombreComponente,NombreEstado from Usuario ,Usuario_tiene_Componente ,Componente, Estado,Grupo,Sistema where Grupo_idGrupo=idGrupo and idUsuario=Usuario_idusuario and NombreComponente=Componente_NombreComponente and Sistema_idSistema=Componente_Sistema_idSistema and idSistema=Sistema_idSistema and idEstado=Estado_idEstado and " + Identificador(filtro) + "='" + Escapar(usuario) + "'"
        sqlrdataReader = objSqlServer.ExecuteQueryGetReader(Query, conexion)

        ' Each value is converted with ToString, so a database null would become an empty string
        ' in the table.
        While (sqlrdataReader.Read)
            tmp = ds.Tables(0).NewRow()
            tmp("Grupo") = sqlrdataReader.Item(0).ToString
            tmp("Usuario") = sqlrdataReader.Item(1).ToString
            tmp("Sistema") = sqlrdataReader.Item(2).ToString
            tmp("Componente") = sqlrdataReader.Item(3).ToString
            tmp("Habilitado") = sqlrdataReader.Item(4).ToString
            ds.Tables(0).Rows.Add(tmp)
        End While

        ' The reader is closed once every row has been copied into the DataSet that is returned.
        sqlrdataReader.Close()

        Return ds
    End Function


    Public Function GetPermisosUsuarioSistema(ByVal Sistema As String, ByVal Usuario As String, ByVal conexion As String) As DataSet
        Dim Query As String
        Dim ds As DataSet
        ' Left join plus isnull returns every component of the system, with state 32 where the
        ' user has no row. 32 is the idEstado that construirBD gives '00000' on a fresh database:
        ' it inserts 31 states and then '00000' into an identity(1,1) column.
        Query = "select NombreComponente as Componente, isnull(Estado_idEstado,32) as Estado  from " + _
                "Componente left join Usuario_tiene_Componente on " + _
                "Componente_Sistema_idSistema=Sistema_idSistema and Componente_NombreComponente=NombreComponente " + _
                "and Usuario_idUsuario='" + Escapar(Usuario) + "'" + _
                " where Sistema_idSistema='" + Escapar(Sistema) + "' order by Componente, Estado"
        ds = objSqlServer.ExecuteQueryGet(Query, conexion)

        'Si el usuario aun no tiene permisos,
        '   se cargan los componentes del sistema
        '   con "00000" (No asignado) en estado.
        If ds.Tables(0).Rows.Count = 0 Then
            ' Componente and Estado are joined with no join condition. The NombreEstado filter
            ' narrows Estado to the '00000' row, giving one row per component that carries that
            ' state's id.
            Query = "select NombreComponente as Componente,idEstado as Estado from Componente,Estado where Sistema_idSistema='" + Escapar(Sistema) + "' and NombreEstado='00000'"
            ds = objSqlServer.ExecuteQueryGet(Query, conexion)
        End If
        Return ds

    End Function

    ''' <summary>
    ''' Company counterpart of GetPermisosUsuarioSistema. It returns every company of the system
    ''' with the user's state (32 when unassigned) and branch number, which is null where the user
    ''' has no assignment.
    ''' </summary>
    Public Function GetPermisosEmpresaSistema(ByVal Sistema As String, ByVal Usuario As String, _
                                              ByVal conexion As String, Optional ByVal IdentEmpresas As String = "0") As DataSet
        Dim Query As String
        Dim ds As DataSet
        Query = "select NombreEmpresa as Empresa, isnull(Estado_idEstado,32) as Estado, NSUCURSALEMP as sucursal from " + _
                "Empresa left join Usuario_tiene_Empresa on " + _
                "Empresa_Sistema_idSistema=Sistema_idSistema and Empresa_NombreEmpresa=NombreEmpresa " + _
                "and Usuario_idUsuario='" + Escapar(Usuario) + "'" + _
                " where Sistema_idSistema='" + Escapar(Sistema) + "' "

        ' A numeric, non-zero IdentEmpresas keeps only companies whose Descripcion starts with it;
        ' for example, 12 adds like '12%'. The default 0 or any non-numeric text adds no filter.
        ' The where clause above ends in a space so this term and the order by can be appended
        ' directly.
        If Not IdentEmpresas = "0" And IsNumeric(IdentEmpresas) Then
            Query = Query & " and Empresa.Descripcion like '" & IdentEmpresas & "%' "
        End If

        Query = Query & "order by Empresa, Estado"

        ds = objSqlServer.ExecuteQueryGet(Query, conexion)

        Return ds

    End Function

    ''' <summary>
    ''' Insert-or-update for one component permission. The insert is tried first, and if it fails,
    ''' for example because the primary key (user, component, system) already exists, the update
    ''' rewrites that row's state. True means the insert succeeded; otherwise the update's result is
    ''' returned.
    ''' </summary>
    Public Function InsertarUsuariotieneComponente(ByVal Usuario As String, _
                                                   ByVal idComponente As String, _
                                                   ByVal idEstado As Integer, ByVal idSistema As String, ByVal conexion As String) As Boolean
        Dim InsertQuery As String, UpdateQuery As String
        InsertQuery = "Insert into Usuario_tiene_Componente (Usuario_idUsuario,Componente_NombreComponente,Componente_Sistema_idSistema,Estado_idEstado) values('" + Escapar(Usuario) + "','" + Escapar(idComponente) + "','" + Escapar(idSistema) + "'," + idEstado.ToString + ")"
        UpdateQuery = "Update Usuario_tiene_Componente set Estado_idEstado=" + idEstado.ToString + " where Componente_NombreComponente='" + Escapar(idComponente) + "' and Componente_Sistema_idSistema='" + Escapar(idSistema) + "' and Usuario_idUsuario='" + Escapar(Usuario) + "'"

        If objSqlServer.ExecuteQuerySet(InsertQuery, conexion) Then
            Return True
        Else
            Return objSqlServer.ExecuteQuerySet(UpdateQuery, conexion)
        End If
    End Function

    ''' <summary>
    ''' Same insert-then-update pattern as InsertarUsuariotieneComponente, keyed by user, company
    ''' and system, and also storing the branch number.
    ''' </summary>
    Public Function InsertarUsuariotieneEmpresa(ByVal Usuario As String, _
                                                ByVal idEmpresa As String, _
                                                ByVal idEstado As Integer, _
                                                ByVal idSistema As String, _
                                                ByVal idSucursal As String, _
                                                ByVal conexion As String) As Boolean

        Dim InsertQuery As String, UpdateQuery As String

        ' The branch number is written unquoted. Empty, 0 or non-numeric text becomes the SQL
        ' literal null, so 5 stores 5 and 0 stores null, and the same value goes into both the
        ' insert and the update.
        If idSucursal = "" Or idSucursal = "0" Or Not IsNumeric(idSucursal) Then idSucursal = "null"

        InsertQuery = "Insert into Usuario_tiene_Empresa (Usuario_idUsuario,Empresa_NombreEmpresa,Empresa_Sistema_idSistema,Estado_idEstado, NSUCURSALEMP) values('" + Escapar(Usuario) + "','" + Escapar(idEmpresa) + "','" + Escapar(idSistema) + "'," + idEstado.ToString + ", " + idSucursal + " )"
        UpdateQuery = "Update Usuario_tiene_Empresa set Estado_idEstado=" + idEstado.ToString + ", NSUCURSALEMP=" + idSucursal + " where Empresa_NombreEmpresa='" + Escapar(idEmpresa) + "' and Empresa_Sistema_idSistema='" + Escapar(idSistema) + "' and Usuario_idUsuario='" + Escapar(Usuario) + "'"

        If objSqlServer.ExecuteQuerySet(InsertQuery, conexion) Then
            Return True
        Else
            Return objSqlServer.ExecuteQuerySet(UpdateQuery, conexion)
        End If

    End Function

    ''' <summary>
    ''' Creates the schema in dependency order, with Grupo, Sistema and Estado created before the
    ''' tables whose foreign keys point at them, and then seeds it. Boolean And does not
    ''' short-circuit in VB, so every statement still runs after a failure, and the result is True
    ''' only if all of them succeeded.
    ''' </summary>
    Public Function construirBD(ByVal conexion As String) As Boolean
        Dim QueryTabla As String
        Dim resultado As Boolean = True

        QueryTabla = "CREATE TABLE Grupo (idGrupo VARCHAR(100) NOT NULL, Descripcion TEXT NULL, IdentEmpresas INTEGER NULL, ManejaSucursales INTEGER NULL, " & _
                      " PRIMARY KEY(idGrupo));"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        QueryTabla = "CREATE TABLE Sistema (idSistema VARCHAR(100) NOT NULL,Descripcion TEXT NULL,PRIMARY KEY(idSistema));"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        ' identity(1,1) makes idEstado follow insertion order, and the seed below relies on that.
        QueryTabla = "CREATE TABLE Estado (idEstado INTEGER identity(1,1),NombreEstado VARCHAR(100) NOT NULL,PRIMARY KEY(idEstado));"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        QueryTabla = "CREATE TABLE Usuario (idUsuario VARCHAR(100) NOT NULL,Grupo_idGrupo VARCHAR(100) NOT NULL,Pasword VARCHAR(100) NOT NULL,PRIMARY KEY(idUsuario),FOREIGN KEY(Grupo_idGrupo) REFERENCES Grupo(idGrupo) ON DELETE NO ACTION ON UPDATE NO ACTION);"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        QueryTabla = "CREATE TABLE Componente (NombreComponente VARCHAR(100) NOT NULL,Sistema_idSistema VARCHAR(100) NOT NULL,Descripcion TEXT NULL,PRIMARY KEY(NombreComponente,Sistema_idSistema),FOREIGN KEY(Sistema_idSistema) REFERENCES Sistema(idSistema) ON DELETE NO ACTION ON UPDATE NO ACTION);"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        QueryTabla = "CREATE TABLE Usuario_tiene_Componente (Usuario_idUsuario VARCHAR(100) NOT NULL,Componente_NombreComponente VARCHAR(100) NOT NULL,Componente_Sistema_idSistema VARCHAR(100) NOT NULL, Estado_idEstado INTEGER NOT NULL,PRIMARY KEY(Usuario_idUsuario, Componente_NombreComponente, Componente_Sistema_idSistema )," & _
                     "FOREIGN KEY(Usuario_idUsuario) REFERENCES Usuario(idUsuario) ON DELETE NO ACTION ON UPDATE NO ACTION, " & _
                     "FOREIGN KEY(Usuario_idUsuario) REFERENCES Usuario(idUsuario) ON DELETE NO ACTION ON UPDATE NO ACTION," & _
                     "FOREIGN KEY(Estado_idEstado) REFERENCES Estado(idEstado) ON DELETE NO ACTION ON UPDATE NO ACTION," & _
                     "FOREIGN KEY(Componente_NombreComponente,Componente_Sistema_idSistema) REFERENCES Componente(NombreComponente,Sistema_idSistema) ON DELETE NO ACTION ON UPDATE NO ACTION);"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        QueryTabla = "CREATE TABLE Empresa (NombreEmpresa VARCHAR(150) NOT NULL,Sistema_idSistema VARCHAR(100) NOT NULL,Descripcion TEXT NULL,PRIMARY KEY(NombreEmpresa,Sistema_idSistema),FOREIGN KEY(Sistema_idSistema) REFERENCES Sistema(idSistema) ON DELETE NO ACTION ON UPDATE NO ACTION);"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        QueryTabla = "CREATE TABLE Usuario_tiene_Empresa (Usuario_idUsuario VARCHAR(100) NOT NULL,Empresa_NombreEmpresa VARCHAR(150) NOT NULL,Empresa_Sistema_idSistema VARCHAR(100) NOT NULL, Estado_idEstado INTEGER NOT NULL, NSUCURSALEMP INTEGER NULL, PRIMARY KEY(Usuario_idUsuario, Empresa_NombreEmpresa, Empresa_Sistema_idSistema )," & _
                     "FOREIGN KEY(Usuario_idUsuario) REFERENCES Usuario(idUsuario) ON DELETE NO ACTION ON UPDATE NO ACTION, " & _
                     "FOREIGN KEY(Usuario_idUsuario) REFERENCES Usuario(idUsuario) ON DELETE NO ACTION ON UPDATE NO ACTION," & _
                     "FOREIGN KEY(Estado_idEstado) REFERENCES Estado(idEstado) ON DELETE NO ACTION ON UPDATE NO ACTION," & _
                     "FOREIGN KEY(Empresa_NombreEmpresa,Empresa_Sistema_idSistema) REFERENCES Empresa(NombreEmpresa,Sistema_idSistema) ON DELETE NO ACTION ON UPDATE NO ACTION);"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        ' Inserts 31 five-digit binary names in ascending order, so on an empty table each gets
        ' the idEstado equal to its binary value: '00101' gets 5 and '11111' gets 31. '00000'
        ' comes last and gets 32, the default used by the permission queries.
        QueryTabla = "Insert Into Estado (NombreEstado) values('00001');" & _
                     "Insert Into Estado (NombreEstado) values('00010');" & _
                     "Insert Into Estado (NombreEstado) values('00011');" & _
                     "Insert Into Estado (NombreEstado) values('00100');" & _
                     "Insert Into Estado (NombreEstado) values('00101');" & _
                     "Insert Into Estado (NombreEstado) values('00110');" & _
                     "Insert Into Estado (NombreEstado) values('00111');" & _
                     "Insert Into Estado (NombreEstado) values('01000');" & _
                     "Insert Into Estado (NombreEstado) values('01001');" & _
                     "Insert Into Estado (NombreEstado) values('01010');" & _
                     "Insert Into Estado (NombreEstado) values('01011');" & _
                     "Insert Into Estado (NombreEstado) values('01100');" & _
                     "Insert Into Estado (NombreEstado) values('01101');" & _
                     "Insert Into Estado (NombreEstado) values('01110');" & _
                     "Insert Into Estado (NombreEstado) values('01111');" & _
                     "Insert Into Estado (NombreEstado) values('10000');" & _
                     "Insert Into Estado (NombreEstado) values('10001');" & _
                     "Insert Into Estado (NombreEstado) values('10010');" & _
                     "Insert Into Estado (NombreEstado) values('10011');" & _
                     "Insert Into Estado (NombreEstado) values('10100');" & _
                     "Insert Into Estado (NombreEstado) values('10101');" & _
                     "Insert Into Estado (NombreEstado) values('10110');" & _
                     "Insert Into Estado (NombreEstado) values('10111');" & _
                     "Insert Into Estado (NombreEstado) values('11000');" & _
                     "Insert Into Estado (NombreEstado) values('11001');" & _
                     "Insert Into Estado (NombreEstado) values('11010');" & _
                     "Insert Into Estado (NombreEstado) values('11011');" & _
                     "Insert Into Estado (NombreEstado) values('11100');" & _
                     "Insert Into Estado (NombreEstado) values('11101');" & _
                     "Insert Into Estado (NombreEstado) values('11110');" & _
                     "Insert Into Estado (NombreEstado) values('11111');" & _
                     "Insert Into Estado (NombreEstado) values('00000');"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        ' Seeds the Administracion group and the Administrador user that accesoAdmin checks,
        ' leaving IdentEmpresas and ManejaSucursales null.
        QueryTabla = "Insert Into Grupo(idGrupo,Descripcion) values('Administracion','Administración de Sistemas');" & _
                     "Insert Into Usuario(idUsuario,Pasword,Grupo_idGrupo) values('Administrador','Administrador','Administracion');"
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        Return resultado


    End Function

    ''' <summary>
    ''' Brings an older database up to the current columns. Each ALTER is guarded by a
    ''' sysobjects/syscolumns lookup, so running it again changes nothing. The Boolean outcome is
    ''' returned typed as Object.
    ''' </summary>
    Public Function ActualizarBD(ByVal conexion As String) As Object
        Dim QueryTabla As String
        Dim resultado As Boolean = True


        QueryTabla = "IF NOT EXISTS (SELECT C.NAME FROM SYSOBJECTS O INNER JOIN SYSCOLUMNS C ON O.ID = C.ID WHERE O.NAME = 'Usuario_tiene_Empresa' AND C.NAME = 'NSUCURSALEMP') ALTER TABLE Usuario_tiene_Empresa ADD NSUCURSALEMP INTEGER NULL  "
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)


        ' The lookup checks only IdentEmpresas and then adds both columns in one ALTER, so the two
        ' are added or skipped as a pair.
        QueryTabla = "IF NOT EXISTS (SELECT C.NAME FROM SYSOBJECTS O INNER JOIN SYSCOLUMNS C ON O.ID = C.ID WHERE O.NAME = 'Grupo' AND C.NAME = 'IdentEmpresas') ALTER TABLE Grupo ADD IdentEmpresas INTEGER NULL, ManejaSucursales INTEGER NULL "
        resultado = resultado And objSqlServer.ExecuteQuerySet(QueryTabla, conexion)

        Return resultado

    End Function

    Public Function accesoAdmin(ByVal Password As String, ByVal conexion As String) As Boolean
        Dim retorno As String
        Dim query As String

        ' Counts Administrador rows with the given password. idUsuario is the primary key, so the
        ' count is 0 or 1, and only the string 1 grants access.
        query = "select COUNT(*) from Usuario where idUsuario='Administrador' and Pasword='" + Escapar(Password) + "'"

        retorno = objSqlServer.ExecuteQueryGetString(query, conexion)

        If retorno = "1" Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function crearBD(ByVal conexion As String) As Boolean
        Dim query As String
        ' Creates the Administrador database on the server of the given connection. This statement
        ' creates no tables; construirBD creates them.
        query = "CREATE DATABASE Administrador"
        Return objSqlServer.ExecuteQuerySet(query, conexion)
    End Function


    Public Function getComponentesSistema(ByVal idSistema As String, ByVal conexion As String) As DataSet
        Dim query As String
        ' Component names of one system, requested under the name Componentes.
        query = "Select NombreComponente from Componente where Componente.Sistema_idSistema='" + Escapar(idSistema) + "'"
        Return objSqlServer.ExecuteQueryGet(query, conexion, "Componentes")
    End Function

    Public Function getNuevosComponentes(ByVal idSistema As String, ByVal idUsuario As String, ByVal conexion As String) As DataSet
        Dim query As String
        ' Returns the system's components that the user has no Usuario_tiene_Componente row for
        ' yet: EXCEPT removes the already-assigned names, and duplicates, from the full list. The
        ' Estado join with NombreEstado='00000' adds no column, and with the single '00000' row
        ' from construirBD it keeps one row per component.
        query = "select NombreComponente as Componente from Componente,Estado where Sistema_idSistema='" _
                + Escapar(idSistema) + "' and NombreEstado='00000' except select Componente_NombreComponente as Componente from Sistema,Componente,Usuario_tiene_Componente where Sistema_idSistema=idsistema and Componente_Sistema_idSistema=Sistema_idSistema and Componente_NombreComponente=NombreComponente and Componente_Sistema_idSistema='" _
                + Escapar(idSistema) + "' and Usuario_idUsuario='" + Escapar(idUsuario) + "'"
        Return objSqlServer.ExecuteQueryGet(query, conexion, "Componentes")
    End Function

End Class
