'Conjunto de datos tipado de TodosUsuariosTableAdapters: las mismas tablas Usuario y Componente.

Partial Public Class TodosUsuarios
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "TodosUsuarios"
        Me.Tables.Add(New UsuarioDataTable())
        Me.Tables.Add(New ComponenteDataTable())
    End Sub

    Partial Public Class UsuarioDataTable
        Inherits AdministradorDataSet.UsuarioDataTable
    End Class

    Partial Public Class ComponenteDataTable
        Inherits AdministradorDataSet.ComponenteDataTable
    End Class

End Class
