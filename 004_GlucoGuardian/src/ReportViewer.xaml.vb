' Shows a report in a WPF window through a WinForms report viewer. The constructor stores the
' report, and when the host control loads, its viewer receives that report and renders it.
Imports Telerik.Reporting
Imports System.Windows
Imports Telerik.ReportViewer.WinForms
Imports System.Windows.Forms.Integration
Imports Telerik.Windows.Data
Imports System.Windows.Forms
''' <summary>
''' Interaction logic for ReportViewer.xaml
''' </summary>
Partial Public Class ReportViewer
    Inherits Window
    ''' <summary>
    ''' Shared, so every window reads the last report constructed.
    ''' </summary>
    Public Shared report As Report


    Public Sub New(ByVal rep As Object)
        InitializeComponent()
        ' Throws InvalidCastException unless rep is a Report.
        report = CType(rep, Report)
    End Sub

    Private Sub windowsFormsHost1_Loaded(ByVal sender As Object, ByVal e As RoutedEventArgs)
        Dim host As WindowsFormsHost = CType(sender, WindowsFormsHost)
        Dim reportViewer As Telerik.ReportViewer.WinForms.ReportViewer = CType(host.Child, Telerik.ReportViewer.WinForms.ReportViewer)
        reportViewer.Report = report
        ' Needed to render the newly assigned report.
        reportViewer.RefreshReport()
    End Sub
    
End Class
