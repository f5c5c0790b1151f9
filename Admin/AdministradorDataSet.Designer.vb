'Conjunto de datos tipado de la caché local (tablas Usuario y Componente) que usan los TableAdapters
'de AdministradorDataSetTableAdapters.

Partial Public Class AdministradorDataSet
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "AdministradorDataSet"
        Me.Tables.Add(New UsuarioDataTable())
        Me.Tables.Add(New ComponenteDataTable())
    End Sub

    Partial Public Class UsuarioDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Usuario")
            Me.Columns.Add("idUsuario", GetType(Integer))
            Me.Columns.Add("Grupo_idGrupo", GetType(Integer))
            Me.Columns.Add("NombreUsuario", GetType(String))
            Me.Columns.Add("Password_2", GetType(String))
        End Sub
    End Class

    Partial Public Class ComponenteDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Componente")
            Me.Columns.Add("idComponente", GetType(Integer))
            Me.Columns.Add("Estado_idEstado", GetType(Integer))
            Me.Columns.Add("Sistema_idSistema", GetType(Integer))
            Me.Columns.Add("NombreComponente", GetType(String))
        End Sub
    End Class

End Class
