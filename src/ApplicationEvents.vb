Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            ' The connection string is set before the main form is built, so business objects it
            ' creates can already connect.
            MicroFour.StrataFrame.Business.BusinessObjectBase.ConnectionString = My.Settings.ConnectionString
            Me.MainForm = New Global.WindowsApplication1.Form1
        End Sub

    End Class

End Namespace
