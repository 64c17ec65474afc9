''' <summary>One section in the Users tab's list: its name and whether the user may see it.</summary>
Public Class SectionItem
    Public Property Visible As Boolean
    Public Property Name As String
End Class
