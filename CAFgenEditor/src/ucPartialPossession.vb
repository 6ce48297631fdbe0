' Edits one partial-possession section: the part-of-works text (with a spell checker attached),
' the possession date picker, and a defects or rectification date that is only displayed. The host
' should set is2011Revision before isJCT, because the isJCT setter reads that flag once to choose
' the clause wording. Edits to the text and closing the date dropdown raise Dirty so the host can
' track unsaved changes. LoadTheme formats the three controls gathered in the constructor and
' locks the date once the section is issued.
Option Compare Text
Option Strict Off
Option Explicit On

Imports CAFgenConsts.modPublicValues

Public Class ucPartialPossession
    ' ------------------------------------------------- 
    ' PURPOSE: This control uses allows the users to
    ' specify the possession date of Partial possession
    ' sections.
    ' -------------------------------------------------

#Region "Events"
    Public Event Dirty()
    Public Event SectionClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event DateClicked(ByVal button As SynoNia.CAFgen_Button)
#End Region

#Region "Private Member Variables"
    ''' <summary>
    ''' Holds the controls handed to FormatSection by LoadTheme; it is filled after
    ''' InitializeComponent, because the controls do not exist before that call.
    ''' </summary>
    Private m_fsOnForm As New Collection
    Private m_isJCT As Boolean
    Private mbln_is2011Revision As Boolean = False
#End Region

#Region "Constructor"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With m_fsOnForm
            .Add(Me.rtfPartOfWorks)
            .Add(Me.pnlPartOfWorks)
            .Add(Me.cbPossessionDate)
        End With

        'attach spellican
        Me.AxSpellicanCtrl1.AttachWindow(Me.rtfPartOfWorks.Handle.ToInt32)

    End Sub
#End Region


#Region "Public 2011 revision variable"
    Public WriteOnly Property is2011Revision As Boolean
        Set(value As Boolean)
            mbln_is2011Revision = value
        End Set
    End Property
#End Region

