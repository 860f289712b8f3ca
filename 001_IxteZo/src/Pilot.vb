''' <summary>
''' One shared pilot per process; Nothing until getPilot reads a record.
''' </summary>
Public Class Pilot
    Public Shared PilotIcao As String
    Public Shared PilotYear As String
    Public Shared PilotVA As String
End Class
