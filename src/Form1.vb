''' <summary>
''' Loads customers when the form starts, copies them into the report's data source on a button
''' click to prepare the customer list, and shows the rendered report in a maximized modal viewer.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CustomersDataSourceBBS1.BusinessObject.CopyDataFrom(Me.CustomersBO1, CType(2, MicroFour.StrataFrame.Business.BusinessCloneDataType))
        Me.ReportManager1.Reports("CustomersList").Prepare()
    End Sub

    Private Sub InlineReportSlot1_RenderCompleted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InlineReportSlot1.RenderCompleted
        Dim rep As New MyReportViewer(Me.InlineReportSlot1)
        rep.WindowState = FormWindowState.Maximized
        rep.ShowDialog()
        ' ShowDialog returns only once the viewer closes, so disposal follows the user's viewing.
        rep.Dispose()
    End Sub

    Private Sub CustomersBO1_ParentFormLoading() Handles CustomersBO1.ParentFormLoading
        Me.CustomersBO1.FillTop100()
    End Sub

End Class
