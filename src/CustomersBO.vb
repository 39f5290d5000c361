Public Class CustomersBO
    Inherits MicroFour.StrataFrame.Business.BusinessObjectBase

    Public Sub New()
        Me.TableName = "Customers"
        Me.PrimaryKeyField = "cust_pk"
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' Loads the first 100 customers by last name, then first name.
    ''' </summary>
    Public Sub FillTop100()
        Me.FillDataTable("SELECT * FROM Customers ORDER BY cust_LastName, cust_FirstName LIMIT 100")
    End Sub

End Class
