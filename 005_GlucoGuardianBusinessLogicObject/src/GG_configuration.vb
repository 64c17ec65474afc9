''' <summary>
''' Carries one configuration value, keyed by section and variable, with the owning user's id and
''' login.
''' </summary>
Public Class GG_configuration
    Public Property CFG_id_configuration As Int32
    Public Property USE_id_user As Int32
    Public Property USE_login As String
    Public Property CFG_section As String
    Public Property CFG_variable As String
    Public Property CFG_value As String
End Class
