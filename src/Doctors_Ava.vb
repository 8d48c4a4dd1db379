''' <summary>
''' The employees whose customers and records this user sees: a comma list of ids read at start.
''' </summary>
Module Doctors_Ava
    Public allEmp As String = "0"
End Module
