''' <summary>
''' Holds one pilot's details in shared fields for the whole program; the login lookup fills
''' PilotIcao, PilotYear and PilotVA.
''' </summary>
Public Class Pilot
    Public Shared PilotId As String
    Public Shared PilotIcao As String
    Public Shared PilotYear As String
    Public Shared PilotSurname As String
    Public Shared PilotName As String
    Public Shared PilotVA As String
    Public Shared PilotLevel As String
    Public Shared Validato As String
    Public Shared VoloNumero As String
End Class
