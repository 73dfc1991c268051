''' <summary>
''' Declares SerialNumberLog with an empty body; no members are declared here.
''' </summary>
Public Class SerialNumberLog

End Class
