' Stand-in for the browse dialog of MicroFour.StrataFrame.UI, which can't be had here: searches the
' table of a business object type with its search fields and loads the chosen results.
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI

    Public Enum ListViewColumnPopulationType
        Normal
    End Enum

    Public Enum BrowseDialogAllSearchTypes
        [Equals]
    End Enum

    Public Enum BrowseDialogDateTimeAction
        Minute
    End Enum

End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class SearchFieldItem
        Public Property AllowAdvanced As Boolean
        Public Property DefaultSearchStyle As BrowseDialogAllSearchTypes
        Public Property EnumType As String
        Public Property FieldLabelText As String
        Public Property FieldMask As String
        Public Property FieldName As String
        Public Property IgnoreInitialValueIfNotVisible As Boolean
        Public Property InitiallyEnabled As Boolean
        Public Property InitialValue As String
        Public Property Key As String
        Public Property PopulationDataSourceSettings As Object
        Public Property SecurityKey As String
        Public Property TextMaskFormat As MaskFormat
        Public Property TimeAction As BrowseDialogDateTimeAction
        Public Property TopMostText As String
        Public Property TopMostValue As Object
        Public Property Visible As Boolean
    End Class

    Public Class BrowseColumnItem
        Public Property ColumnHeaderText As String
        Public Property ColumnHeaderWidth As Integer
        Public Property ColumnTextAlignment As HorizontalAlignment
        Public Property DefaultSort As SortOrder
        Public Property FormatString As String
        Public Property PopulationType As ListViewColumnPopulationType
        Public Property RegExPattern As String
        Public Property RegExReplacementValue As String
    End Class

    Public Class BrowseResultsPopulationSettings
        Public ReadOnly Property BrowseColumns As New List(Of BrowseColumnItem)
        Public ReadOnly Property DisplayFieldNames As New List(Of String)
    End Class

    Public Class BrowseDialog
        Inherits Component

        Public Property BrowseResultsLayout As BrowseResultsPopulationSettings
        Public Property BusinessObjectToPopulate As BusinessObjectBase
        Public Property BusinessObjectType As String
        Public ReadOnly Property SearchFields As New List(Of SearchFieldItem)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Function ShowDialog() As DialogResult
            Dim type = AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetType(BusinessObjectType)).First(Function(t) t IsNot Nothing)
            Dim results = CType(Activator.CreateInstance(type), BusinessObjectBase)
            Using dialog As New Form With {.Text = "Browse", .ClientSize = New Size(460, 330), .FormBorderStyle = FormBorderStyle.FixedDialog}
                Dim inputs As New Dictionary(Of String, TextBox)
                Dim top = 12
                For Each field In SearchFields.Where(Function(f) f.Visible)
                    dialog.Controls.Add(New System.Windows.Forms.Label With {.Text = field.FieldLabelText, .Location = New Point(12, top + 3), .AutoSize = True})
                    inputs(field.FieldName) = New TextBox With {.Location = New Point(120, top), .Width = 220}
                    dialog.Controls.Add(inputs(field.FieldName))
                    top += 28
                Next
                Dim list As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .Location = New Point(12, top), .Size = New Size(436, 270 - top)}
                For Each column In BrowseResultsLayout.BrowseColumns
                    list.Columns.Add(column.ColumnHeaderText, column.ColumnHeaderWidth, column.ColumnTextAlignment)
                Next
                Dim search As New System.Windows.Forms.Button With {.Text = "Search", .Location = New Point(360, 10)}
                Dim ok As New System.Windows.Forms.Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(292, 295), .Enabled = False}
                Dim cancel As New System.Windows.Forms.Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(373, 295)}
                AddHandler search.Click, Sub()
                    ' Only visible fields whose box is not empty become criteria. Each is compared
                    ' by plain equality, and the criteria are joined with AND. This stub ignores
                    ' DefaultSearchStyle, InitialValue, FieldMask and AllowAdvanced, whereas
                    ' StrataFrame's browse dialog applies each field's search style and initial
                    ' value.
                    Dim criteria = inputs.Where(Function(i) i.Value.Text <> "").ToArray()
                    results.FillDataTable($"SELECT * FROM {results.TableName}" & If(criteria.Any(), " WHERE " & String.Join(" AND ", criteria.Select(Function(c, i) $"{c.Key} = @p{i}")), ""),
                        criteria.Select(Function(c) CObj(c.Value.Text)).ToArray())
                    list.Items.Clear()
                    For Each row As DataRow In results.CurrentDataTable.Rows
                        Dim values = BrowseResultsLayout.DisplayFieldNames.Select(Function(n) row(n)).ToArray()
                        ' This stub does not apply RegExPattern, RegExReplacementValue or
                        ' PopulationType, which StrataFrame's dialog uses when filling a column.
                        ' Here each column is just String.Format of its FormatString over the
                        ' DisplayFieldNames values, in their order.
                        list.Items.Add(New ListViewItem(BrowseResultsLayout.BrowseColumns.Select(Function(c) String.Format(c.FormatString, values)).ToArray()))
                    Next
                    ok.Enabled = list.Items.Count > 0
                    If ok.Enabled Then list.Items(0).Selected = True
                End Sub
                dialog.Controls.AddRange({list, search, ok, cancel})
                dialog.AcceptButton = search
                dialog.CancelButton = cancel
                If dialog.ShowDialog() = DialogResult.OK Then
                    BusinessObjectToPopulate.CopyDataFrom(results, BusinessCloneDataType.ReplaceWithAllRows)
                    BusinessObjectToPopulate.Navigate(If(list.SelectedIndices.Count > 0, list.SelectedIndices(0), 0))
                End If
                Return dialog.DialogResult
            End Using
        End Function
    End Class

End Namespace
