Namespace Service_Order_DRATAVIO.commonUser
''' <summary>
''' What every screen shares: the connection string, the signed-in user's id, the file id handed
''' to the quick view and View Message, and the environment name ("Prod - I" turns on pass to
''' supervisor and the critical-mismatch check). The start fills it from the settings file.
''' </summary>
Public Module Common
    Public conn As String
    Public uID As Integer
    Public imageid As String
    Public env As String
End Module
End Namespace
