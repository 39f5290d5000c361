Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Reporting.View
Imports PerpetuumSoft.Reporting.Components

Public Class MyReportViewer

    Sub New(ByVal rb As IReportSource)
        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()
        ' Must follow InitializeComponent, which creates ReportViewer1.
        Me.ReportViewer1.Source = rb
    End Sub

End Class
