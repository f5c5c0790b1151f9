'Conjunto de datos tipado GetNombreGrupo (Form1 declara sus campos; ninguna pantalla los crea).

Partial Public Class GetNombreGrupo
    Inherits Global.System.Data.DataSet
End Class

Namespace GetNombreGrupoTableAdapters

    Public Class GrupoTableAdapter
        Inherits Global.System.ComponentModel.Component
    End Class

End Namespace
