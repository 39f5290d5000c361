Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Reporting.View
Imports PerpetuumSoft.Reporting.Components

Public Class MyReportViewer

    Sub New(ByVal rb As IReportSource)
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.ReportViewer1.Source = rb
    End Sub

End Class
