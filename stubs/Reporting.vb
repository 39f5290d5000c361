' Stand-in for PerpetuumSoft.Reporting, which can't be had here: a report manager with its data
' sources and report slots, a plain text renderer and a viewer. Its template format is its own:
' each line is printed as it is, except a line "[Source] text", whose text is printed once for each
' item of the data source named Source, with each {Field} replaced by that item's bindable property.
Imports PerpetuumSoft.Reporting.DOM

Namespace PerpetuumSoft.Reporting.DOM

    Public Interface IReportSource
        ReadOnly Property RenderedDocument As String
    End Interface

End Namespace

Namespace PerpetuumSoft.Reporting.Components

    Public Class ObjectPointerCollection
        Private ReadOnly names As String()
        Private ReadOnly objects As Object()

        Public Sub New(names As String(), objects As Object())
            Me.names = names
            Me.objects = objects
        End Sub

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return objects(Array.IndexOf(names, name))
            End Get
        End Property
    End Class

    Public Class ReportSlotCollection
        Inherits List(Of ReportSlot)

        Private ReadOnly manager As ReportManager

        Public Sub New(manager As ReportManager)
            Me.manager = manager
        End Sub

        Public Shadows Sub AddRange(slots As ReportSlot())
            For Each slot In slots
                slot.Manager = manager
                Add(slot)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As ReportSlot
            Get
                Return Find(Function(s) s.ReportName = name)
            End Get
        End Property
    End Class

    Public Class ReportManager
        Inherits Component

        Public Property DataSources As ObjectPointerCollection
        Public Property StringRegKey As String
        Public ReadOnly Property Reports As ReportSlotCollection

        Public Sub New(container As IContainer)
            container.Add(Me)
            Reports = New ReportSlotCollection(Me)
        End Sub

        ' The stand-in has no registration key to compare StringRegKey with, so it accepts none:
        ' every document it renders is marked as coming from an unregistered copy.
        Public Function Render(template As String) As String
            Dim lines As New List(Of String) From {"This document was rendered by an unregistered copy of the report component."}
            For Each line In template.Replace(vbCr, "").Split(CChar(vbLf))
                Dim repeat = Regex.Match(line, "^\[(\w+)\] ?(.*)$")
                If Not repeat.Success Then
                    lines.Add(line)
                    Continue For
                End If
                Dim source = DataSources(repeat.Groups(1).Value)
                Dim properties = CType(source, ITypedList).GetItemProperties(Nothing)
                For Each item In CType(source, IEnumerable)
                    lines.Add(Regex.Replace(repeat.Groups(2).Value, "\{(\w+)\}", Function(f) Convert.ToString(properties(f.Groups(1).Value).GetValue(item))))
                Next
            Next
            Return String.Join(Environment.NewLine, lines)
        End Function
    End Class

    Public MustInherit Class ReportSlot
        Inherits Component

        Public Property ReportName As String
        Public Property Manager As ReportManager
        Public MustOverride Sub Prepare()
    End Class

    Public Class InlineReportSlot
        Inherits ReportSlot
        Implements IReportSource

        Public Property DocumentStream As String
        Public Property StyleSheet As Object
        Public ReadOnly Property RenderedDocument As String Implements IReportSource.RenderedDocument
        Public Event RenderCompleted As EventHandler

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Overrides Sub Prepare()
            _RenderedDocument = Manager.Render(DocumentStream)
            RaiseEvent RenderCompleted(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace PerpetuumSoft.Reporting.View

    Public Enum ViewMode
        PageView
    End Enum

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly page As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 10)}
        Public Property StringRegKey As String
        Public Property PageIndex As Integer
        Public Property ViewMode As ViewMode

        Public Sub New()
            Controls.Add(page)
        End Sub

        Private _source As IReportSource
        Public Property Source As IReportSource
            Get
                Return _source
            End Get
            Set(value As IReportSource)
                _source = value
                page.Text = value.RenderedDocument
            End Set
        End Property
    End Class

End Namespace
