' Edits a single choice between part of the works and sub-contract works, plus a rich text box
' naming the part. LoadTheme sets the panel border, radio enabling and text box editability from
' the issued flag and the current choice, and each radio change re-runs it with the stored flag
' and palette. Any text or radio change raises Dirty so a host can track unsaved edits.
' DoSpellCheck runs the spell control over the text box.
Imports System.drawing
Imports SynoNia

Public Class ucFailureToCompBody

    Private m_isIssued As Boolean
    Private m_objCP As New ColourPalette

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AxSpellicanCtrl1.AttachWindow(rtfWorksPart.Handle.ToInt32)
    End Sub

    Friend Property isFormIssued() As Boolean
        Get
            Return m_isIssued
        End Get
        Set(ByVal Value As Boolean)
            m_isIssued = Value
        End Set
    End Property

    Friend Property PartSubContractWorksNamely() As String
        Get
            Return rtfWorksPart.Text
        End Get
        Set(ByVal Value As String)
            rtfWorksPart.Text = Value
        End Set
    End Property

    Friend Property IsPartSubContractWorks() As Boolean
        Get
            Return rdbPartOfWorks.Checked
        End Get
        Set(ByVal value As Boolean)
            ' Setting both radios keeps exactly one of them checked. The change fires
            ' CheckedChanged, which re-applies the theme and raises Dirty.
            If value = True Then
                rdbPartOfWorks.Checked = True
                rdbSubContractWorks.Checked = False
            Else
                rdbPartOfWorks.Checked = False
                rdbSubContractWorks.Checked = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Re-applies the stored issued state, so the text box locks or unlocks as the choice changes.
    ''' </summary>
    Private Sub ChoiceMade(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbPartOfWorks.CheckedChanged, rdbSubContractWorks.CheckedChanged
        LoadTheme(isFormIssued, m_objCP)
    End Sub
    Private Sub AnyEditibleText_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfWorksPart.TextChanged, rdbPartOfWorks.CheckedChanged, rdbSubContractWorks.CheckedChanged
        RaiseEvent Dirty()
    End Sub

    Friend Event Dirty()

    Public Sub LoadTheme(ByVal blnIsIssued As Boolean, ByVal objCP As ColourPalette)
        ' A missing palette is replaced by a new one, so m_objCP is never Nothing after this call.
        If objCP Is Nothing Then
            m_objCP = New ColourPalette
        Else
            m_objCP = objCP
        End If

        Me.isFormIssued = blnIsIssued

        If isFormIssued Then
            pnlSupPart.BorderStyle = BorderStyle.None
            rdbSubContractWorks.Enabled = False
            rdbPartOfWorks.Enabled = False

            If Not Me.IsPartSubContractWorks Then
                SetFontStyle(Me.txtWorksLine, FontStyle.Regular)
                Me.rtfWorksPart.BackColor = Color.White
                Me.rtfWorksPart.ReadOnly = True
                ' On an issued form with sub-contract chosen, the text is cleared, and the clear
                ' fires TextChanged and so Dirty.
                Me.rtfWorksPart.Clear()
            Else
                SetFontStyle(Me.txtPartLine, FontStyle.Regular)
                Me.rtfWorksPart.BackColor = Color.White
                Me.rtfWorksPart.ReadOnly = True
            End If
        Else
            pnlSupPart.BorderStyle = BorderStyle.FixedSingle
            rdbSubContractWorks.Enabled = True
            rdbPartOfWorks.Enabled = True
            If Not Me.IsPartSubContractWorks Then
                SetFontStyle(Me.txtWorksLine, FontStyle.Regular)
                Me.rtfWorksPart.BackColor = Color.White
                Me.rtfWorksPart.ReadOnly = True

            Else
                SetFontStyle(Me.txtPartLine, FontStyle.Regular)
                Me.rtfWorksPart.BackColor = Color.White
                ' Only an unissued form with part of the works chosen leaves the text box
                ' editable.
                Me.rtfWorksPart.ReadOnly = False
                Me.rtfWorksPart.Focus()

            End If
        End If

    End Sub

    Private Sub SetFontStyle(ByVal txtBox As Label, ByVal Style As FontStyle)
        txtBox.Font = New Font("Times New Roman", 10.0F, _
        Style, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Public Function DoSpellCheck() As Boolean
        AxSpellicanCtrl1.AttachWindow(rtfWorksPart.Handle.ToInt32)
        AxSpellicanCtrl1.Initialize("")
        ' The text is replaced before the cancel check, and False then reports a cancelled check.
        rtfWorksPart.Text = AxSpellicanCtrl1.CheckSpelling(rtfWorksPart.Text)
        If AxSpellicanCtrl1.WasCancelled Then
            Return False
        Else
            Return True
        End If
    End Function



End Class
