'Conjunto de datos tipado GetNombreUsuario (Form1 declara sus campos; ninguna pantalla los crea).

Partial Public Class GetNombreUsuario
    Inherits Global.System.Data.DataSet
End Class

Namespace GetNombreUsuarioTableAdapters

    Public Class UsuarioTableAdapter
        Inherits Global.System.ComponentModel.Component
    End Class

End Namespace
