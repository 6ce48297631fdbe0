' Stand-in for the ActiproSoftware Wizard control for Windows Forms, which can't be had here: only the
' types and members the licence wizard uses. A control with a header (page caption, description,
' image), the pages, and Back / Next / Finish / Cancel buttons. Next and Back raise the page's event
' and move only when it is not cancelled; a page's Load is raised the first time it is shown; Finish
' raises the page's FinishButtonClick and leaves closing to it; Cancel raises the page's
' CancelButtonClick and then closes the form with DialogResult Cancel. A page may force Back or Next on or off.
Imports System.Drawing
Imports System.Windows.Forms

Namespace ActiproSoftware.Wizard

    Public Enum WizardAcceptButtonDefault
        None = 0
        [Next] = 1
        Finish = 2
    End Enum

    Public Enum WizardCancelButtonDefault
        None = 0
        Cancel = 1
    End Enum

    ' Default: enabled on the last page; True: enabled; False: disabled.
    Public Enum WizardButtonEnabledDefault
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Class WizardPageCancelEventArgs
        Inherits System.ComponentModel.CancelEventArgs
    End Class

    Public Class WizardPage
        Inherits Panel

        Private m_bLoaded As Boolean
        Public Property PageCaption As String = ""
        Public Property PageDescription As String = ""
        Public Property BackButtonVisible As Boolean = True
        Public Property FinishButtonEnabled As WizardButtonEnabledDefault = WizardButtonEnabledDefault.Default
        Private m_enBackEnabled As WizardButtonEnabledDefault = WizardButtonEnabledDefault.Default
        Private m_enNextEnabled As WizardButtonEnabledDefault = WizardButtonEnabledDefault.Default

        ' Default: Back enabled after the first page, Next before the last; True/False force it.
        Public Property BackButtonEnabled As WizardButtonEnabledDefault
            Get
                Return m_enBackEnabled
            End Get
            Set(ByVal value As WizardButtonEnabledDefault)
                m_enBackEnabled = value
                Dim w As Wizard = TryCast(Parent, Wizard)
                If w IsNot Nothing Then w.UpdateChrome()
            End Set
        End Property

        Public Property NextButtonEnabled As WizardButtonEnabledDefault
            Get
                Return m_enNextEnabled
            End Get
            Set(ByVal value As WizardButtonEnabledDefault)
                m_enNextEnabled = value
                Dim w As Wizard = TryCast(Parent, Wizard)
                If w IsNot Nothing Then w.UpdateChrome()
            End Set
        End Property

        Public Shadows Event Load As EventHandler
        Public Event NextButtonClick(ByVal sender As Object, ByVal e As WizardPageCancelEventArgs)
        Public Event BackButtonClick(ByVal sender As Object, ByVal e As WizardPageCancelEventArgs)
        Public Event FinishButtonClick As EventHandler
        Public Event CancelButtonClick As EventHandler

        Friend Sub RaiseLoadOnce()
            If m_bLoaded Then Return
            m_bLoaded = True
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        Friend Function RaiseNext() As Boolean
            Dim e As New WizardPageCancelEventArgs
            RaiseEvent NextButtonClick(Me, e)
            Return Not e.Cancel
        End Function

        Friend Function RaiseBack() As Boolean
            Dim e As New WizardPageCancelEventArgs
            RaiseEvent BackButtonClick(Me, e)
            Return Not e.Cancel
        End Function

        Friend Sub RaiseFinish()
            RaiseEvent FinishButtonClick(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseCancel()
            RaiseEvent CancelButtonClick(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class WizardPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of WizardPage)

        Private ReadOnly m_wizard As Wizard

        Friend Sub New(ByVal wizard As Wizard)
            m_wizard = wizard
        End Sub

        Public Sub AddRange(ByVal pages() As WizardPage)
            For Each p As WizardPage In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As WizardPage)
            MyBase.InsertItem(index, item)
            m_wizard.PagesChanged(item, True)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim page As WizardPage = Me(index)
            MyBase.RemoveItem(index)
            m_wizard.PagesChanged(page, False)
        End Sub
    End Class

    Public Class Wizard
        Inherits UserControl

        Private ReadOnly m_pages As WizardPageCollection
        Private m_selected As Integer = -1
        Private ReadOnly m_header As New Panel
        Private ReadOnly m_caption As New Label
        Private ReadOnly m_description As New Label
        Private ReadOnly m_image As New PictureBox
        Private ReadOnly m_buttons As New Panel
        Private ReadOnly m_back As New Button
        Private ReadOnly m_next As New Button
        Private ReadOnly m_finish As New Button
        Private ReadOnly m_cancel As New Button

        Public Property FormAcceptButton As WizardAcceptButtonDefault
        Public Property FormCancelButton As WizardCancelButtonDefault
        Public Property HelpButtonWidth As Integer
        ' The wizard's own Finish and Cancel events (TelmeVik's setup wizard), after the page's.
        Public Event FinishButtonClick As EventHandler
        Public Event CancelButtonClick As EventHandler

        Public Sub New()
            m_pages = New WizardPageCollection(Me)
            m_header.Dock = DockStyle.Top
            m_header.Height = 64
            m_caption.SetBounds(12, 8, 260, 20)
            m_description.SetBounds(24, 30, 250, 30)
            m_image.SetBounds(280, 4, 56, 56)
            m_image.SizeMode = PictureBoxSizeMode.Zoom
            m_header.Controls.AddRange(New Control() {m_caption, m_description, m_image})
            m_buttons.Dock = DockStyle.Bottom
            m_buttons.Height = 30
            Dim x As Integer = 8
            For Each b As Button In New Button() {m_back, m_next, m_finish, m_cancel}
                b.SetBounds(x, 3, 78, 24)
                x += 82
                m_buttons.Controls.Add(b)
            Next
            m_back.Text = "< Back"
            m_next.Text = "Next >"
            m_finish.Text = "Finish"
            m_cancel.Text = "Cancel"
            AddHandler m_back.Click, Sub() GoBack()
            AddHandler m_next.Click, Sub() GoNext()
            AddHandler m_finish.Click, Sub() Finish()
            AddHandler m_cancel.Click, Sub() CancelWizard()
            MyBase.Controls.Add(m_header)
            MyBase.Controls.Add(m_buttons)
        End Sub

        Public ReadOnly Property Pages As WizardPageCollection
            Get
                Return m_pages
            End Get
        End Property

        Public Property ButtonAreaBackColor As Color
            Get
                Return m_buttons.BackColor
            End Get
            Set(ByVal value As Color)
                m_buttons.BackColor = value
            End Set
        End Property

        Public Property ButtonAreaHeight As Integer
            Get
                Return m_buttons.Height
            End Get
            Set(ByVal value As Integer)
                m_buttons.Height = value
            End Set
        End Property

        Public Property ButtonFlatStyle As FlatStyle
            Get
                Return m_next.FlatStyle
            End Get
            Set(ByVal value As FlatStyle)
                For Each b As Button In New Button() {m_back, m_next, m_finish, m_cancel}
                    b.FlatStyle = value
                Next
            End Set
        End Property

        Public Property HeaderBackColor As Color
            Get
                Return m_header.BackColor
            End Get
            Set(ByVal value As Color)
                m_header.BackColor = value
            End Set
        End Property

        Public Property HeaderImage As Image
            Get
                Return m_image.Image
            End Get
            Set(ByVal value As Image)
                m_image.Image = value
            End Set
        End Property

        Public Property PageCaptionFont As Font
            Get
                Return m_caption.Font
            End Get
            Set(ByVal value As Font)
                m_caption.Font = value
            End Set
        End Property

        Public Property PageDescriptionFont As Font
            Get
                Return m_description.Font
            End Get
            Set(ByVal value As Font)
                m_description.Font = value
            End Set
        End Property

        Public Property BackButtonBackColor As Color
            Get
                Return m_back.BackColor
            End Get
            Set(ByVal value As Color)
                m_back.BackColor = value
            End Set
        End Property

        Public Property NextButtonBackColor As Color
            Get
                Return m_next.BackColor
            End Get
            Set(ByVal value As Color)
                m_next.BackColor = value
            End Set
        End Property

        Public Property FinishButtonBackColor As Color
            Get
                Return m_finish.BackColor
            End Get
            Set(ByVal value As Color)
                m_finish.BackColor = value
            End Set
        End Property

        Public Property CancelButtonBackColor As Color
            Get
                Return m_cancel.BackColor
            End Get
            Set(ByVal value As Color)
                m_cancel.BackColor = value
            End Set
        End Property

        Public Property PageCaptionColor As Color
            Get
                Return m_caption.ForeColor
            End Get
            Set(ByVal value As Color)
                m_caption.ForeColor = value
            End Set
        End Property

        Public Property PageDescriptionColor As Color
            Get
                Return m_description.ForeColor
            End Get
            Set(ByVal value As Color)
                m_description.ForeColor = value
            End Set
        End Property

        Public ReadOnly Property SelectedPage As WizardPage
            Get
                If m_selected < 0 OrElse m_selected >= m_pages.Count Then Return Nothing
                Return m_pages(m_selected)
            End Get
        End Property

        ' Shows the page at value (hiding the others), raises its Load the first time and sets the
        ' header and buttons for it.
        Public Property SelectedIndex As Integer
            Get
                Return m_selected
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= m_pages.Count Then Throw New ArgumentOutOfRangeException("value")
                m_selected = value
                Dim page As WizardPage = m_pages(value)
                For Each p As WizardPage In m_pages
                    p.Visible = p Is page
                Next
                page.BringToFront()
                page.RaiseLoadOnce()
                UpdateChrome()
            End Set
        End Property

        Friend Sub PagesChanged(ByVal page As WizardPage, ByVal added As Boolean)
            If added Then
                If Not MyBase.Controls.Contains(page) Then MyBase.Controls.Add(page)
                page.Visible = (m_selected >= 0 AndAlso SelectedPage Is page)
            Else
                page.Visible = False
                If m_selected >= m_pages.Count Then m_selected = m_pages.Count - 1
                If m_selected >= 0 AndAlso Visible AndAlso IsHandleCreated Then SelectedIndex = m_selected
            End If
            UpdateChrome()
        End Sub

        Friend Sub UpdateChrome()
            Dim page As WizardPage = SelectedPage
            If page Is Nothing Then Return
            m_caption.Text = page.PageCaption
            m_description.Text = page.PageDescription
            Dim last As Boolean = (m_selected = m_pages.Count - 1)
            m_back.Visible = page.BackButtonVisible
            m_back.Enabled = If(page.BackButtonEnabled = WizardButtonEnabledDefault.Default, m_selected > 0, page.BackButtonEnabled = WizardButtonEnabledDefault.True)
            m_next.Enabled = If(page.NextButtonEnabled = WizardButtonEnabledDefault.Default, Not last, page.NextButtonEnabled = WizardButtonEnabledDefault.True)
            m_finish.Enabled = (page.FinishButtonEnabled = WizardButtonEnabledDefault.True) OrElse
                (last AndAlso page.FinishButtonEnabled = WizardButtonEnabledDefault.Default)
        End Sub

        ' The first page is shown when the wizard first becomes visible, after the form's Load has
        ' had its say on the pages.
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible AndAlso m_selected < 0 AndAlso m_pages.Count > 0 Then SelectedIndex = 0
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            Dim f As Form = TryCast(Parent, Form)
            If f IsNot Nothing AndAlso FormCancelButton <> WizardCancelButtonDefault.None Then f.CancelButton = m_cancel
        End Sub

        Public Sub GoNext()
            Dim page As WizardPage = SelectedPage
            If page Is Nothing Then Return
            If page.RaiseNext() AndAlso SelectedPage Is page AndAlso m_selected < m_pages.Count - 1 Then SelectedIndex = m_selected + 1
        End Sub

        Public Sub GoBack()
            Dim page As WizardPage = SelectedPage
            If page Is Nothing Then Return
            If page.RaiseBack() AndAlso SelectedPage Is page AndAlso m_selected > 0 Then SelectedIndex = m_selected - 1
        End Sub

        Private Sub Finish()
            If SelectedPage IsNot Nothing Then SelectedPage.RaiseFinish()
            RaiseEvent FinishButtonClick(Me, EventArgs.Empty)
        End Sub

        Private Sub CancelWizard()
            If SelectedPage IsNot Nothing Then SelectedPage.RaiseCancel()
            RaiseEvent CancelButtonClick(Me, EventArgs.Empty)
            Dim f As Form = FindForm()
            If f IsNot Nothing AndAlso Not f.IsDisposed AndAlso f.Visible Then
                f.DialogResult = DialogResult.Cancel
                If Not f.Modal Then f.Close()
            End If
        End Sub
    End Class

End Namespace
