' Edits the partial possession section of a form: a rich text box for the part of the works and a
' date picker for the possession date. The constructor gathers these controls into a collection
' that LoadTheme passes to modUIMethods.FormatSection for styling, and attaches the spell checker
' to the text box. The isJCT setter writes the clause heading using ContractDate, so ContractDate
' must be set before isJCT. Typing in the text box or closing the date picker raises Dirty, so the
' host knows the data changed.
Option Compare Text

Imports CAFgenConsts

Public Class ucPartialPossession16
    Inherits System.Windows.Forms.UserControl

#Region "CAFSystem Objects"

    ''' <summary>
    ''' Holds the rich text box, its panel and the date picker, in that order, as the set of
    ''' controls styled together by LoadTheme.
    ''' </summary>
    Private m_fsOnForm As New Collection
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised by text changes in rtfPartOfWorks and when the date picker closes.
    ''' </summary>
    Public Event Dirty()
    Public Event SectionClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event DateClicked(ByVal button As SynoNia.CAFgen_Button)
#End Region

#Region " Windows Form Designer generated code "

    Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Put Objects in Collection
        With m_fsOnForm
            .Add(Me.rtfPartOfWorks, , , )
            .Add(Me.pnlPartOfWorks, , , )
            .Add(Me.cbPossessionDate, , , )
        End With


        ' Reading Handle creates the text box's window handle if needed, so the spell checker has
        ' a window to attach to.
        AxSpellicanCtrl1.AttachWindow(rtfPartOfWorks.Handle.ToInt32)

    End Sub

#End Region

    Public Property is2016Revision() As Boolean
        Get
            Return _is2016Revision
        End Get
        Set(value As Boolean)
            _is2016Revision = value
        End Set
    End Property
    Private _is2016Revision As Boolean

    ''' <summary>
    ''' Read by the isJCT setter when it builds the clause heading; a later change does not update
    ''' the heading.
    ''' </summary>
    Public Property ContractDate() As String
        Get
            Return _ContractDate
        End Get
        Set(value As String)
            _ContractDate = value
        End Set
    End Property
    Private _ContractDate As String


    Public WriteOnly Property is2011Revision() As Boolean
        Set(value As Boolean)
            mbln_is2011Revision = value
        End Set
    End Property

    Dim mbln_is2011Revision As Boolean = False


    Friend Property isJCT(ByVal formType As CAFgenConsts.modPublicValues.FormType) As Boolean

        Get
            Return m_isJCT
        End Get
        Set(ByVal Value As Boolean)
            m_isJCT = Value
            If (Value) Then
                If formType = modPublicValues.FormType.PartialPossessionDB16 Then

                    lblClauseLine1.Text = String.Format("Under the terms of the {0} Building Contract dated {1}", FixedWidth("DB", 11), ContractDate)
                    lblClauseLine2.Visible = False
                ElseIf formType = modPublicValues.FormType.PartialPossessionSBC16 Then

                    lblClauseLine1.Text = String.Format("Under the terms of the {0} Building Contract dated {1}", FixedWidth("SBC", 11), ContractDate)

                ElseIf formType = modPublicValues.FormType.PartialPossessionSBCSCOT16 Then

                    lblClauseLine1.Text = String.Format("Under the terms of the {0} Building Contract dated {1}", FixedWidth("SBCSCOT", 11), ContractDate)

                End If
            Else
                If formType = modPublicValues.FormType.PartialPossessionIC16 Or formType = modPublicValues.FormType.PartialPossessionICD16 Then
                    If formType = modPublicValues.FormType.PartialPossessionIC16 Then
                        lblClauseLine1.Text = String.Format("Under the terms of the {0} Building Contract dated {1}", FixedWidth("IC", 11), ContractDate)
                    ElseIf formType = modPublicValues.FormType.PartialPossessionICD16 Then
                        lblClauseLine1.Text = String.Format("Under the terms of the {0} Building Contract dated {1}", FixedWidth("ICD", 11), ContractDate)

                    End If

                End If
            End If
        End Set

    End Property
    Dim m_isJCT As Boolean

    Friend Property PossessionDate() As String
        Get
            Return cbPossessionDate.Text
        End Get
        Set(ByVal value As String)
            ' "-" or empty means no date. A single-space format shows the picker blank, and it
            ' still gets Today because it must hold a value. Any other text goes through CDate,
            ' which throws if the text cannot be read as a date.
            If value = "-" Or value = "" Then
                cbPossessionDate.CustomFormat = " "
                cbPossessionDate.Value = Today
            Else
                cbPossessionDate.CustomFormat = "dd MMMM yyyy"
                cbPossessionDate.Value = CDate(value)
            End If

        End Set
    End Property

    Friend Property PartOfWorks() As String
        Get
            Return rtfPartOfWorks.Text
        End Get
        Set(ByVal value As String)
            rtfPartOfWorks.Text = value
        End Set
    End Property

    Public Sub LoadTheme(ByVal isIssued As Boolean)

        Call modUIMethods.FormatSection(True, m_fsOnForm, isIssued, False, False)
        ' Issued sections have their date locked against edits.
        cbPossessionDate.Enabled = Not isIssued
    End Sub

#Region "Spell Check"
    Public Function DoSpellCheck() As Boolean
        ' Attaches again before each check so the checker works on the current text box.
        AxSpellicanCtrl1.AttachWindow(rtfPartOfWorks.Handle.ToInt32)
        AxSpellicanCtrl1.Initialize("")
        ' Writes the checked text back, which raises TextChanged and so Dirty when the text
        ' differs.
        rtfPartOfWorks.Text = AxSpellicanCtrl1.CheckSpelling(rtfPartOfWorks.Text)

        ' Returns False only when the user cancelled the check, so the caller can stop any further
        ' steps.
        If AxSpellicanCtrl1.WasCancelled() Then

            DoSpellCheck = False

        Else

            DoSpellCheck = True

        End If
    End Function

#End Region

#Region "Text Changed"
    Private Sub rtfPartOfWorks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfPartOfWorks.TextChanged
        RaiseEvent Dirty()
    End Sub

    Private Sub cbPossessionDate_Clicked(ByVal button As SynoNia.CAFgen_Button)

        RaiseEvent DateClicked(button)

    End Sub


    Private Sub cbPossessionDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPossessionDate.CloseUp
        ' Restores the visible date format after PossessionDate may have blanked it, so the chosen
        ' date shows once the picker closes.
        cbPossessionDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub
#End Region
End Class
