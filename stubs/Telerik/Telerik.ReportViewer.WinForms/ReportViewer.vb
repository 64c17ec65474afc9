' Compile-only stand-in for Telerik's WinForms report viewer, which can't be had here: it holds the
' report it is given; nothing is rendered.
Namespace Telerik.ReportViewer.WinForms

    Public Class ReportViewer
        Inherits System.Windows.Forms.Control

        Public Property Report As Telerik.Reporting.Report

        Public Sub RefreshReport()
            Invalidate()
        End Sub

    End Class

End Namespace
