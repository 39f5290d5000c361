' Stand-in for MicroFour.StrataFrame.UI.Windows.Forms, which can't be had here: the maintenance
' form, the controls bound to a business object, the header and the maintenance toolbar.
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class StandardForm
        Inherits Form

        Public Property AutoDeleteMessage As String
        Public Property AutoDeleteTitle As String
        Public Property AutoSaveChangesMessage As String
        Public Property AutoSaveChangesTitle As String
        Public Property BrokenRulesAlertText As String
        Public Property BrokenRulesAlertTextAdditionalRows As String
        Public Property BrokenRulesAlertTitle As String
        Public Property ErrorProviderRequiredFieldDesc As String
        Public Property PrimaryBusinessObject As BusinessObjectBase

        ''' <summary>
        ''' This stub calls Save without checking broken rules, and BrokenRulesAlertText, its title
        ''' and ErrorProviderRequiredFieldDesc go unused. StrataFrame's form shows the broken rules
        ''' when a save does not pass.
        ''' </summary>
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If PrimaryBusinessObject IsNot Nothing AndAlso PrimaryBusinessObject.IsEditing Then
                Select Case MessageBox.Show(AutoSaveChangesMessage, AutoSaveChangesTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes : PrimaryBusinessObject.Save()
                    Case DialogResult.No : PrimaryBusinessObject.Undo()
                    Case Else : e.Cancel = True
                End Select
            End If
            MyBase.OnFormClosing(e)
        End Sub
    End Class

    ' Shows its BindingField of its BusinessObject's current row; editable only while the object is edited.
    Public Class Textbox
        Inherits System.Windows.Forms.TextBox

        Public Property BindingEditable As Boolean
        Public Property BindingField As String
        Public Property BusinessObjectEvaluated As Boolean

        Private _businessObject As BusinessObjectBase
        Public Property BusinessObject As BusinessObjectBase
            Get
                Return _businessObject
            End Get
            Set(value As BusinessObjectBase)
                _businessObject = value
                AddHandler value.Changed, AddressOf ShowCurrentRow
                ShowCurrentRow()
            End Set
        End Property

        ''' <summary>
        ''' This stub binds by hand. The text is refreshed on each Changed event of the business
        ''' object and written back to the current row on each text change, in place of the Windows
        ''' Forms data binding that StrataFrame's controls use.
        ''' </summary>
        Private Sub ShowCurrentRow()
            Me.ReadOnly = Not (BindingEditable AndAlso _businessObject.IsEditing)
            Text = If(_businessObject.CurrentRow Is Nothing, "", _businessObject.CurrentRow(BindingField).ToString())
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Dim row = _businessObject?.CurrentRow
            If Not Me.ReadOnly AndAlso row IsNot Nothing AndAlso row(BindingField).ToString() <> Text Then row(BindingField) = Text
            MyBase.OnTextChanged(e)
        End Sub
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label
        Public Property ParentContainer As ContainerControl
        Public Property IgnoreManageReadOnlyState As Boolean
    End Class

    Public Class Button
        Inherits System.Windows.Forms.Button
        Public Property ParentContainer As ContainerControl
    End Class

    Public Class GradientFormHeader
        Inherits Control

        Public Property ParentContainer As ContainerControl
        Public Property PropertyToLocalize As String
        Public Property HeaderImage As Image
        Public Property Title As String

        Public Sub New(container As IContainer)
            container.Add(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        ''' <summary>
        ''' This stub paints a fixed steel blue to white gradient and ignores PropertyToLocalize,
        ''' whereas StrataFrame's header has settable colours and is localized.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Using brush As New Drawing2D.LinearGradientBrush(ClientRectangle, Color.SteelBlue, Color.White, 0.0F), font As New Font(Me.Font.FontFamily, 14, FontStyle.Bold)
                e.Graphics.FillRectangle(brush, ClientRectangle)
                Dim left = 12
                If HeaderImage IsNot Nothing Then
                    e.Graphics.DrawImage(HeaderImage, left, (Height - HeaderImage.Height) \ 2)
                    left += HeaderImage.Width + 12
                End If
                e.Graphics.DrawString(Title, font, Brushes.White, left, (Height - font.Height) \ 2)
            End Using
        End Sub
    End Class

    ' Browse, navigate, add, edit, save, undo and delete on its ParentContainer's PrimaryBusinessObject.
    Public Class MaintenanceFormToolStrip
        Inherits ToolStrip

        Public Property BrowseButtonText As String
        Public Property BrowseButtonTooltip As String
        Public Property DeleteButtonText As String
        Public Property DeleteButtonTooltip As String
        Public Property EditButtonText As String
        Public Property EditButtonTooltip As String
        Public Property NavigateFirstButtonTooltip As String
        Public Property NavigateLastButtonTooltip As String
        Public Property NavigateNextButtonTooltip As String
        Public Property NavigatePriorButtonTooltip As String
        Public Property NewButtonText As String
        Public Property NewButtonTooltip As String
        Public Property SaveButtonText As String
        Public Property SaveButtonTooltip As String
        Public Property UndoButtonText As String
        Public Property UndoButtonTooltip As String
        Public Property UseAlternateThemeColors As Boolean
        Public Property BrowseDialog As BrowseDialog

        Public Sub New()
            MyBase.New()
        End Sub

        Private Enum ButtonKind
            Idle
            OnRecord
            Editing
        End Enum

        Private _parentContainer As StandardForm
        Public Property ParentContainer As StandardForm
            Get
                Return _parentContainer
            End Get
            Set(value As StandardForm)
                _parentContainer = value
                AddHandler value.Load, AddressOf CreateButtons
            End Set
        End Property

        Private ReadOnly Property BusinessObject As BusinessObjectBase
            Get
                Return _parentContainer.PrimaryBusinessObject
            End Get
        End Property

        ' The buttons are made at the form's load, once the designer has set their texts.
        Private Sub CreateButtons(sender As Object, e As EventArgs)
            AddButton(ButtonKind.OnRecord, "|<", NavigateFirstButtonTooltip, Sub() BusinessObject.Navigate(0))
            AddButton(ButtonKind.OnRecord, "<", NavigatePriorButtonTooltip, Sub() BusinessObject.Navigate(BusinessObject.CurrentRowIndex - 1))
            AddButton(ButtonKind.OnRecord, ">", NavigateNextButtonTooltip, Sub() BusinessObject.Navigate(BusinessObject.CurrentRowIndex + 1))
            AddButton(ButtonKind.OnRecord, ">|", NavigateLastButtonTooltip, Sub() BusinessObject.Navigate(BusinessObject.Count - 1))
            AddButton(ButtonKind.Idle, NewButtonText, NewButtonTooltip, AddressOf BusinessObject.Add)
            AddButton(ButtonKind.OnRecord, EditButtonText, EditButtonTooltip, AddressOf BusinessObject.Edit)
            AddButton(ButtonKind.Editing, SaveButtonText, SaveButtonTooltip, AddressOf BusinessObject.Save)
            AddButton(ButtonKind.Editing, UndoButtonText, UndoButtonTooltip, AddressOf BusinessObject.Undo)
            AddButton(ButtonKind.OnRecord, DeleteButtonText, DeleteButtonTooltip, Sub()
                If MessageBox.Show(_parentContainer.AutoDeleteMessage, _parentContainer.AutoDeleteTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then BusinessObject.DeleteCurrentRow()
            End Sub)
            AddButton(ButtonKind.Idle, BrowseButtonText, BrowseButtonTooltip, Sub() BrowseDialog.ShowDialog())
            AddHandler BusinessObject.Changed, AddressOf EnableButtons
            EnableButtons()
        End Sub

        Private Sub AddButton(kind As ButtonKind, text As String, tooltip As String, action As Action)
            ' Buttons in this stub carry only text, with no image, and UseAlternateThemeColors is
            ' ignored, unlike StrataFrame's toolbar, which shows icons.
            Items.Add(New ToolStripButton(text, Nothing, Sub() action()) With {.ToolTipText = tooltip, .Tag = kind})
        End Sub

        Private Sub EnableButtons()
            For Each item As ToolStripItem In Items
                item.Enabled = If(CType(item.Tag, ButtonKind) = ButtonKind.Editing, BusinessObject.IsEditing,
                    Not BusinessObject.IsEditing AndAlso (CType(item.Tag, ButtonKind) = ButtonKind.Idle OrElse BusinessObject.Count > 0))
            Next
        End Sub
    End Class

End Namespace
