''' <summary>
''' Drives the customer maintenance form end to end against a fresh SQLite database for each test.
''' The constructor makes a temporary folder current and runs the schema script, and Dispose
''' disposes the form and removes the folder. Helpers seed rows through direct SQL, open and show
''' the form, click toolbar buttons by text or tooltip, and read the two bound text boxes. A modal
''' message box or dialog blocks the click that opens it, so a test first arms WhenDialog or Answer,
''' whose timer finds the modal form from inside its loop and acts on it. Database state is then
''' checked as one string through Customers.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run for each instance, and xUnit makes a new instance for every test, so
    ''' every test reads the schema and gets its own random temporary folder.
    ''' </summary>
    Private ReadOnly schema As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Customers.sql"))
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private form As Form1

    ' Each test gets a new Customers.db, reached through the program's own connection setting.
    Public Sub New()
        ' Order matters: the folder becomes current before any connection opens, so the database
        ' named by the connection setting is created inside it when the schema runs.
        Directory.SetCurrentDirectory(folder)
        BusinessObjectBase.ConnectionString = Global.WindowsApplication1.Settings.Default.ConnectionString
        Query(schema)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        ' The process leaves the folder before deleting it, since Windows refuses to delete a
        ' directory that is a process's current one.
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(folder, True)
    End Sub

    Private Function Query(sql As String, ParamArray values As Object()) As Object
        Using connection As New SqliteConnection(BusinessObjectBase.ConnectionString), command As New SqliteCommand(sql, connection)
            For Each value In values
                command.Parameters.AddWithValue("@p" & command.Parameters.Count, value)
            Next
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    Private Function Customers() As String
        ' Gives, for example, "1 Smith Ann, 2 Doe John", so one comparison checks keys, names and
        ' row count at once.
        Return Query("SELECT group_concat(cust_pk || ' ' || cust_LastName || ' ' || cust_FirstName, ', ') FROM Customers").ToString()
    End Function

    Private Sub AddCustomers(ParamArray names As String())
        For Each name In names
            ' "Smith Ann" splits into Smith for @p0, the last name, and Ann for @p1; the key is
            ' left to SQLite, and the tests expect 1, 2, 3 in insert order on the fresh table.
            Query("INSERT INTO Customers (cust_LastName, cust_FirstName) VALUES (@p0, @p1)", name.Split(" "c))
        Next
    End Sub

    Private Function OpenForm(ParamArray names As String()) As Form1
        ' Rows go in before the form exists, so they are already in the table whatever the form
        ' loads when it starts.
        AddCustomers(names)
        ' Kept in the field so that Dispose can dispose the last form opened.
        form = New Form1
        form.Show()
        Return form
    End Function

    Private Function Shown() As String
        ' Gives the last name box, a space, then the first name box, as in "Doe John"; with no
        ' current row both boxes are empty and the result is a single space.
        Return form.Textbox1.Text & " " & form.Textbox2.Text
    End Function

    Private Sub Click(textOrTooltip As String)
        ' Navigation buttons show symbols, so they are found by tooltip; Single throws unless
        ' exactly one button matches.
        form.MaintenanceFormToolStrip1.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = textOrTooltip OrElse i.ToolTipText = textOrTooltip).PerformClick()
    End Sub

    ' Acts on the next modal dialog once it is shown.
    Private Shared Sub WhenDialog(act As Action(Of Form))
        ' A Windows Forms timer ticks on the UI message loop, which keeps running inside a modal
        ' dialog, so callers arm it just before the click that blocks until the dialog closes.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' Until some modal form is open, the tick does nothing and the
                                   ' timer tries again 50 ms later.
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   ' Disposed before acting, so only this one dialog is handled
                                   ' even if act keeps it open across another tick.
                                   timer.Dispose()
                                   act(dialog)
                               End Sub
        timer.Start()
    End Sub

    Private Shared Sub Answer(result As DialogResult, Optional seen As List(Of String) = Nothing)
        WhenDialog(Sub(dialog)
                       seen?.Add(dialog.Text)
                       ' Setting DialogResult on a modal form closes it, and that value is what
                       ' the waiting code receives.
                       dialog.DialogResult = result
                   End Sub)
    End Sub

    <Fact>
    Public Sub StartShowsTheFirstCustomerByName()
        OpenForm("Smith Ann", "Doe John")
        ' Doe sorts before Smith by last name, so the form starts on Doe John, read-only until New
        ' or Edit.
        Assert.Equal("Doe John", Shown())
        Assert.True(form.Textbox1.ReadOnly)
    End Sub

    <Fact>
    Public Sub StartOnAnEmptyTableShowsEmptyBoxes()
        OpenForm()
        ' With no rows, CurrentRow is Nothing, so both boxes are empty and Shown gives a single
        ' space.
        Assert.Equal(" ", Shown())
    End Sub

    <Fact>
    Public Sub NavigationMovesThroughTheCustomersAndStopsAtTheEnds()
        OpenForm("Smith Ann", "Doe John", "Brown Carl")
        ' Sorted, the rows are Brown Carl, Doe John and Smith Ann, starting at index 1; prior
        ' gives 0, next gives 1, last gives 2, and next again is clamped by Navigate to Count - 1
        ' = 2.
        Click("Move para o registro anterior")
        Assert.Equal("Brown Carl", Shown())
        Click("Move para o próximo registro")
        Assert.Equal("Doe John", Shown())
        Click("Move para o último registro")
        Click("Move para o próximo registro")
        Assert.Equal("Smith Ann", Shown())
        Click("Move para o primeiro registro")
        Assert.Equal("Brown Carl", Shown())
    End Sub

    <Fact>
    Public Sub NewCustomerIsInsertedWithItsKey()
        OpenForm("Smith Ann")
        ' New appends a blank row and enters editing, so the bound boxes turn writable and the
        ' typed names go into that row.
        Click("Novo")
        Assert.False(form.Textbox1.ReadOnly)
        form.Textbox1.Text = "Doe"
        form.Textbox2.Text = "John"
        Click("Salvar")
        ' Save inserts the added row and writes last_insert_rowid back into its key; SQLite
        ' returns that value as a Long, hence 2L.
        Assert.Equal("1 Smith Ann, 2 Doe John", Customers())
        Assert.Equal(2L, form.CustomersBO1.CurrentRow("cust_pk"))
        Assert.True(form.Textbox1.ReadOnly)
    End Sub

    <Fact>
    Public Sub EditedCustomerIsUpdated()
        OpenForm("Smith Ann", "Doe John")
        ' Edit works on the current row, Doe John with key 2, so changing the first name updates
        ' only that row.
        Click("Editar")
        form.Textbox2.Text = "Jane"
        Click("Salvar")
        Assert.Equal("1 Smith Ann, 2 Doe Jane", Customers())
    End Sub

    <Fact>
    Public Sub UndoDropsUnsavedEditsAndNewCustomers()
        OpenForm("Smith Ann")
        Click("Editar")
        form.Textbox1.Text = "Smyth"
        ' Undo calls RejectChanges, which restores the edited last name without touching the
        ' database.
        Click("Desfazer")
        Assert.Equal("Smith Ann", Shown())
        Click("Novo")
        form.Textbox1.Text = "Doe"
        ' RejectChanges also removes a row that was only added, so Count falls back to 1.
        Click("Desfazer")
        Assert.Equal("Smith Ann", Shown())
        Assert.Equal(1, form.CustomersBO1.Count)
        Assert.Equal("1 Smith Ann", Customers())
    End Sub

    <Fact>
    Public Sub DeleteAsksAndDeletesOnlyOnYes()
        OpenForm("Smith Ann", "Doe John", "Brown Carl")
        ' Moves from Brown Carl (key 3) to Doe John (key 2), the row that Delete will target.
        Click("Move para o próximo registro")
        Dim titles As New List(Of String)
        ' Armed before the click, since the confirmation blocks the click until it is answered; No
        ' leaves every row in place.
        Answer(DialogResult.No, titles)
        Click("Excluir")
        Assert.Equal("1 Smith Ann, 2 Doe John, 3 Brown Carl", Customers())
        Answer(DialogResult.Yes, titles)
        Click("Excluir")
        ' Yes deletes key 2 and removes index 1 from the table; Navigate(1) then lands on Smith
        ' Ann, who has moved up to that index.
        Assert.Equal("1 Smith Ann, 3 Brown Carl", Customers())
        Assert.Equal("Smith Ann", Shown())
        Assert.Equal({"Exclui Registro?", "Exclui Registro?"}, titles)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksToSave()
        OpenForm("Smith Ann")
        Click("Editar")
        form.Textbox2.Text = "Anne"
        Dim titles As New List(Of String)
        Answer(DialogResult.Cancel, titles)
        ' Cancel makes OnFormClosing set e.Cancel, so the form stays open and still editing.
        form.Close()
        Assert.True(form.Visible)
        Answer(DialogResult.Yes, titles)
        form.Close()
        Assert.Equal("1 Smith Anne", Customers())
        ' A new form on the same database starts on the saved Smith Anne; answering No undoes the
        ' next edit, so the stored name stays Anne.
        OpenForm()
        Click("Editar")
        form.Textbox2.Text = "Annie"
        Answer(DialogResult.No, titles)
        form.Close()
        Assert.Equal("1 Smith Anne", Customers())
        Assert.Equal({"Salva alterações?", "Salva alterações?", "Salva alterações?"}, titles)
    End Sub

    ' Searches by last name in the browse dialog, chooses the last result and answers; returns the result rows.
    Private Function Browse(lastName As String, result As DialogResult) As String()
        Dim rows As String() = Nothing
        WhenDialog(Sub(dialog)
                       ' Assumes the last-name field is the first visible search field, so its box
                       ' is the first TextBox added.
                       dialog.Controls.OfType(Of TextBox)().First().Text = lastName
                       ' The search runs its query inside the click, so the list is already filled
                       ' when PerformClick returns.
                       dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Search").PerformClick()
                       Dim list = dialog.Controls.OfType(Of ListView)().Single()
                       ' Each row is read as its first two columns joined by a bar, for example
                       ' Doe|John.
                       rows = list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray()
                       ' Selecting the last result assumes there is at least one; on OK, the
                       ' form's object navigates to this index.
                       list.Items(rows.Length - 1).Selected = True
                       dialog.DialogResult = result
                   End Sub)
        Click("Procurar")
        Return rows
    End Function

    <Fact>
    Public Sub BrowseLoadsTheFoundCustomersOnTheChosenOne()
        OpenForm("Smith Ann", "Doe John", "Doe Jane", "Brown Carl")
        ' Both Does match the equality search; OK copies the two found rows into the form's object
        ' and moves to the chosen index 1, Doe Jane.
        Assert.Equal({"Doe|John", "Doe|Jane"}, Browse("Doe", DialogResult.OK))
        Assert.Equal(2, form.CustomersBO1.Count)
        Assert.Equal("Doe Jane", Shown())
    End Sub

    <Fact>
    Public Sub BrowseWithEmptyInputsFindsEveryoneAndCancelKeepsTheForm()
        OpenForm("Smith Ann", "Doe John")
        ' An empty box adds no WHERE condition, so every row comes back; Cancel skips the copy,
        ' leaving the form's two rows and its current Doe John.
        Assert.Equal({"Smith|Ann", "Doe|John"}, Browse("", DialogResult.Cancel))
        Assert.Equal(2, form.CustomersBO1.Count)
        Assert.Equal("Doe John", Shown())
    End Sub

    <Fact>
    Public Sub ReportListsTheFormsCustomersInTheViewer()
        OpenForm("Smith Ann", "Doe John")
        Dim shownText = ""
        WhenDialog(Sub(viewer)
                       ' The viewer's first control is the read-only text box holding the rendered
                       ' report; closing the viewer ends the modal loop that the button click
                       ' waits in.
                       shownText = CType(viewer, MyReportViewer).ReportViewer1.Controls(0).Text
                       viewer.Close()
                   End Sub)
        form.Button1.PerformClick()
        Dim lines = shownText.Split({Environment.NewLine}, StringSplitOptions.None)
        Assert.Contains("unregistered", lines(0))
        Assert.Equal({"Doe, John", "Smith, Ann"}, lines.Skip(1).Where(Function(l) l.Contains(",")))
    End Sub

    <Fact>
    Public Sub ReportBusinessObjectOffersItsTableFields()
        AddCustomers("Smith Ann")
        Dim source As New BusinessBindingSource(Of CustomersReportBO)
        source.BusinessObject.FillTop100()
        ' The second pass runs after the per-type descriptor cache is filled, and it must give the
        ' same three table fields with nothing added or duplicated.
        For Each pass In {1, 2}
            Dim names = CType(source, ITypedList).GetItemProperties(Nothing).Cast(Of PropertyDescriptor)().Select(Function(p) p.Name)
            Assert.Equal({"cust_pk", "cust_LastName", "cust_FirstName"}, names)
        Next
    End Sub

End Class
