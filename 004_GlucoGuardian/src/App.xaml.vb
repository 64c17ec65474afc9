' Pairs a name string with an integer total and has no behaviour of its own.
Imports Telerik.Windows.Controls

Friend Class StatisticsPresenter
    Public Property STA_name As String
    Public Property STA_total As Integer

End Class
