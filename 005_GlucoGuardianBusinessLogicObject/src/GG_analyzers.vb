''' <summary>
''' Holds an analyzer's numeric identifier and its factory number as plain data.
''' </summary>
Public Class GG_analyzers
    Public Property ANA_id_analyzer As Int32
    Public Property ANA_factory_number As String
End Class
