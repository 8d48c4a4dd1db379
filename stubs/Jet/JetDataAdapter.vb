' Stands in for System.Data.OleDb.OleDbDataAdapter over Jet: fills DataSets and DataTables through
' a JetCommand set as SelectCommand, so rows and column types come back as Jet gives them.
Public Class JetDataAdapter
    Inherits DbDataAdapter
End Class
