' Stand-in for DataDynamics ActiveReports, a commercial report engine which can't be had here:
' the preview control (pages drawn one under another, a toolbar whose clicks raise ToolClick)
' and the toolbar tools.
Imports System.Windows.Forms

Namespace DataDynamics.ActiveReports.Toolbar

    Public Enum ButtonStyle
        Icon = 0
        Text = 1
        TextAndIcon = 2
    End Enum

    Public MustInherit Class Tool
        Public Property Id As Integer
        Public Property Caption As String = ""
        Public Property ToolTip As String = ""
        Public Property ImageIndex As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
    End Class

    Public Class Button
        Inherits Tool
        Public Property ButtonStyle As ButtonStyle = ButtonStyle.Icon
    End Class

    Public Class Separator
        Inherits Tool
    End Class

    Public Class PlaceHolder
        Inherits Tool
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Tool As Tool
        Public Sub New(tool As Tool)
            Me.Tool = tool
        End Sub
    End Class

    Public Delegate Sub ToolClickEventHandler(sender As Object, e As ToolClickEventArgs)

    Public Class ToolsCollection
        Implements IEnumerable
        Private ReadOnly m_list As New List(Of Tool)
        Friend Event Added(tool As Tool)

        Public Sub Add(tool As Tool)
            m_list.Add(tool)
            RaiseEvent Added(tool)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Tool
            Get
                Return m_list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_list.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_list.GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Viewer

    Public Enum ViewType
        Normal = 0
        Multipage = 1
        ContinuousScroll = 2
    End Enum

    Public Class ReportViewerSettings
        Public Property CurrentPage As Integer
        Public Property MultiplePageCols As Integer = 1
        Public Property MultiplePageRows As Integer = 1
        Public Property ViewType As ViewType = ViewType.Normal
        Public Property Zoom As Single = 1
    End Class

    Public Class TableOfContentsSettings
        Public Property Text As String = ""
        Public Property Width As Integer = 200
        Public Property Visible As Boolean
    End Class

    Public Class ViewerToolbar
        Private ReadOnly m_strip As ToolStrip
        Public ReadOnly Property Tools As New Global.DataDynamics.ActiveReports.Toolbar.ToolsCollection

        Friend Sub New(strip As ToolStrip)
            m_strip = strip
        End Sub

        Public Property Font As Font
            Get
                Return m_strip.Font
            End Get
            Set(value As Font)
                m_strip.Font = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_strip.Visible
            End Get
            Set(value As Boolean)
                m_strip.Visible = value
            End Set
        End Property
    End Class

    ''' <summary>Shows a report's Document; the print tool (Id 1) prints it.</summary>
    Public Class Viewer
        Inherits UserControl

        Public Const PrintToolId As Integer = 1
        Private ReadOnly m_strip As New ToolStrip()
        Private ReadOnly m_pages As New PagePanel()
        Private m_document As Global.DataDynamics.ActiveReports.Document.Document

        Public ReadOnly Property ReportViewer As New ReportViewerSettings
        Public ReadOnly Property TableOfContents As New TableOfContentsSettings
        Public ReadOnly Property Toolbar As ViewerToolbar

        Public Event ToolClick As Global.DataDynamics.ActiveReports.Toolbar.ToolClickEventHandler

        Public Sub New()
            m_strip.Dock = DockStyle.Top
            m_pages.Dock = DockStyle.Fill
            Controls.Add(m_pages)
            Controls.Add(m_strip)
            Toolbar = New ViewerToolbar(m_strip)
            AddHandler Toolbar.Tools.Added, AddressOf AddTool
            ' Only this print button goes on the toolbar here. The ActiveReports viewer starts
            ' with its full set of built-in tools (page navigation, zoom, find and more), so code
            ' that reaches those by index or Id finds nothing here.
            Toolbar.Tools.Add(New Global.DataDynamics.ActiveReports.Toolbar.Button With {.Id = PrintToolId, .Caption = "&Print...", .ToolTip = "Print",
                              .ButtonStyle = Global.DataDynamics.ActiveReports.Toolbar.ButtonStyle.TextAndIcon})
        End Sub

        Public Property Document As Global.DataDynamics.ActiveReports.Document.Document
            Get
                Return m_document
            End Get
            Set(value As Global.DataDynamics.ActiveReports.Document.Document)
                If m_document IsNot Nothing Then RemoveHandler m_document.Changed, AddressOf DocumentChanged
                m_document = value
                If m_document IsNot Nothing Then AddHandler m_document.Changed, AddressOf DocumentChanged
                DocumentChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub DocumentChanged(sender As Object, e As EventArgs)
            m_pages.Document = m_document
        End Sub

        ''' <summary>
        ''' Only Separator and Button tools reach the strip, and a PlaceHolder is dropped.
        ''' ImageIndex, Visible and ButtonStyle are ignored, so every button shows its text alone.
        ''' Caption and Enabled are read once, so changes made after Add never show, unlike the
        ''' ActiveReports toolbar.
        ''' </summary>
        Private Sub AddTool(tool As Global.DataDynamics.ActiveReports.Toolbar.Tool)
            If TypeOf tool Is Global.DataDynamics.ActiveReports.Toolbar.Separator Then
                m_strip.Items.Add(New ToolStripSeparator())
            ElseIf TypeOf tool Is Global.DataDynamics.ActiveReports.Toolbar.Button Then
                Dim b As New ToolStripButton(tool.Caption) With {.ToolTipText = tool.ToolTip, .Enabled = tool.Enabled}
                AddHandler b.Click, Sub() OnToolClick(tool)
                m_strip.Items.Add(b)
            End If
        End Sub

        Private Sub OnToolClick(tool As Global.DataDynamics.ActiveReports.Toolbar.Tool)
            If tool.Id = PrintToolId AndAlso m_document IsNot Nothing Then m_document.Print(True, True, False)
            RaiseEvent ToolClick(Me, New Global.DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs(tool))
        End Sub

        ''' <summary>Draws the pages one under another at screen size.</summary>
        Private Class PagePanel
            Inherits Panel
            Private m_doc As Global.DataDynamics.ActiveReports.Document.Document
            Private Const Gap As Single = 0.2F

            Public Sub New()
                AutoScroll = True
                DoubleBuffered = True
                BackColor = SystemColors.AppWorkspace
            End Sub

            Public Property Document As Global.DataDynamics.ActiveReports.Document.Document
                Get
                    Return m_doc
                End Get
                Set(value As Global.DataDynamics.ActiveReports.Document.Document)
                    m_doc = value
                    Dim w As Single = 0, h As Single = Gap
                    If m_doc IsNot Nothing Then
                        For Each p As Global.DataDynamics.ActiveReports.Document.Page In m_doc.Pages
                            w = Math.Max(w, p.Width) : h += p.Height + Gap
                        Next
                    End If
                    AutoScrollMinSize = New Size(CInt((w + 2 * Gap) * 96), CInt(h * 96))
                    Invalidate()
                End Set
            End Property

            ''' <summary>
            ''' Zoom, ViewType, the page grid, CurrentPage and the table of contents are held but
            ''' never read. Pages are always drawn one under another at a fixed scale of 96, whereas
            ''' the ActiveReports viewer applies those settings.
            ''' </summary>
            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                MyBase.OnPaint(e)
                If m_doc Is Nothing Then Return
                Dim g As Graphics = e.Graphics
                g.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
                Dim y As Single = Gap
                For Each p As Global.DataDynamics.ActiveReports.Document.Page In m_doc.Pages
                    Dim state = g.Save()
                    g.TranslateTransform(Gap * 96, y * 96)
                    g.FillRectangle(Brushes.White, 0, 0, p.Width * 96, p.Height * 96)
                    Global.DataDynamics.ActiveReports.Document.GdiRenderer.Draw(g, p, 96)
                    g.Restore(state)
                    y += p.Height + Gap
                Next
            End Sub
        End Class
    End Class

End Namespace
