Public Class CustomersReportBO
    Inherits CustomersBO

#Region " Partial Methods for Custom Field Definitions "
#End Region

#Region " Evaluate Custom Field Definitions "
    'Indicates that the Shared Custom Descriptor Variable has been evaluated
    'This should be set to True after the Custom Descriptor Variable has been initialized
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False

    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            ' The first read returns False and every later read returns True, so custom
            ' descriptors are built once per run, shared by all instances.
            Dim lastValue As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return lastValue
        End Get
    End Property

    ''' <summary>
    ''' The returned array holds the base class descriptors first, in their original order.
    ''' </summary>
    Protected Overrides Function GetCustomBindablePropertyDescriptors() As MicroFour.StrataFrame.Business.FieldPropertyDescriptor()
        Dim CustomPropertyDescriptors As New List(Of MicroFour.StrataFrame.Business.FieldPropertyDescriptor)

        'Add calls to Base class first if it builds custom descriptors
        Try
            CustomPropertyDescriptors.AddRange(MyBase.GetCustomBindablePropertyDescriptors)
        Catch ex As Exception
        End Try

        Return CustomPropertyDescriptors.ToArray
    End Function

#End Region
End Class
