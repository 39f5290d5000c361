<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyReportViewer
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyReportViewer))
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.ReportViewer1 = New PerpetuumSoft.Reporting.View.ReportViewer
        Me.SuspendLayout()
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = CType(resources.GetObject("GradientFormHeader1.HeaderImage"), System.Drawing.Image)
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(718, 60)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.Title = "My customized Report Viewer"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 60)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.PageIndex = 0
        Me.ReportViewer1.Size = New System.Drawing.Size(718, 411)
        Me.ReportViewer1.StringRegKey = "YOUR_REGISTRATION_KEY"
        Me.ReportViewer1.TabIndex = 1
        Me.ReportViewer1.ViewMode = PerpetuumSoft.Reporting.View.ViewMode.PageView
        '
        'MyReportViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 471)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.Name = "MyReportViewer"
        Me.Text = "MyReportViewer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As PerpetuumSoft.Reporting.View.ReportViewer
End Class
