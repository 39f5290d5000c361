' Stand-in for MicroFour.StrataFrame.Business, which can't be had here: business objects
' on the SQLite database (Mono.Data.Sqlite), holding one table with a current row.
Namespace MicroFour.StrataFrame.Business

    Public Enum BusinessCloneDataType
        ReplaceWithAllRows = 2
    End Enum

    Public Class BusinessObjectBase
        Inherits Component

        Public Shared Property ConnectionString As String
        Private Shared ReadOnly customDescriptors As New Dictionary(Of Type, FieldPropertyDescriptor())

        Public Property TableName As String
        Public Property PrimaryKeyField As String
        Public Property SynchronizingObject As ISynchronizeInvoke
        Public Property CurrentDataTable As New DataTable
        Public Property CurrentRowIndex As Integer = -1
        Public Property IsEditing As Boolean
        Public Event ParentFormLoading()
        Public Event Changed()

        Private _parentContainer As Form
        Public Property ParentContainer As Form
            Get
                Return _parentContainer
            End Get
            Set(value As Form)
                _parentContainer = value
                AddHandler value.Load, Sub() RaiseEvent ParentFormLoading()
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return CurrentDataTable.Rows.Count
            End Get
        End Property

        Public ReadOnly Property CurrentRow As DataRow
            Get
                Return If(CurrentRowIndex < 0, Nothing, CurrentDataTable.Rows(CurrentRowIndex))
            End Get
        End Property

        Public Sub FillDataTable(sql As String, ParamArray values As Object())
            Dim table As New DataTable(TableName)
            Run(sql, values, table)
            LoadTable(table)
        End Sub

        ''' <summary>
        ''' cloneType is ignored in this stub, and the source's whole table always replaces this
        ''' object's table, unlike StrataFrame, where the clone type chooses how the source's rows
        ''' are taken.
        ''' </summary>
        Public Sub CopyDataFrom(source As BusinessObjectBase, cloneType As BusinessCloneDataType)
            LoadTable(source.CurrentDataTable.Copy())
        End Sub

        Public Sub Navigate(index As Integer)
            CurrentRowIndex = Math.Min(Math.Max(index, 0), Count - 1)
            RaiseEvent Changed()
        End Sub

        Public Sub Add()
            CurrentDataTable.Rows.Add(CurrentDataTable.NewRow())
            SetEditing(True, Count - 1)
        End Sub

        Public Sub Edit()
            SetEditing(True, CurrentRowIndex)
        End Sub

        Public Sub Undo()
            CurrentDataTable.RejectChanges()
            SetEditing(False, CurrentRowIndex)
        End Sub

        Public Sub Save()
            Dim fields = CurrentDataTable.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).Where(Function(n) n <> PrimaryKeyField).ToArray()
            For Each row In CurrentDataTable.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent)
                Dim values = fields.Select(Function(n) row(n)).ToList()
                If row.RowState = DataRowState.Added Then
                    row(PrimaryKeyField) = Run($"INSERT INTO {TableName} ({String.Join(", ", fields)}) VALUES ({String.Join(", ", fields.Select(Function(n, i) "@p" & i))}); SELECT last_insert_rowid()", values)
                Else
                    values.Add(row(PrimaryKeyField))
                    Run($"UPDATE {TableName} SET {String.Join(", ", fields.Select(Function(n, i) $"{n} = @p{i}"))} WHERE {PrimaryKeyField} = @p{fields.Length}", values)
                End If
            Next
            CurrentDataTable.AcceptChanges()
            SetEditing(False, CurrentRowIndex)
        End Sub

        Public Sub DeleteCurrentRow()
            Run($"DELETE FROM {TableName} WHERE {PrimaryKeyField} = @p0", {CurrentRow(PrimaryKeyField)})
            CurrentDataTable.Rows.RemoveAt(CurrentRowIndex)
            Navigate(CurrentRowIndex)
        End Sub

        ' The table's fields, then the custom descriptors, rebuilt only while AreCustomDescriptorsEvaluated reads False.
        Public Function GetBindableProperties() As PropertyDescriptorCollection
            If Not AreCustomDescriptorsEvaluated Then customDescriptors(Me.GetType()) = GetCustomBindablePropertyDescriptors()
            Dim fields = CurrentDataTable.Columns.Cast(Of DataColumn).Select(Function(c) New FieldPropertyDescriptor(c.ColumnName, c.DataType))
            Return New PropertyDescriptorCollection(fields.Concat(customDescriptors(Me.GetType())).ToArray())
        End Function

        Protected Overridable ReadOnly Property AreCustomDescriptorsEvaluated As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overridable Function GetCustomBindablePropertyDescriptors() As FieldPropertyDescriptor()
            Return {}
        End Function

        Private Sub LoadTable(table As DataTable)
            CurrentDataTable = table
            SetEditing(False, 0)
        End Sub

        Private Sub SetEditing(editing As Boolean, index As Integer)
            IsEditing = editing
            Navigate(index)
        End Sub

        Private Function Run(sql As String, values As IEnumerable(Of Object), Optional table As DataTable = Nothing) As Object
            Using connection As New SqliteConnection(ConnectionString), command As New SqliteCommand(sql, connection)
                For Each value In values
                    command.Parameters.AddWithValue("@p" & command.Parameters.Count, value)
                Next
                connection.Open()
                If table Is Nothing Then Return command.ExecuteScalar()
                Using adapter As New SqliteDataAdapter(command)
                    Return adapter.Fill(table)
                End Using
            End Using
        End Function
    End Class

    Public Class FieldPropertyDescriptor
        Inherits PropertyDescriptor

        Private ReadOnly fieldType As Type

        Public Sub New(name As String, type As Type)
            MyBase.New(name, Nothing)
            fieldType = type
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type = GetType(DataRow)
        Public Overrides ReadOnly Property IsReadOnly As Boolean = False

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return fieldType
            End Get
        End Property

        Public Overrides Function GetValue(component As Object) As Object
            Return CType(component, DataRow)(Name)
        End Function

        Public Overrides Sub SetValue(component As Object, value As Object)
            CType(component, DataRow)(Name) = value
        End Sub

        Public Overrides Function CanResetValue(component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
            Return False
        End Function
    End Class

    ' Offers its business object's rows for binding, with the object's bindable properties.
    Public Class BusinessBindingSource(Of T As {BusinessObjectBase, New})
        Inherits Component
        Implements ITypedList, IEnumerable

        Public Property ParentForm As Form
        Public ReadOnly Property BusinessObject As New T

        Public Function GetItemProperties(listAccessors As PropertyDescriptor()) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            Return BusinessObject.GetBindableProperties()
        End Function

        Public Function GetListName(listAccessors As PropertyDescriptor()) As String Implements ITypedList.GetListName
            Return BusinessObject.TableName
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return BusinessObject.CurrentDataTable.Rows.GetEnumerator()
        End Function
    End Class

End Namespace