#Region "isJCT Property"
    ''' <summary>
    ''' The formType argument is used only by the setter; the getter ignores it. The setter only
    ''' rewrites or hides labels and never restores earlier text, so the outcome depends on what
    ''' earlier calls left behind.
    ''' </summary>
    Friend Property isJCT(ByVal formType As FormType) As Boolean
        Get
            isJCT = m_isJCT
        End Get
        Set(ByVal newvalue As Boolean)
            m_isJCT = newvalue

            If newvalue = True Then
                ' Of the JCT forms, SBC and SBC Scotland (2005 and 2011) keep the date line but
                ' reword it, and DB forms hide the whole defects line; any other JCT form changes
                ' only the opening clause.
                If formType = FormType.PartialPossessionSBC05 OrElse formType = FormType.PartialPossessionSBCSCOT05 OrElse formType = FormType.PartialPossessionSBC11 OrElse formType = FormType.PartialPossessionSBCSCOT11 Then
                    Me.lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    ' Each Replace changes nothing when its phrase is already gone, so repeating
                    ' the setter leaves Label1 unchanged.
                    Me.Label1.Text = Replace(Me.Label1.Text, "Defects Liability Period", "Rectification Period")
                    Me.Label1.Text = Replace(Me.Label1.Text, " will therefore end", "")
                    Me.Label2.Text = "is"
                ElseIf formType = FormType.PartialPossessionDB05 OrElse formType = FormType.PartialPossessionDB11 Then
                    Me.lblClauseLine1.Text = "Under the terms of the above mentioned Contract, "
                    Me.lblClauseLine1.Text &= "notice is given that the part of the Works,"
                    Me.lblClauseLine2.Visible = False
                    Me.Label1.Visible = False
                    Me.Label2.Visible = False
                    Me.txtDefectsLiabilityDate.Visible = False
                    Me.lblLine.Visible = False
                Else
                    If mbln_is2011Revision = True Then
                        Me.lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    Else
                        Me.lblClauseLine1.Text = "Under clause 18.1 of the above-mentioned Contract,"
                    End If

                End If
            Else
                ' For non-JCT forms, IC and ICD use clause 2.25 and rename the period, while every
                ' other form uses clause 2.11; a 2011 revision drops the clause number in both
                ' cases.
                If formType = FormType.PartialPossessionIC05 Or formType = FormType.PartialPossessionICD05 Or _
                  formType = FormType.PartialPossessionIC11 Or formType = FormType.PartialPossessionICD11 Then
                    If mbln_is2011Revision = True Then
                        Me.lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    Else
                        Me.lblClauseLine1.Text = "Under clause 2.25 of the above-mentioned Contract,"
                    End If

                    Me.Label1.Text = Replace(Me.Label1.Text, "Defects Liability Period", "Rectification Period")
                    Me.Label1.Text = Replace(Me.Label1.Text, " will therefore end", "")
                    Me.Label2.Text = "is"
                Else
                    If mbln_is2011Revision = True Then
                        Me.lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    Else
                        Me.lblClauseLine1.Text = "Under clause 2.11 of the above-mentioned Contract,"
                    End If
                End If
            End If
        End Set
    End Property

#End Region

#Region "PossessionDate Property"
    ''' <summary>
    ''' The getter returns the displayed Text rather than Value, so its form follows the current
    ''' CustomFormat.
    ''' </summary>
    Friend Property PossessionDate() As String
        Get
            PossessionDate = Me.cbPossessionDate.Text
        End Get
        Set(ByVal Value As String)
            ' "-" or an empty string means there is no date. A DateTimePicker always holds a date,
            ' so Value is set to Today while the single-space format shows it blank.
            If Value = "-" Or Value = "" Then
                Me.cbPossessionDate.CustomFormat = " "
                Me.cbPossessionDate.Value = Today
            Else
                Me.cbPossessionDate.CustomFormat = "dd MMMM yyyy"
                ' CDate parses with the current culture and throws on text that is not a date; for
                ' example, "5/3/2012" under a UK culture is shown as "05 March 2012".
                Me.cbPossessionDate.Value = CDate(Value)
            End If
        End Set
    End Property
#End Region

#Region "PartOfWorks Property"
    Friend Property PartOfWorks() As String
        Get
            PartOfWorks = Me.rtfPartOfWorks.Text
        End Get
        Set(ByVal Value As String)
            Me.rtfPartOfWorks.Text = Value
        End Set
    End Property
#End Region

#Region "DateDefects Property"
    Friend WriteOnly Property DateDefects() As String
        Set(ByVal Value As String)
            Me.txtDefectsLiabilityDate.Text = Value
        End Set
    End Property
#End Region

#Region "LoadTheme Function"
    ''' <summary>
    ''' isIssued is passed on to FormatSection along with the three collected controls.
    ''' </summary>
    Public Sub LoadTheme(ByVal isIssued As Boolean)

        'format the section to display if it is on the form or not.
        FormatSection(True, m_fsOnForm, isIssued, False, False)

        'If it is issued then disable the dates otherwise enable it
        Me.cbPossessionDate.Enabled = Not (isIssued)

    End Sub
#End Region

#Region "DoSpellCheck Function"
    ''' <summary>
    ''' The checker is attached to the handle again before each run, and then its result replaces
    ''' the text.
    ''' </summary>
    Function DoSpellCheck() As Boolean

        'attach spellican
        Me.AxSpellicanCtrl1.AttachWindow(Me.rtfPartOfWorks.Handle.ToInt32)
        Me.AxSpellicanCtrl1.Initialize("")
        ' The text is replaced even when the user cancels; the assignment also fires TextChanged,
        ' which raises Dirty.
        Me.rtfPartOfWorks.Text = Me.AxSpellicanCtrl1.CheckSpelling(Me.rtfPartOfWorks.Text)

        If Me.AxSpellicanCtrl1.WasCancelled Then
            'they have cancelled the spell check. Exit gracefully with false.
            Return False
        Else
            Return True
        End If

    End Function
#End Region

#Region "Control Events"

    Private Sub rtfPartOfWorks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfPartOfWorks.TextChanged
        RaiseEvent Dirty()
    End Sub

    Private Sub cbPossessionDate_Clicked(ByVal button As SynoNia.CAFgen_Button)
        RaiseEvent DateClicked(button)
    End Sub

    ''' <summary>
    ''' A blanked picker, which has a single-space format, shows nothing until a date is picked;
    ''' restoring the full format here makes the choice visible. Dirty is raised even if the same
    ''' date is kept.
    ''' </summary>
    Private Sub cbPossessionDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPossessionDate.CloseUp
        cbPossessionDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

#End Region

End Class
