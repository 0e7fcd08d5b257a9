' Matic groups six nested classes, each named as a data table and each declared without members.
Imports Microsoft.VisualBasic



Class Matic

    Public Class KritEvalRabDataTable
    End Class

    Public Class RabotnikDataTable
    End Class

    Public Class ResenijaVrabDataTable
    End Class

    Public Class GodPrijavaDataTable
    End Class

    Public Class ProgramiDataTable
    End Class

    Public Class OpstiniDataTable
    End Class

End Class
