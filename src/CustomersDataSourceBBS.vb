''' <summary>
''' Wraps CustomersBO in a StrataFrame business binding source that appears in the designer toolbox.
''' </summary>
<System.ComponentModel.ToolboxItem(True)> Public Class CustomersDataSourceBBS
    Inherits MicroFour.StrataFrame.Business.BusinessBindingSource(Of CustomersBO)

End Class
