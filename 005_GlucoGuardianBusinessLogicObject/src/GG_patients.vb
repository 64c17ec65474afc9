''' <summary>
''' Holds a patient's id, history number, name and surname as plain data.
''' </summary>
Public Class GG_patients
    Public Property PAT_id_patient As Int32
    Public Property PAT_history_number As String
    Public Property PAT_name As String
    Public Property PAT_surname As String
End Class
