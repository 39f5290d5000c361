<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim BrowseColumnItem1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseColumnItem2 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseResultsPopulationSettings1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseResultsPopulationSettings = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseResultsPopulationSettings
        Dim SearchFieldItem1 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim SearchFieldItem2 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.Button1 = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Textbox2 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.CustomersBO1 = New WindowsApplication1.CustomersBO(Me.components)
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Textbox1 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.MaintenanceFormToolStrip1 = New MicroFour.StrataFrame.UI.Windows.Forms.MaintenanceFormToolStrip
        Me.BrowseDialog1 = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialog(Me.components)
        Me.CustomersDataSourceBBS1 = New WindowsApplication1.CustomersDataSourceBBS
        Me.ReportManager1 = New PerpetuumSoft.Reporting.Components.ReportManager(Me.components)
        Me.InlineReportSlot1 = New PerpetuumSoft.Reporting.Components.InlineReportSlot(Me.components)
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(510, 60)
        Me.GradientFormHeader1.TabIndex = 0
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Button1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Textbox2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Textbox1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(510, 187)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 60)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(510, 212)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MaintenanceFormToolStrip1)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(368, 152)
        Me.Button1.Name = "Button1"
        Me.Button1.ParentContainer = Me
        Me.Button1.Size = New System.Drawing.Size(130, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Report"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(42, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "First Name"
        '
        'Textbox2
        '
        Me.Textbox2.BindingEditable = True
        Me.Textbox2.BindingField = "cust_FirstName"
        Me.Textbox2.BusinessObject = Me.CustomersBO1
        Me.Textbox2.BusinessObjectEvaluated = True
        Me.Textbox2.Location = New System.Drawing.Point(106, 63)
        Me.Textbox2.Name = "Textbox2"
        Me.Textbox2.Size = New System.Drawing.Size(271, 20)
        Me.Textbox2.TabIndex = 2
        '
        'CustomersBO1
        '
        Me.CustomersBO1.ParentContainer = Me
        Me.CustomersBO1.SynchronizingObject = Me
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(42, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Last Name"
        '
        'Textbox1
        '
        Me.Textbox1.BindingEditable = True
        Me.Textbox1.BindingField = "cust_LastName"
        Me.Textbox1.BusinessObject = Me.CustomersBO1
        Me.Textbox1.BusinessObjectEvaluated = True
        Me.Textbox1.Location = New System.Drawing.Point(106, 37)
        Me.Textbox1.Name = "Textbox1"
        Me.Textbox1.Size = New System.Drawing.Size(271, 20)
        Me.Textbox1.TabIndex = 0
        '
        'MaintenanceFormToolStrip1
        '
        Me.MaintenanceFormToolStrip1.AllowMerge = False
        Me.MaintenanceFormToolStrip1.BrowseButtonText = "Procurar"
        Me.MaintenanceFormToolStrip1.BrowseButtonTooltip = "Procura por um registro"
        Me.MaintenanceFormToolStrip1.BrowseDialog = Me.BrowseDialog1
        Me.MaintenanceFormToolStrip1.DeleteButtonText = "Excluir"
        Me.MaintenanceFormToolStrip1.DeleteButtonTooltip = "Exclui o registro corrente"
        Me.MaintenanceFormToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MaintenanceFormToolStrip1.EditButtonText = "Editar"
        Me.MaintenanceFormToolStrip1.EditButtonTooltip = "Edita o registro corrente"
        Me.MaintenanceFormToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MaintenanceFormToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceFormToolStrip1.Name = "MaintenanceFormToolStrip1"
        Me.MaintenanceFormToolStrip1.NavigateFirstButtonTooltip = "Move para o primeiro registro"
        Me.MaintenanceFormToolStrip1.NavigateLastButtonTooltip = "Move para o último registro"
        Me.MaintenanceFormToolStrip1.NavigateNextButtonTooltip = "Move para o próximo registro"
        Me.MaintenanceFormToolStrip1.NavigatePriorButtonTooltip = "Move para o registro anterior"
        Me.MaintenanceFormToolStrip1.NewButtonText = "Novo"
        Me.MaintenanceFormToolStrip1.NewButtonTooltip = "Novo Registro"
        Me.MaintenanceFormToolStrip1.ParentContainer = Me
        Me.MaintenanceFormToolStrip1.SaveButtonText = "Salvar"
        Me.MaintenanceFormToolStrip1.SaveButtonTooltip = "Salva alterações"
        Me.MaintenanceFormToolStrip1.Size = New System.Drawing.Size(510, 25)
        Me.MaintenanceFormToolStrip1.Stretch = True
        Me.MaintenanceFormToolStrip1.TabIndex = 0
        Me.MaintenanceFormToolStrip1.Text = "MaintenanceFormToolStrip1"
        Me.MaintenanceFormToolStrip1.UndoButtonText = "Desfazer"
        Me.MaintenanceFormToolStrip1.UndoButtonTooltip = "Desfaz alterações"
        Me.MaintenanceFormToolStrip1.UseAlternateThemeColors = True
        '
        'BrowseDialog1
        '
        BrowseColumnItem1.ColumnHeaderText = "Last Name"
        BrowseColumnItem1.ColumnHeaderWidth = 200
        BrowseColumnItem1.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem1.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem1.FormatString = "{0}"
        BrowseColumnItem1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.Normal
        BrowseColumnItem1.RegExPattern = ""
        BrowseColumnItem1.RegExReplacementValue = ""
        BrowseColumnItem2.ColumnHeaderText = "First Name"
        BrowseColumnItem2.ColumnHeaderWidth = 200
        BrowseColumnItem2.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem2.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem2.FormatString = "{1}"
        BrowseColumnItem2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.Normal
        BrowseColumnItem2.RegExPattern = ""
        BrowseColumnItem2.RegExReplacementValue = ""
        BrowseResultsPopulationSettings1.BrowseColumns.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem() {BrowseColumnItem1, BrowseColumnItem2})
        BrowseResultsPopulationSettings1.DisplayFieldNames.AddRange(New String() {"cust_LastName", "cust_FirstName"})
        Me.BrowseDialog1.BrowseResultsLayout = BrowseResultsPopulationSettings1
        Me.BrowseDialog1.BusinessObjectToPopulate = Me.CustomersBO1
        Me.BrowseDialog1.BusinessObjectType = "WindowsApplication1.CustomersBO"
        SearchFieldItem1.AllowAdvanced = True
        SearchFieldItem1.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.Equals
        SearchFieldItem1.EnumType = ""
        SearchFieldItem1.FieldLabelText = "cust_LastName"
        SearchFieldItem1.FieldMask = ""
        SearchFieldItem1.FieldName = "cust_LastName"
        SearchFieldItem1.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem1.InitiallyEnabled = True
        SearchFieldItem1.InitialValue = ""
        SearchFieldItem1.Key = "cust_LastName"
        SearchFieldItem1.PopulationDataSourceSettings = Nothing
        SearchFieldItem1.SecurityKey = ""
        SearchFieldItem1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem1.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Minute
        SearchFieldItem1.TopMostText = "<Not Used>"
        SearchFieldItem1.TopMostValue = CType("-1", Object)
        SearchFieldItem1.Visible = True
        SearchFieldItem2.AllowAdvanced = True
        SearchFieldItem2.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.Equals
        SearchFieldItem2.EnumType = ""
        SearchFieldItem2.FieldLabelText = "cust_FirstName"
        SearchFieldItem2.FieldMask = ""
        SearchFieldItem2.FieldName = "cust_FirstName"
        SearchFieldItem2.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem2.InitiallyEnabled = True
        SearchFieldItem2.InitialValue = ""
        SearchFieldItem2.Key = "cust_FirstName"
        SearchFieldItem2.PopulationDataSourceSettings = Nothing
        SearchFieldItem2.SecurityKey = ""
        SearchFieldItem2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem2.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Minute
        SearchFieldItem2.TopMostText = "<Not Used>"
        SearchFieldItem2.TopMostValue = CType("-1", Object)
        SearchFieldItem2.Visible = True
        Me.BrowseDialog1.SearchFields.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem() {SearchFieldItem1, SearchFieldItem2})
        '
        'CustomersDataSourceBBS1
        '
        Me.CustomersDataSourceBBS1.ParentForm = Me
        '
        'ReportManager1
        '
        Me.ReportManager1.DataSources = New PerpetuumSoft.Reporting.Components.ObjectPointerCollection(New String() {"Customers"}, New Object() {Me.CustomersDataSourceBBS1})
        Me.ReportManager1.Reports.AddRange(New PerpetuumSoft.Reporting.Components.ReportSlot() {Me.InlineReportSlot1})
        Me.ReportManager1.StringRegKey = "{REGISTRATION-KEY-PLACEHOLDER}"
        '
        'InlineReportSlot1
        '
        Me.InlineReportSlot1.DocumentStream = resources.GetString("InlineReportSlot1.DocumentStream")
        Me.InlineReportSlot1.ReportName = "CustomersList"
        Me.InlineReportSlot1.StyleSheet = Nothing
        '
        'Form1
        '
        Me.AutoDeleteMessage = "Tem certeza que deseja excluir o registro corrente?"
        Me.AutoDeleteTitle = "Exclui Registro?"
        Me.AutoSaveChangesMessage = "Você quer salvar as alterações?"
        Me.AutoSaveChangesTitle = "Salva alterações?"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BrokenRulesAlertText = "Há {0} regras quebradas que necessitam ser corrigidas."
        Me.BrokenRulesAlertTextAdditionalRows = "Há {0} regra(s) quebrada(s) que necessita(m) ser corrigida(s) no registro corrent" & _
            "e, e há {1} regra(s) quebrada(s) em registros adicionais."
        Me.BrokenRulesAlertTitle = "Há regra(s) quebrada(s)"
        Me.ClientSize = New System.Drawing.Size(510, 272)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.ErrorProviderRequiredFieldDesc = "Este campo necessita de informação."
        Me.Name = "Form1"
        Me.PrimaryBusinessObject = Me.CustomersBO1
        Me.Text = "Form1"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents MaintenanceFormToolStrip1 As MicroFour.StrataFrame.UI.Windows.Forms.MaintenanceFormToolStrip
    Friend WithEvents Textbox1 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents CustomersBO1 As WindowsApplication1.CustomersBO
    Friend WithEvents BrowseDialog1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialog
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Textbox2 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents CustomersDataSourceBBS1 As WindowsApplication1.CustomersDataSourceBBS
    Friend WithEvents ReportManager1 As PerpetuumSoft.Reporting.Components.ReportManager
    Friend WithEvents InlineReportSlot1 As PerpetuumSoft.Reporting.Components.InlineReportSlot
    Friend WithEvents Button1 As MicroFour.StrataFrame.UI.Windows.Forms.Button

End Class
