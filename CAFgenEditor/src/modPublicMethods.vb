Option Compare Text

Imports Microsoft.Win32
Imports SynoNia
Imports CAFProjectStore.modEnumerations
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Its members are reachable from anywhere in the project without qualification. Apart from the
''' Friend fields further down, the module keeps no state.
''' </summary>
Module modPublicMethods

#Region "Constant"

    'Main folder
    Public Const ISSUEDBY_NAME As String = "IssuedByName"
    Public Const ISSUEDBY_ADD As String = "IssuedByAdd"
    Public Const EMPLOYER_NAME As String = "EmployerName"
    Public Const EMPLOYER_ADD As String = "EmployerAdd"
    Public Const CONTRACTOR_NAME As String = "ContractorName"
    Public Const CONTRACTOR_ADD As String = "ContractorAdd"
    Public Const WORKS_NAME As String = "WorksName"
    Public Const WORKS_ADD As String = "WorksAdd"
    Public Const CONTRACT_DATE As String = "ContractDate"
    Public Const JOB_REFERENCE As String = "JobReference"
    Public Const INSTRUCTION_NO As String = "InstructionNo"
    Public Const DRAFT_NO As String = "DraftNo"
    Public Const ISSUE_DATE As String = "IssueDate"
    Public Const TODAY_DATE As String = "TodayDate"
    Public Const IS_ISSUED As String = "IsIssued"
    Public Const SERIAL_NO As String = "SerialNo"
    Public Const VALUATION_DATE As String = "ValuationDate"
    Public Const FINAL_DATE As String = "FinalDate"
    Public Const POSSESSION_DATE As String = "PossessionDate"
    Public Const ORIGINAL_COMPLETION_DATE As String = "OriginalCompletionDate"
    Public Const REVISED_COMPLETION_DATE As String = "RevisedCompletionDate"
    Public Const CONTRACT_SUM As String = "ContractSum"
    ''' <summary>
    ''' A key's value does not always match its constant name. PREVIOUS_COMMITMENT is
    ''' "PrevCommitment", NET_SUM is "Net" and PREVIOUS_TOTAL is "TotalPreviousInstructions", so
    ''' always refer to a key through its constant rather than retyping the text.
    ''' </summary>
    Public Const PREVIOUS_COMMITMENT As String = "PrevCommitment"
    Public Const PREVIOUS_CERTIFIED As String = "PrevCertified"
    Public Const OMISSIONS As String = "Omissions"
    Public Const ADDITIONS As String = "Additions"
    Public Const NET_SUM As String = "Net"
    Public Const CUMULATIVE As String = "Cumulative"
    Public Const ADJUSTED_SUM As String = "AdjustedSum"
    Public Const FORM_OF_CONTRACT As String = "FormOfContract"
    Public Const FORM_REFERENCE As String = "FormReference"
    Public Const FORM_DESCRIPTION As String = "FormDescription"
    Public Const FORM_SUB_DESCRIPTION As String = "FormSubDescription"
    Public Const CATEGORY_LABEL As String = "CategoryLabel"
    Public Const COMMITMENTS As String = "Commitments"
    Public Const CERTIFIED As String = "Certified"
    Public Const GROSS_VALUATION As String = "GrossValuation"
    Public Const RETENTION As String = "Retention"
    Public Const BALANCE As String = "Balance"

    'Contractor Folder
    Public Const CONTRACTOR_REF As String = "ContractorRef"
    Public Const CONTRACTOR_DESCRIPTION As String = "ContractorDescription"

    'Instruction Forms folder
    Public Const TOTAL_ADVANCE_PAYMENT As String = "TotalAdvancePayment"
    Public Const ITEM_NUMBER As String = "ItemNumber"
    Public Const ITEM_TITLE As String = "ItemTitle"
    Public Const ITEM_DESCRIPTION As String = "ItemDescription"
    Public Const ITEM_ADDITION As String = "ItemAddition"
    Public Const ITEM_OMISSION As String = "ItemOmission"
    Public Const PREVIOUS_TOTAL As String = "TotalPreviousInstructions"
    Public Const SUB_TOTAL As String = "SubTotal"

    ''' <summary>
    ''' Unlike the compact keys above, these three constants hold plain single words.
    ''' </summary>
    Public Const STR_ESTIMATED As String = "Estimated"
    Public Const STR_CLAIMED As String = "Claimed"
    Public Const STR_AGREED As String = "Agreed"

    ''' <summary>
    ''' These three retention keys correspond to the FullRetention, HalfRetention and NilRetention
    ''' fields of sttRetentionType.
    ''' </summary>
    Public Const FULL_RETENTION As String = "FullRetention"
    Public Const HALF_RETENTION As String = "HalfRetention"
    Public Const NIL_RETENTION As String = "NilRetention"

    Public Const THIS_REIMBURSEMENT As String = "ThisReimbursement"
    Public Const CUMULATIVE_REIMBURSEMENT As String = "CumulativeReimbursement"

    ''' <summary>
    ''' These two values contain spaces and read as whole phrases, unlike the joined-up keys earlier
    ''' in the region.
    ''' </summary>
    Public Const DEFECTS_LIABILITY_PERIOD As String = "Defects Liability Period"
    Public Const RECTIFICATION_PERIOD As String = "Rectification Period"

#End Region 'Constant

#Region "Attributes"

    ''' <summary>
    ''' This is a platform-invoke declaration for the native uxtheme export. The empty body never
    ''' runs, because the runtime forwards each call to the native function. CharSet.Unicode
    ''' marshals both strings as UTF-16. The Integer result is the native HRESULT, which is zero on
    ''' success.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("uxtheme", CharSet:=System.Runtime.InteropServices.CharSet.Unicode)> _
    Public Function SetWindowTheme(ByVal hWnd As IntPtr, ByVal textSubAppName As String, ByVal textSubIdList As String) As Integer

    End Function

    ''' <summary>
    ''' This structure holds one instruction line: its number, type, title, description and separate
    ''' addition and omission amounts. No net field is stored, so a net figure has to be computed
    ''' from Addition and Omission.
    ''' </summary>
    Structure AIItem
        Dim Number As String
        Dim Type As String
        Dim Title As String
        Dim Description As String
        Dim Addition As Decimal
        Dim Omission As Decimal
    End Structure

    ''' <summary>
    ''' The enum is Integer-backed, so OK, Warning and Error are 0, 1 and 2. Error is bracketed
    ''' because it is a reserved word in VB.
    ''' </summary>
    Public Enum enuFormValidationResult As Integer
        OK
        Warning
        [Error]
    End Enum

    ''' <summary>
    ''' The enum is Integer-backed, so the four values run from 0 to 3 in the order declared.
    ''' </summary>
    Public Enum enuMouseEventType As Integer
        MouseEnter
        MouseDown
        MouseUp
        MouseLeave
    End Enum

    ''' <summary>
    ''' Every date in this and the following structures is a String rather than a Date. Parsing is
    ''' therefore left to the reader, as PopulateDate and the defects functions below do with IsDate
    ''' and CDate.
    ''' </summary>
    Public Structure sttCancellation
        Dim NonCompletionNo As String
        Dim NonCompletionDate As String
        Dim IsSection As Boolean
        Dim SectionNo As String
        Dim ExtensionNo As String
        Dim ExtensionDate As String
    End Structure

    ''' <summary>
    ''' This is a per-contractor summary with a Decimal contract sum. Because it is a Structure,
    ''' assigning it copies every field, so editing a copy leaves the source unchanged.
    ''' </summary>
    Public Structure sttContractorType
        Dim ContratorID As String
        Dim ContractorName As String
        Dim ContractorWorks As String
        Dim ContractorAddress As String
        Dim ContractSum As Decimal
        Dim ContractDate As String
    End Structure

    ''' <summary>
    ''' This is one distribution entry: whether to send it, the recipient's role, company and
    ''' contact name, and HowMany copies as an Integer.
    ''' </summary>
    Public Structure sttDistribution
        Dim IsSend As Boolean
        Dim Role As String
        Dim CompanyName As String
        Dim HowMany As Integer
        Dim ContactName As String
    End Structure

    ''' <summary>
    ''' NetAmount is stored alongside Omission and Addition rather than derived here, so whoever
    ''' fills the structure must keep the three figures consistent.
    ''' </summary>
    Public Structure sttInstructionGroup
        Dim GroupName As String
        Dim Omission As Decimal
        Dim Addition As Decimal
        Dim NetAmount As Decimal
    End Structure

    ''' <summary>
    ''' The structure has three scopes, selected by the IsWorks, IsSection and IsPartial flags. Each
    ''' scope has its own certificate number and date fields, and CompletionDate is shared by all of
    ''' them.
    ''' </summary>
    Public Structure sttMakingGoodDefects
        Dim IsWorks As Boolean
        Dim WorksCertNo As String
        Dim WorksDate As String
        Dim IsSection As Boolean
        Dim SectionNo As String
        Dim PCSectionCertNo As String
        Dim PCSectionDate As String
        Dim IsPartial As Boolean
        Dim PartialNo As String
        Dim PartialDate As String
        Dim CompletionDate As String
    End Structure

    ''' <summary>
    ''' This records one reimbursement certificate: its advance payment, previous, this and
    ''' cumulative reimbursements, and the outstanding amount, all as Decimals. HasNullValues flags
    ''' the missing-value condition that the WARNING_NULL_VALUES_* texts describe.
    ''' </summary>
    Public Structure sttRecordOfReimbursementType
        Dim IsIssued As Boolean
        Dim CertificateNumber As String
        Dim CertificateDate As String
        Dim AdvancePayment As Decimal
        Dim PreviousReimbursement As Decimal
        Dim ThisReimbursement As Decimal
        Dim CumulativeReimbursement As Decimal
        Dim AmountOutstanding As Decimal
        Dim HasNullValues As Boolean
    End Structure

    ''' <summary>
    ''' This is one contractor's row in a statement of reimbursement. IsInPreviousStatement and
    ''' HasNullValues are flags carried with the amounts.
    ''' </summary>
    Public Structure sttReimbursementType
        Dim ContratorID As String
        Dim ContractorName As String
        Dim ContractorWorks As String
        Dim AdvancePayment As Decimal
        Dim PreviousReimbursement As Decimal
        Dim ThisReimbursement As Decimal
        Dim CumulativeReimbursement As Decimal
        Dim IsInPreviousStatement As Boolean
        Dim HasNullValues As Boolean
    End Structure

    ''' <summary>
    ''' The structure holds this form's figures and the previous statement's figures side by side.
    ''' That lets current and previous retention bands be compared field by field. IsRetentionManual
    ''' is kept as a separate flag next to the null-values flag.
    ''' </summary>
    Public Structure sttRetentionType
        Dim ContratorID As String
        Dim ContractorName As String
        Dim ContractorWorks As String
        'Form
        Dim GrossValuation As Decimal
        Dim FullRetention As Decimal
        Dim HalfRetention As Decimal
        Dim NilRetention As Decimal
        Dim RetentionAmount As Decimal
        Dim NetValuation As Decimal
        Dim PreviouslyCertified As Decimal
        Dim BalanceDue As Decimal

        'Previous
        Dim PrevGrossValuation As Decimal
        Dim PrevFullRetention As Decimal
        Dim PrevHalfRetention As Decimal
        Dim PrevNilRetention As Decimal
        Dim PrevRetentionAmount As Decimal

        'Flag
        Dim IsInPreviousStatement As Boolean
        Dim HasNullValues As Boolean
        Dim IsRetentionManual As Boolean
    End Structure

#End Region 'Attributes

#Region "Declarations"

    ''' <summary>
    ''' These flags are Friend, so the whole assembly can see them, and both start as True. Nothing
    ''' in this module reads or writes them.
    ''' </summary>
    Friend g_blnIncludeDraft As Boolean = True
    Friend g_blnShowFinancial As Boolean = True

#End Region 'Declarations

#Region "Variables"

    ''' <summary>
    ''' The warning texts are Friend variables rather than Const values. They are built once, when
    ''' the module is first used, by joining lines with vbNewLine, and any code in the assembly can
    ''' reassign them.
    ''' </summary>
    Friend WARNING_ISSUE As String = _
        "Issuing a form will automatically save all your changes." & vbNewLine & _
        "Issued forms can be changed back to draft status using Recall Last Issued Form." & vbNewLine & vbNewLine & _
        "Please note, this is only available for the last issued form on each job." & vbNewLine

    ''' <summary>
    ''' This text starts with a line break, so it can be appended directly after another message
    ''' without running into its last line.
    ''' </summary>
    Friend WARNING_FIRST_ISSUED_FORM As String = vbNewLine & _
    "Issuing a Contract Administration Form will lock the following fields in the job details editor:" & vbNewLine & _
    "- Employer" & vbNewLine & _
    "- Contractor" & vbNewLine & _
    "- Form of contract" & vbNewLine & _
    "- Job reference" & vbNewLine & _
    "- Currency" & vbNewLine & _
    "- Contract sum" & vbNewLine & _
    "- Full retention percentage" & vbNewLine & _
    "- Half retention percentage" & vbNewLine

    ''' <summary>
    ''' Each of these texts lists the associated forms that are issued together with the named form,
    ''' one per line, and ends with a line break so it can be combined with other warnings.
    ''' </summary>
    Friend WARNING_JCT_INTERIM_FORM As String = "Issuing an Interim Certificate will automatically issue the" & vbNewLine & _
   "- associated Statement of Retention and" & vbNewLine & _
   "- associated Statement of Reimbursement." & vbNewLine

    Friend WARNING_PAYMENT_FORM As String =   "Issuing an Stage Payment Certificate will automatically issue the" & vbNewLine & _
    "- associated Statement of Deductions." & vbNewLine

    Friend WARNING_DEDUCTION_FORM As String = "Issuing a Statement of Deductions will automatically issue the" & vbNewLine & _
  "- associated Stage Payment Certificate." & vbNewLine

    Friend WARNING_JCT_RETENTION_FORM As String = "Issuing a Statement of Retention will automatically issue the" & vbNewLine & _
  "- associated Interim Certificate and" & vbNewLine & _
  "- associated Statement of Reimbursement." & vbNewLine

    Friend WARNING_JCT_REIMBURSEMENT_FORM As String = "Issuing a Statement of Reimbursement will automatically issue the" & vbNewLine & _
 "- associated Interim Certificate and" & vbNewLine & _
 "- associated Statement of Retention." & vbNewLine

    ''' <summary>
    ''' This sentence ends with a line break so it can be added after one of the issue warnings
    ''' above.
    ''' </summary>
    Friend WARNING_NSC As String = "In addition any required Notifications to Nominated Sub-Contractor will be automatically generated." & vbNewLine

    Friend WARNING_IFC_INTERIM_FORM As String = "Issuing an Interim Payment will automatically issue the associated Statement of Reimbursement." & vbNewLine
    Friend WARNING_IC05_INTERIM_FORM As String = "Issuing an Interim Certificate will automatically issue the associated Statement of Reimbursement." & vbNewLine

    Friend WARNING_IFC_REIMBURSEMENT_FORM As String = "Issuing a Statement of Reimbursement will automatically issue the associated Interim Payment." & vbNewLine
    Friend WARNING_IC05_REIMBURSEMENT_FORM As String = "Issuing a Statement of Reimbursement will automatically issue the associated Interim Certificate." & vbNewLine

    Friend REIMBURSEMENT_ERROR_MESSAGE As String = "The cumulative reimbursement amount cannot exceed amount of advance payment."

    ''' <summary>
    ''' The two null-value warnings differ only in the name of the converted form. Both explain that
    ''' missing database values were read as zero.
    ''' </summary>
    Friend WARNING_NULL_VALUES_JCT As String = "QUAVOVEX Contract Administrator has detected errors in the CAFgen database from which the Interim Certificate was converted." & vbNewLine & vbNewLine & _
         "In order to proceed, missing values(s) in the database have been converted to zeros which may affect the calculation of some fields." & vbNewLine & _
         "Please check the form and any associated Statement of Retention and/or Reimbursement." & vbNewLine & _
         "If you wish to correct the database errors, this form must be edited in CAFgen and re-converted."

    Friend WARNING_NULL_VALUES_IFC As String = "QUAVOVEX Contract Administrator has detected errors in the CAFgen database from which the Interim Payment was converted." & vbNewLine & vbNewLine & _
       "In order to proceed, missing values(s) in the database have been converted to zeros which may affect the calculation of some fields." & vbNewLine & _
       "Please check the form and any associated Statement of Retention and/or Reimbursement." & vbNewLine & _
       "If you wish to correct the database errors, this form must be edited in CAFgen and re-converted."

    ''' <summary>
    ''' In String.Format, {0} is Environment.NewLine and {1} is the fixed form name. The trailing
    ''' {0} ends the message with a line break, so more text can follow.
    ''' </summary>
    Friend WARNING_PRACT_COMP_2011 As String = String.Format("This job contains a draft (unissued) Payment form {1}.{0}{0}Issuing this practical completion certificate now may change the retention percentage on that Certificate depending on its Issue date.{0}", Environment.NewLine, "Interim Certificate")

    ''' <summary>
    ''' This follows the same pattern: {0} places a line break between the two sentences.
    ''' </summary>
    Friend WARNING_MISSING_DUE_DATE As String = String.Format("You must select a Due Date to issue this form.{0}To correct this, choose a Due Date and try again.", Environment.NewLine)

    ''' <summary>
    ''' This text and the next one are a pair. They describe full retention when a practical
    ''' completion certificate has a later issue date than the one selected, and post-completion
    ''' retention when it has an earlier one.
    ''' </summary>
    Friend WARNING_IC_FULL_RETENTION As String = "A Practical Completion Certificate has been issued for this job with a later issue date than you have selected, so the Full Retention Percentage will be applied to this form."
    Friend WARNING_IC_HALF_RETENTION As String = "A Practical Completion Certificate has been issued for this job with an earlier issue date than you have selected, so the Post Practical Completion Retention Percentage will be applied to this form."

    Friend WARNING_PRACT_COMP_COMP_DATE As String = String.Format("You must select a Completion Date to issue this form.{0}To correct this, choose a Completion Date and try again.", Environment.NewLine)


#End Region 'Variables

#Region "Public Functions"

    Friend Function FixedWidth(ByVal source As String, ByVal width As Integer) As String
        ' The division gives a Double, which is rounded to even on conversion. For width 10 and a
        ' 5-character source, 2.5 rounds to 2, so the result has 2 spaces on each side and is 9
        ' characters long. A source longer than width gets no padding, as a negative padding makes
        ' PadLeft throw.
        Dim intPadding As Integer = Math.Max(0, (width - source.Length) / 2)
        ' The same padding string fills both {0} slots, so the result is always the source length
        ' plus twice the padding.
        Return String.Format("{0}{1}{0}", (String.Empty.PadLeft(intPadding)), source)
    End Function

    ''' <summary>
    ''' labels and originalText are parallel arrays. Entry i of originalText is the text meant for
    ''' labels(i), so originalText needs at least as many entries as labels.
    ''' </summary>
    Friend Sub MeasureString(ByVal labels() As Label, ByVal originalText() As String)
        ' This fixed Arial 9 font is used only for the truncation measurement. The test for
        ' whether the text fits uses each label's own font instead.
        Dim objFont As Font = New Font("Arial", 9, FontStyle.Regular)
        Dim objGraphics As Graphics
        Dim objStringFormat As StringFormat = New StringFormat()

        For intLabel As Integer = 0 To labels.Length - 1
            Dim objLabel As Label = labels(intLabel)
            ' The layout box is the full label size. The overload that takes it reports how many
            ' characters and lines fit in that box.
            Dim sizeF As SizeF = New SizeF(objLabel.Width, objLabel.Height)
            Dim intChars, intLines As Integer

            objGraphics = objLabel.CreateGraphics

            ' Measure the string to determine how many lines will be needed.
            If objGraphics.MeasureString(originalText(intLabel), objLabel.Font).Width <= objLabel.Width Then
                objLabel.Text = originalText(intLabel)
            Else
                ' Measure the string to determine how much of the string can fit in the space allocated.
                objGraphics.MeasureString(originalText(intLabel), objFont, sizeF, objStringFormat, intChars, intLines)
                ' Three characters are held back to make room for the ellipsis. For example, if 20
                ' characters fit, the first 17 are kept, so the label ends up at most 20
                ' characters long. When 3 or fewer fit, the label keeps whatever text it already
                ' had and only gets "..." appended.
                If intChars > 3 Then
                    objLabel.Text = Mid(originalText(intLabel), 1, intChars - 3)
                End If
                ' RTrim removes any spaces left at the cut point, so the ellipsis follows the last
                ' visible character.
                objLabel.Text = RTrim(objLabel.Text) & "..."
            End If
            objLabel = Nothing
        Next intLabel
    End Sub


    ''' <summary>
    ''' The label's width is set to the measured width of its caption, so it grows or shrinks to
    ''' show the caption on one line.
    ''' </summary>
    Friend Sub SetLabelText(ByRef label As Label, ByVal caption As String)
        label.Text = caption
        label.Width = MeasureString(label, caption)
    End Sub

    ''' <summary>
    ''' The method measures the text in the label's font and converts the Single width to Integer,
    ''' which rounds to the nearest whole number; for example, 87.6 becomes 88. If measuring throws,
    ''' it returns the label's current width unchanged.
    ''' </summary>
    Friend Function MeasureString(ByRef label As Label, ByRef originalText As String) As Integer
        Dim objStringFormat As StringFormat = New StringFormat()
        Dim intWidth As Integer = label.Width

        Try
            With label
                Dim sizeF As SizeF = New SizeF(.Width, .Height)
                intWidth = .CreateGraphics.MeasureString(originalText, .Font).Width
            End With
        Catch ex As Exception

        End Try
        Return intWidth
    End Function


    ''' <summary>
    ''' panel is untyped, so member calls are resolved at run time. The object must provide
    ''' CreateGraphics, DockPadding, Width and Height, or the call throws.
    ''' </summary>
    Friend Sub DrawShadow3D(ByVal panel)
        With panel
            Dim objGraphics As Graphics = .CreateGraphics
            ' The padding matches the eight one-pixel rings drawn below, so controls docked inside
            ' the panel sit clear of the border.
            .DockPadding.All = 8

            ' Ring k starts at (k, k) and is 2k pixels smaller than the panel minus one.
            ' DrawRectangle covers width plus one pixel, so each ring's edges fall at k and
            ' Width−1−k. For a panel 100 wide, ring 0 spans x 0 to 99 and ring 7 spans x 7 to 92.
            Dim objRect As New Rectangle(0, 0, .Width - 1, .Height - 1)
            Dim objRect2 As New Rectangle(1, 1, .Width - 3, .Height - 3)
            Dim objRect3 As New Rectangle(2, 2, .Width - 5, .Height - 5)
            Dim objRect4 As New Rectangle(3, 3, .Width - 7, .Height - 7)
            Dim objRect5 As New Rectangle(4, 4, .Width - 9, .Height - 9)
            Dim objRect6 As New Rectangle(5, 5, .Width - 11, .Height - 11)
            Dim objRect7 As New Rectangle(6, 6, .Width - 13, .Height - 13)
            Dim objRect8 As New Rectangle(7, 7, .Width - 15, .Height - 15)

            ' The pens run from grey 128 on the outermost ring to black on the innermost, shading
            ' the border from light at the edge to dark towards the content.
            Dim Gray1 As New Pen(Color.FromArgb(128, 128, 128), 1)
            Dim Gray2 As New Pen(Color.FromArgb(110, 110, 110), 1)
            Dim Gray3 As New Pen(Color.FromArgb(110, 110, 110), 1)
            Dim Gray4 As New Pen(Color.FromArgb(100, 100, 100), 1)
            Dim Gray5 As New Pen(Color.FromArgb(90, 90, 90), 1)
            Dim Gray6 As New Pen(Color.FromArgb(70, 70, 70), 1)
            Dim Gray7 As New Pen(Color.FromArgb(60, 60, 60), 1)
            Dim Gray8 As New Pen(Color.Black, 1)

            objGraphics.DrawRectangle(Gray1, objRect)
            objGraphics.DrawRectangle(Gray2, objRect2)
            objGraphics.DrawRectangle(Gray3, objRect3)
            objGraphics.DrawRectangle(Gray4, objRect4)
            objGraphics.DrawRectangle(Gray5, objRect5)
            objGraphics.DrawRectangle(Gray6, objRect6)
            objGraphics.DrawRectangle(Gray7, objRect7)
            objGraphics.DrawRectangle(Gray8, objRect8)
        End With
    End Sub

    ''' <summary>
    ''' This draws a one-pixel outline with a seven-pixel graded shadow along the right and bottom
    ''' edges only. Like DrawShadow3D, it depends on late binding for panel's members.
    ''' </summary>
    Friend Sub DrawShadow(ByVal panel)
        With panel
            Dim objGraphics As Graphics = .CreateGraphics
            ' The uneven padding keeps docked children inside the outline: 2 pixels on the left
            ' and top, and 8 pixels on the right and bottom, where the shadow strip is drawn.
            .DockPadding.Left = 2
            .DockPadding.Top = 2
            .DockPadding.Right = 8
            .DockPadding.bottom = 8

            Dim Gray1 As New Pen(Color.Black, 1)
            Dim Gray2 As New Pen(Color.FromArgb(60, 60, 60), 1)
            Dim Gray3 As New Pen(Color.FromArgb(70, 70, 70), 1)
            Dim Gray4 As New Pen(Color.FromArgb(90, 90, 90), 1)
            Dim Gray5 As New Pen(Color.FromArgb(100, 100, 100), 1)
            Dim Gray6 As New Pen(Color.FromArgb(110, 110, 110), 1)
            Dim Gray7 As New Pen(Color.FromArgb(110, 110, 110), 1)
            Dim Gray8 As New Pen(Color.FromArgb(128, 128, 128), 1)

            ' The outline starts at (1, 1) and stops 8 pixels short of the right and bottom edges.
            ' For a 200 by 100 panel, it spans x 1 to 192 and y 1 to 92.
            Dim objRect As New Rectangle(1, 1, .Width - 9, .Height - 9)

            objGraphics.DrawRectangle(Gray1, objRect)
            ' Seven vertical lines fill x = Width−7 to Width−1, starting at y = 8, shading from
            ' grey 60 next to the outline to grey 128 at the outer edge. For a panel 200 wide,
            ' they fall at x 193 to 199.
            objGraphics.DrawLine(Gray2, .Width - 7, 8, .Width - 7, .Height)
            objGraphics.DrawLine(Gray3, .Width - 6, 8, .Width - 6, .Height)
            objGraphics.DrawLine(Gray4, .Width - 5, 8, .Width - 5, .Height)
            objGraphics.DrawLine(Gray5, .Width - 4, 8, .Width - 4, .Height)
            objGraphics.DrawLine(Gray6, .Width - 3, 8, .Width - 3, .Height)
            objGraphics.DrawLine(Gray7, .Width - 2, 8, .Width - 2, .Height)
            objGraphics.DrawLine(Gray8, .Width - 1, 8, .Width - 1, .Height)

            ' The bottom lines mirror the right-hand ones at y = Height−7 to Height−1, starting at
            ' x = 8. Each one ends at the same x as its matching vertical line, so the two strips
            ' meet at the corner.
            objGraphics.DrawLine(Gray2, 8, .Height - 7, .Width - 7, .Height - 7)
            objGraphics.DrawLine(Gray3, 8, .Height - 6, .Width - 6, .Height - 6)
            objGraphics.DrawLine(Gray4, 8, .Height - 5, .Width - 5, .Height - 5)
            objGraphics.DrawLine(Gray5, 8, .Height - 4, .Width - 4, .Height - 4)
            objGraphics.DrawLine(Gray6, 8, .Height - 3, .Width - 3, .Height - 3)
            objGraphics.DrawLine(Gray7, 8, .Height - 2, .Width - 2, .Height - 2)
            objGraphics.DrawLine(Gray8, 8, .Height - 1, .Width - 1, .Height - 1)
        End With
    End Sub

    ''' <summary>
    ''' A Nothing form is ignored. Otherwise both sides become 85% of the supplied size, rounded on
    ''' assignment to the Integer properties; for example, 1000 by 800 gives 850 by 680. Only the
    ''' width is raised to MinimumSize here.
    ''' </summary>
    Friend Sub ResizeChildEditor(ByVal form As Form, ByVal width As Single, ByVal height As Single)
        If form IsNot Nothing Then
            With form
                .Width = 0.85 * width
                If .Width < .MinimumSize.Width Then .Width = .MinimumSize.Width
                .Height = 0.85 * height
            End With
        End If
    End Sub

    ''' <summary>
    ''' This is the same as ValidateValueWithDefault with a default of zero.
    ''' </summary>
    Friend Function ValidateValue(ByVal textbox As TextBox) As Boolean
        Return ValidateValueWithDefault(textbox)
    End Function

    Friend Function ValidateValueWithDefault(ByVal textbox As TextBox, Optional ByVal defaultValue As Decimal = 0.00) As Boolean
        ' If anything inside throws, the Catch falls through to the end of the function. The
        ' result is then the Boolean default, False, and no message is shown.
        Try
            ' IsNumeric accepts exponent forms such as "1E3", so any text containing E is rejected
            ' as well. ToUpper makes a lower-case e count too.
            If Not IsNumeric(textbox.Text) OrElse textbox.Text.ToUpper.Contains("E") Then
                ' On rejection the box is reset, focused and fully selected before the message
                ' appears, so once the message is closed the user can type straight over the reset
                ' value.
                textbox.Text = FormatValue(defaultValue)
                textbox.Focus()
                textbox.SelectAll()
                MessageBox.Show("Please enter a numeric value.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                ' Accepted text is rewritten through FormatValue, so the box always shows the
                ' value in the same format as the other amounts.
                textbox.Text = FormatValue(CDec(textbox.Text))
                Return True
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Function

    ''' <summary>
    ''' This overload has no exponent check. A value equal to maxValue is accepted, and anything
    ''' above it is reset to "0.00" with a message about the value of work subject to retention. As
    ''' in the other validators, an exception makes it return False.
    ''' </summary>
    Friend Function ValidateValue(ByVal textbox As TextBox, ByVal maxValue As Decimal) As Boolean
        Try
            If Not IsNumeric(textbox.Text) Then
                textbox.Text = "0.00"
                textbox.Focus()
                textbox.SelectAll()
                MessageBox.Show("Please enter a numeric value.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                If CDec(textbox.Text) > maxValue Then
                    textbox.Text = "0.00"
                    textbox.Focus()
                    textbox.SelectAll()
                    MessageBox.Show("The value entered cannot exceed the value of the work subject to retention.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    textbox.Text = FormatValue(CDec(textbox.Text))
                    Return True
                End If
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Function

    ''' <summary>
    ''' Only negative values are rejected, so zero passes and is reformatted like any other valid
    ''' amount.
    ''' </summary>
    Friend Function ValidatePositiveValue(ByVal textbox As TextBox) As Boolean
        Try
            If Not IsNumeric(textbox.Text) Then
                textbox.Text = "0.00"
                textbox.Focus()
                textbox.SelectAll()
                MessageBox.Show("Please enter a positive numeric value.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                If CDec(textbox.Text) < 0 Then
                    textbox.Text = "0.00"
                    textbox.Focus()
                    textbox.SelectAll()
                    MessageBox.Show("Please enter a positive numeric value.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    textbox.Text = FormatValue(CDec(textbox.Text))
                    Return True
                End If
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Function

    ''' <summary>
    ''' Populates the editor form picklist containers with a list of companies.
    ''' </summary>
    ''' <param name="selectedValue"></param>
    ''' <param name="objPS"></param>
    ''' <param name="CompanyContactsComboBox"></param>
    ''' <param name="initialValue"></param>
    ''' <remarks></remarks>
    Friend Sub PopulatePickListWithCompanyContacts(ByVal selectedValue As Object, ByVal objPS As CAFProjectStore.ProjectStore, ByRef CompanyContactsComboBox As ComboBox, ByVal initialValue As String)
        ' The list always starts with initialValue, so index 0 exists and the SelectedIndex
        ' assignment below cannot go out of range. That makes the Count check always true.
        Dim lstContactNames As New List(Of String)
        ' Store errors are swallowed. The Finally block still resumes layout, so the combo box is
        ' never left suspended after a failure.
        Try
            ' DataSource is cleared first because the Items of a bound ComboBox cannot be
            ' modified. Calling Items.Clear while it is bound would throw.
            CompanyContactsComboBox.DataSource = Nothing
            With CompanyContactsComboBox
                'Do not show immediate updates to the picklist
                .SuspendLayout()
                .Items.Clear()
                lstContactNames.Add(initialValue)
                ' When nothing is selected, only initialValue is shown. Otherwise the company's
                ' contacts follow it, in the order of the rows the store returns.
                If selectedValue Is Nothing = False Then
                    Dim drCompanyContacts As DataRowCollection = objPS.GetCompanyContacts(selectedValue).Rows
                    For Each drCompanyContact As DataRow In drCompanyContacts
                        lstContactNames.Add(drCompanyContact.Item("ContactName"))
                    Next
                End If
                If lstContactNames.Count > 0 Then
                    .DataSource = lstContactNames
                End If
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            'do nothing
        Finally
            'Populate and update list after changes made
            CompanyContactsComboBox.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Populates the editor form picklist containers with a list of non-critical roles
    ''' </summary>
    ''' <param name="objPS"></param>
    ''' <param name="RolesComboBox"></param>
    ''' <param name="initialValue"></param>
    ''' <remarks></remarks>
    Friend Sub PopulatePickListWithNonCriticalRoles(ByVal objPS As CAFProjectStore.ProjectStore, ByRef RolesComboBox As ComboBox, ByVal initialValue As String)
        ' The table returned by the store is bound directly. ValueMember "ID" makes SelectedValue
        ' return that row's ID column, and failures are swallowed in the same way as for the
        ' contact list.
        Dim lstCompanyRoles As New List(Of String)
        Try

            '1. Query project store for a ordered Non Critical Roles as a datatable
            '2. Populate the roles combobox

            RolesComboBox.DataSource = Nothing
            With RolesComboBox
                'Do not show immediate updates to the picklist
                .SuspendLayout()
                .Items.Clear()
                .DataSource = objPS.GetNonCriticalRoles
                .ValueMember = "ID"
            End With
        Catch ex As Exception
            'do nothing
        Finally
            'Populate and update list after changes made
            RolesComboBox.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' The negative check runs before the maximum check, so "-5" with a maximum of 10 gets the
    ''' positive-value message. With a maximum of 1000, "1500" is reset with the retention message
    ''' and "250" is reformatted and accepted.
    ''' </summary>
    Friend Function ValidatePositiveValue(ByVal textbox As TextBox, ByVal maxValue As Decimal) As Boolean
        Try
            If Not IsNumeric(textbox.Text) Then
                textbox.Text = "0.00"
                textbox.Focus()
                textbox.SelectAll()
                MessageBox.Show("Please enter a positive numeric value.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                If CDec(textbox.Text) < 0 Then
                    textbox.Text = "0.00"
                    textbox.Focus()
                    textbox.SelectAll()
                    MessageBox.Show("Please enter a positive numeric value.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                ElseIf CDec(textbox.Text) > maxValue Then
                    textbox.Text = "0.00"
                    textbox.Focus()
                    textbox.SelectAll()
                    MessageBox.Show("The value entered cannot exceed the value of the work subject to retention.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    textbox.Text = FormatValue(CDec(textbox.Text))
                    Return True
                End If
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Function

    ''' <summary>
    ''' Function to find a Payment form in issued or draft folder using the sequence number and form type
    ''' </summary>
    ''' <param name="objContract">Instance of contract</param>
    ''' <param name="intSeqNo">Sequence number: 0,1,2,...</param>
    ''' <param name="enFormType">The form type</param>
    ''' <returns>Return instance of form</returns>
    ''' <remarks></remarks>
    Public Function FindPaymentForm(ByVal objContract As ContractType, _
                                    ByVal enFormType As CAFgenConsts.modPublicValues.FormType, _
                                    ByVal intSeqNo As Integer) As Object
        ' For each form family, issued forms are searched before drafts and the first match is
        ' returned. If the same sequence number exists in both folders, the issued form wins.
        Try
            Dim i As Integer

            ' Retention types and the deductions statement map to statements of retention, and
            ' reimbursement types map to statements of reimbursement. Interim, payment notice,
            ' stage payment, practical completion and making-good types all map to interim
            ' certificates. So, for example, a practical completion type with sequence 2 returns
            ' interim certificate 2.
            Select Case enFormType
                Case CAFgenConsts.modPublicValues.FormType.Retention, CAFgenConsts.modPublicValues.FormType.RetentionSBC05, _
                     CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.RetentionJCT80, _
                     CAFgenConsts.modPublicValues.FormType.RetentionDB05, CAFgenConsts.modPublicValues.FormType.RetentionSBC11, _
                     CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.RetentionDB11, _
                     CAFgenConsts.modPublicValues.FormType.RetentionSBC16, _
                     CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT16, _
                     CAFgenConsts.modPublicValues.FormType.RetentionDB16, _
                     CAFgenConsts.modPublicValues.FormType.StatementOfDeductionsOther

                    '1. Interim Certificate Statement of Retention
                    If objContract.HasIssuedForms Then
                        If objContract.GetIssuedForms.HasStatementOfRetention Then
                            For i = 0 To objContract.GetIssuedForms.GetStatementOfRetentionCount - 1
                                ' The stored sequence number is converted through its string to a
                                ' Double, so a stored "3" matches 3. A non-numeric string makes
                                ' CDbl throw, and the Catch then returns Nothing.
                                If CDbl(objContract.GetIssuedForms.GetStatementOfRetentionAt(i).GetSeqNumber.ToString()) = intSeqNo Then
                                    Return objContract.GetIssuedForms.GetStatementOfRetentionAt(i)
                                End If
                            Next
                        End If
                    End If

                    If objContract.HasDraftForms Then
                        If objContract.GetDraftForms.HasStatementOfRetention Then
                            For i = 0 To objContract.GetDraftForms.GetStatementOfRetentionCount - 1
                                If CDbl(objContract.GetDraftForms.GetStatementOfRetentionAt(i).GetSeqNumber.ToString()) = intSeqNo Then
                                    Return objContract.GetDraftForms.GetStatementOfRetentionAt(i)
                                End If
                            Next
                        End If
                    End If

                Case CAFgenConsts.modPublicValues.FormType.ReimbursementJCT, CAFgenConsts.modPublicValues.FormType.ReimbursementSBC05, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT05, CAFgenConsts.modPublicValues.FormType.ReimbursementIFC, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementIC05, CAFgenConsts.modPublicValues.FormType.ReimbursementICD05, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementDB05, CAFgenConsts.modPublicValues.FormType.ReimbursementSBC11, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT11, CAFgenConsts.modPublicValues.FormType.ReimbursementIC11, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementICD11, CAFgenConsts.modPublicValues.FormType.ReimbursementDB11, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementSBC16, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT16, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementIC16, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementICD16, _
                     CAFgenConsts.modPublicValues.FormType.ReimbursementDB16

                    '2. Interim Certificate Statement of Reimbursement 
                    If objContract.HasIssuedForms Then
                        If objContract.GetIssuedForms.HasStatementOfReimbursement Then
                            For i = 0 To objContract.GetIssuedForms.GetStatementOfReimbursementCount - 1
                                If CDbl(objContract.GetIssuedForms.GetStatementOfReimbursementAt(i).GetSeqNumber.ToString()) = intSeqNo Then
                                    Return objContract.GetIssuedForms.GetStatementOfReimbursementAt(i)
                                End If
                            Next
                        End If
                    End If

                    If objContract.HasDraftForms Then
                        If objContract.GetDraftForms.HasStatementOfReimbursement Then
                            For i = 0 To objContract.GetDraftForms.GetStatementOfReimbursementCount - 1
                                If CDbl(objContract.GetDraftForms.GetStatementOfReimbursementAt(i).GetSeqNumber.ToString()) = intSeqNo Then
                                    Return objContract.GetDraftForms.GetStatementOfReimbursementAt(i)
                                End If
                            Next
                        End If
                    End If

                Case CAFgenConsts.modPublicValues.FormType.InterimJCT, CAFgenConsts.modPublicValues.FormType.InterimSBC05, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT05, CAFgenConsts.modPublicValues.FormType.InterimJCT80, CAFgenConsts.modPublicValues.FormType.InterimIFC, _
                     CAFgenConsts.modPublicValues.FormType.InterimIC05, CAFgenConsts.modPublicValues.FormType.InterimICD05, CAFgenConsts.modPublicValues.FormType.InterimIFC84, CAFgenConsts.modPublicValues.FormType.InterimMW, CAFgenConsts.modPublicValues.FormType.InterimMW80, _
                     CAFgenConsts.modPublicValues.FormType.InterimMW05, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT05, CAFgenConsts.modPublicValues.FormType.InterimMWD05, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT05, CAFgenConsts.modPublicValues.FormType.InterimDB05, _
                     CAFgenConsts.modPublicValues.FormType.InterimSBC11, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT11, CAFgenConsts.modPublicValues.FormType.InterimIC11, CAFgenConsts.modPublicValues.FormType.InterimICD11, CAFgenConsts.modPublicValues.FormType.InterimMW11, _
                     CAFgenConsts.modPublicValues.FormType.InterimMWSCOT11, CAFgenConsts.modPublicValues.FormType.InterimMWD11, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT11, CAFgenConsts.modPublicValues.FormType.InterimDB11, CAFgenConsts.modPublicValues.FormType.InterimSBC16, _
                     CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT16, CAFgenConsts.modPublicValues.FormType.InterimIC16, CAFgenConsts.modPublicValues.FormType.InterimICD16, CAFgenConsts.modPublicValues.FormType.InterimMW16, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT16, _
                     CAFgenConsts.modPublicValues.FormType.InterimMWD16, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT16, CAFgenConsts.modPublicValues.FormType.PaymentNoticeDB16, CAFgenConsts.modPublicValues.FormType.StagePaymentCertificateOther, CAFgenConsts.modPublicValues.FormType.PracticalCompletionJCT, _
                     CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIFC, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD05, _
                     CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT05, _
                     CAFgenConsts.modPublicValues.FormType.PracticalCompletionJCT80, CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC11, _
                     CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT11, _
                     CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD16, _
                     CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB16, _
                     CAFgenConsts.modPublicValues.FormType.MakingGoodDefect, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectJCT80, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIFC, _
                     CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT05, _
                     CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT11, _
                     CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT11, _
                     CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC16, _
                     CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW16, _
            CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB16

                    '3. Interim Certificate Interim Certificate  
                    If objContract.HasIssuedForms Then
                        If objContract.GetIssuedForms.HasInterimCertificate Then
                            For i = 0 To objContract.GetIssuedForms.GetInterimCertificateCount - 1
                                If CDbl(objContract.GetIssuedForms.GetInterimCertificateAt(i).GetSeqNumber.ToString()) = intSeqNo Then
                                    Return objContract.GetIssuedForms.GetInterimCertificateAt(i)
                                End If
                            Next
                        End If
                    End If

                    If objContract.HasDraftForms Then
                        If objContract.GetDraftForms.HasInterimCertificate Then
                            For i = 0 To objContract.GetDraftForms.GetInterimCertificateCount - 1
                                If CDbl(objContract.GetDraftForms.GetInterimCertificateAt(i).GetSeqNumber.ToString()) = intSeqNo Then
                                    Return objContract.GetDraftForms.GetInterimCertificateAt(i)
                                End If
                            Next
                        End If
                    End If

                ' For a type not listed above, a message naming the enum's numeric value is shown
                ' and the function returns Nothing.
                Case Else
                    MessageBox.Show("There is no case for FindPaymentForm() method: " & enFormType, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Select
            ' The function reaches Nothing when neither folder holds a form with that sequence
            ' number, so callers must test for Nothing before casting the Object result.
            Return Nothing

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    '2011 ARCHITECTS' REGISTERED DETAILS
    Public Sub ReplaceSpaceWithDash(ByVal value As String)
        IIf(value = "", "-", value)
    End Sub

    ''' <summary>
    ''' The returned contact has exactly one company role, built from strRole. Any other contact
    ''' details are left at whatever ContactType's constructor sets.
    ''' </summary>
    Public Function CreateNewTeamMember(ByVal strRole As String) As ContactType
        Dim objTeamMem As ContactType
        objTeamMem = New ContactType
        objTeamMem.AddCompanyRole(New Role(strRole))
        Return objTeamMem
    End Function


#Region "Query User"

    ''' <summary>
    ''' The key is opened writable first so it can be created if absent, and only in that case is
    ''' the default written into the new key. It is then reopened read-only to read the value. If
    ''' the key exists but the value is missing or empty, nothing is written and the default is
    ''' returned.
    ''' </summary>
    Public Function GetRegistryItem(ByRef vstr_Keyname As String, ByVal vstr_DefaultValue As String) As String
        'Get the Registry file
        Dim RegKey As RegistryKey
        Dim str As String

        RegKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", True)
        If RegKey Is Nothing Then
            RegKey = Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain")
            RegKey.SetValue(vstr_Keyname, vstr_DefaultValue)
        End If
        RegKey.Close()

        RegKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", False)
        str = CType(RegKey.GetValue(vstr_Keyname), String)
        RegKey.Close()
        'check to see if there is a valid str, if not then set this to the Default
        If String.IsNullOrEmpty(str) Then
            str = vstr_DefaultValue
        End If
        Return str
    End Function

    ''' <summary>
    ''' This creates the key if it is absent and then writes the value. Both branches do the same
    ''' write, so an existing value is always overwritten.
    ''' </summary>
    Public Sub SetRegistryItem(ByRef vstr_Keyname As String, ByRef vstr_KeyValue As String)
        Dim RegKey As RegistryKey
        RegKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", True)
        If RegKey Is Nothing Then
            RegKey = Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain")
            RegKey.SetValue(vstr_Keyname, vstr_KeyValue)
        Else
            RegKey.SetValue(vstr_Keyname, vstr_KeyValue)
        End If
        RegKey.Close()
    End Sub

    ''' <summary>
    ''' The stored "Issue Reason Prompt" flag defaults to "True". While it stays "True", the reason
    ''' dialog is shown; once it is "False", the function returns "" without showing anything.
    ''' </summary>
    Public Function ShowIssueReasonInputBox(ByVal objCP As ColourPalette) As String
        Dim strKeyName As String = "Issue Reason Prompt"
        Dim strResult As String = GetRegistryItem(strKeyName, "True")
        ' Under Option Compare Text, a stored "true" or "TRUE" also passes this test.
        If strResult = "True" Then
            Dim frmIssue As frmDialogReason
            frmIssue = New frmDialogReason
            With frmIssue
                .Text = ProductName
                .DontShowMe = strResult
                .loadtheme(objCP)
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The dialog reports an opt-out by setting DontShowMe to "False". That value
                    ' is saved to the registry, so later calls skip the dialog and return "".
                    If .DontShowMe = "False" Then
                        strKeyName = "Issue Reason Prompt"
                        SetRegistryItem(strKeyName, "False")
                    End If
                    ' OK returns the entered reason without disposing the dialog. Cancel disposes
                    ' it and falls through to return "".
                    Return .IssueReason
                Else
                    .Dispose()
                End If
            End With
        End If
        Return ""
    End Function

#End Region 'Query Dialogue box 

    ''' <summary>
    ''' The period and unit come from the contract conditions, or from the matching section, and are
    ''' added to the last practical completion date for the job or that section. Editor callers get
    ''' the raw date-time string or "". Other callers get a long date or "-".
    ''' </summary>
    Public Function GetDefectsLiabilityEndDate(ByVal objContract As ContractType, Optional ByVal sectionID As String = "", Optional ByVal forFormEditor As Boolean = False) As String
        Try
            Dim strLastPracticalCompletionDate As String = ""
            Dim strDLPPeriod As String = ""
            Dim strDLPTimePeriod As String = ""
            Dim dteLastPracticalCompletionDate As Date
            Dim dteDateToAdd As Date
            Dim strDateToAdd = ""
            ' A blank sectionID means the whole contract. Otherwise sections are compared by
            ' reference text, case-insensitively, and if several sections share the reference the
            ' last one's values are used.
            If sectionID = "" Then
                If objContract.HasContractConditions Then
                    If objContract.GetContractConditions.HasDefects Then
                        If objContract.GetContractConditions.GetDefects.HasAmount Then
                            strDLPPeriod = CStr(objContract.GetContractConditions.GetDefects.GetAmount().Value)
                        End If
                        If objContract.GetContractConditions.GetDefects.HasTimePeriod Then
                            strDLPTimePeriod = objContract.GetContractConditions.GetDefects.GetTimePeriod().Value
                        End If
                    End If
                End If
                strLastPracticalCompletionDate = GetLastPracticalCompletionDateJob(objContract)
            Else
                If objContract.HasContractSection Then
                    For iCount As Integer = 0 To objContract.GetContractSectionCount - 1
                        If objContract.GetContractSectionAt(iCount).GetReference.ToString = sectionID Then
                            If objContract.GetContractSectionAt(iCount).HasDefects Then
                                If objContract.GetContractSectionAt(iCount).GetDefects.HasAmount Then
                                    strDLPPeriod = CStr(objContract.GetContractSectionAt(iCount).GetDefects.GetAmount().Value)
                                End If
                                If objContract.GetContractSectionAt(iCount).GetDefects.HasTimePeriod Then
                                    strDLPTimePeriod = objContract.GetContractSectionAt(iCount).GetDefects.GetTimePeriod().Value
                                End If
                            End If
                        End If
                    Next
                End If
                strLastPracticalCompletionDate = GetLastPracticalCompletionDateSection(objContract, sectionID)
            End If

            ' Without a parseable completion date, strDateToAdd stays "", so the result is "" for
            ' the editor and "-" for everyone else.
            If IsDate(strLastPracticalCompletionDate) Then
                dteLastPracticalCompletionDate = CDate(strLastPracticalCompletionDate)

                ' A missing unit defaults to months and a missing amount to zero. With no period
                ' set, the end date therefore equals the completion date.
                If strDLPTimePeriod = "" Then strDLPTimePeriod = STR_TIMEPERIOD_PLUR_MONTHS
                If strDLPPeriod = "" Then strDLPPeriod = 0

                ' Two weeks adds 14 days, and fractional weeks or days are kept. Years and months
                ' are converted to Integer with banker's rounding, so 2.5 becomes 2. AddMonths
                ' clamps to the end of the month, so the 31st plus one month into a 30-day month
                ' gives the 30th.
                Select Case strDLPTimePeriod
                    Case STR_TIMEPERIOD_PLUR_YEARS
                        dteDateToAdd = dteLastPracticalCompletionDate.AddYears(CType(strDLPPeriod, Integer))
                    Case STR_TIMEPERIOD_PLUR_MONTHS
                        dteDateToAdd = dteLastPracticalCompletionDate.AddMonths(CType(strDLPPeriod, Integer))
                    Case STR_TIMEPERIOD_PLUR_WEEKS
                        dteDateToAdd = dteLastPracticalCompletionDate.AddDays(CType(strDLPPeriod, Double) * 7)
                    Case STR_TIMEPERIOD_PLUR_DAYS
                        dteDateToAdd = dteLastPracticalCompletionDate.AddDays(CType(strDLPPeriod, Double))
                End Select
                ' ToString uses the current culture's format. The next lines parse it back with
                ' CType, or hand it to the editor as it is.
                strDateToAdd = dteDateToAdd.ToString
            End If
            If forFormEditor Then Return strDateToAdd
            Return If(strDateToAdd = "", "-", FormatDateTime(CType(strDateToAdd, DateTime), DateFormat.LongDate))
        Catch ex As Exception
            ' Any exception returns Nothing, which callers can tell apart from both "" and "-".
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The amount is rounded to a whole number with CInt and joined to the unit with one space. For
    ''' example, 12 and "Months" gives "12 Months", and 2.5 rounds to 2.
    ''' </summary>
    Public Function GetDefectsLiabilityPeriod(ByVal objContract As ContractType, Optional ByVal sectionID As String = "", Optional ByVal forFormEditor As Boolean = False) As String
        Try
            Dim strDLPPeriod As String = ""
            Dim strDLPPeriodNumber As String = ""
            Dim strDLPTimePeriod As String = ""
            ' A blank sectionID reads the contract conditions. Otherwise the matching section's
            ' defects values are read, and the last section with that reference wins.
            If sectionID = "" Then
                If objContract.HasContractConditions Then
                    If objContract.GetContractConditions.HasDefects Then
                        If objContract.GetContractConditions.GetDefects.HasAmount Then
                            strDLPPeriodNumber = CStr(CInt(objContract.GetContractConditions.GetDefects.GetAmount().Value))
                        End If
                        If objContract.GetContractConditions.GetDefects.HasTimePeriod Then
                            strDLPTimePeriod = objContract.GetContractConditions.GetDefects.GetTimePeriod().Value
                        End If
                    End If
                End If
                strDLPPeriod = strDLPPeriodNumber & " " & strDLPTimePeriod
            Else
                If objContract.HasContractSection Then
                    For iCount As Integer = 0 To objContract.GetContractSectionCount - 1
                        If objContract.GetContractSectionAt(iCount).GetReference.ToString = sectionID Then
                            If objContract.GetContractSectionAt(iCount).HasDefects Then
                                If objContract.GetContractSectionAt(iCount).GetDefects.HasAmount Then
                                    strDLPPeriodNumber = CStr(CInt(objContract.GetContractSectionAt(iCount).GetDefects.GetAmount().Value))
                                End If
                                If objContract.GetContractSectionAt(iCount).GetDefects.HasTimePeriod Then
                                    strDLPTimePeriod = objContract.GetContractSectionAt(iCount).GetDefects.GetTimePeriod().Value
                                End If
                            End If
                        End If
                    Next
                End If
                strDLPPeriod = strDLPPeriodNumber & " " & strDLPTimePeriod
            End If
            ' Editor callers get the joined string as it is. Other callers get "-" only when the
            ' joined string is empty.
            If forFormEditor Then Return strDLPPeriod
            Return If(strDLPPeriod = "", "-", strDLPPeriod)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Job-in-progress certificates are scanned first, then issued ones. Each match overwrites the
    ''' previous one, so an issued date takes precedence, and within a folder the later entry wins.
    ''' The loop bounds come from helpers that return −1 when a folder is empty, which skips the
    ''' loop.
    ''' </summary>
    Private Function GetLastPracticalCompletionDateSection(ByVal objContract As ContractType, ByVal sectionID As String) As String
        Dim strLastPracticalCompletionDate As String = ""
        For i As Integer = 0 To GetTotalJobInProgressPracticalCompletion(objContract)
            With objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionAt(i)
                If .HasPracticalComp Then
                    If .GetPracticalComp.HasSection Then
                        If .GetPracticalComp.GetSection.HasIsSection AndAlso .GetPracticalComp.GetSection.GetIsSection.Value Then
                            If .GetPracticalComp.GetSection.GetsectionRef.ToString = sectionID Then
                                strLastPracticalCompletionDate = .GetPracticalComp.GetDateAcheived.ToString
                            End If
                        End If
                    End If
                End If
            End With
        Next

        ' InStr returns 0 when the form-of-contract name does not contain "05". Those contracts
        ' use issued practical completion certificates, while names containing "05" use the issued
        ' NSC works practical completion forms instead.
        If InStr(objContract.GetContractForm.GetFormOfContractType.ToString, "05") = 0 Then
            For i As Integer = 0 To GetTotalIssuedPracticalCompletion(objContract)
                With objContract.GetIssuedForms.GetCertificateOfPracticalCompletionAt(i)
                    If .HasPracticalComp Then
                        If .GetPracticalComp.HasSection Then
                            If .GetPracticalComp.GetSection.HasIsSection AndAlso .GetPracticalComp.GetSection.GetIsSection.Value Then
                                If .GetPracticalComp.GetSection.GetsectionRef.ToString = sectionID Then
                                    strLastPracticalCompletionDate = .GetPracticalComp.GetDateAcheived.ToString
                                End If
                            End If
                        End If
                    End If
                End With
            Next
        Else
            If objContract.HasIssuedForms Then
                If objContract.GetIssuedForms.HasPracticalCompletionNSCWorks Then
                    For i As Integer = 0 To objContract.GetIssuedForms.GetPracticalCompletionNSCWorksCount - 1
                        With objContract.GetIssuedForms.GetPracticalCompletionNSCWorksAt(i)
                            If .HasPracticalComp Then
                                If .GetPracticalComp.HasSection Then
                                    If .GetPracticalComp.GetSection.HasIsSection AndAlso .GetPracticalComp.GetSection.GetIsSection.Value Then
                                        If .GetPracticalComp.GetSection.GetsectionRef.ToString = sectionID Then
                                            strLastPracticalCompletionDate = .GetPracticalComp.GetDateAcheived.ToString
                                        End If
                                    End If
                                End If
                            End If
                        End With
                    Next
                End If
            End If
        End If
        Return strLastPracticalCompletionDate
    End Function

    ''' <summary>
    ''' Only certificates whose section flag is present and explicitly False count as whole-works
    ''' completions, and only those with an achieved date set. The issued loop runs second, so its
    ''' last match replaces any in-progress date.
    ''' </summary>
    Private Function GetLastPracticalCompletionDateJob(ByVal objContract As ContractType) As String
        Dim strLastPracticalCompletionDate As String = ""
        For i As Integer = 0 To GetTotalJobInProgressPracticalCompletion(objContract)
            With objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionAt(i)
                If .HasPracticalComp AndAlso .GetPracticalComp.HasSection AndAlso .GetPracticalComp.GetSection.HasIsSection AndAlso _
                .GetPracticalComp.GetSection.GetIsSection.Value = False Then
                    If .GetPracticalComp.HasDateAcheived Then
                        strLastPracticalCompletionDate = .GetPracticalComp.GetDateAcheived.ToString
                    End If
                End If
            End With
        Next

        For i As Integer = 0 To GetTotalIssuedPracticalCompletion(objContract)
            With objContract.GetIssuedForms.GetCertificateOfPracticalCompletionAt(i)
                If .HasPracticalComp AndAlso .GetPracticalComp.HasSection AndAlso .GetPracticalComp.GetSection.HasIsSection AndAlso _
                .GetPracticalComp.GetSection.GetIsSection.Value = False Then
                    If .GetPracticalComp.HasDateAcheived Then
                        strLastPracticalCompletionDate = .GetPracticalComp.GetDateAcheived.ToString
                    End If
                End If
            End With
        Next

        Return strLastPracticalCompletionDate
    End Function

    ''' <summary>
    ''' The function returns the last valid index, or −1 when there are no forms, so a loop of 0 To
    ''' −1 runs zero times without touching the collection.
    ''' </summary>
    Private Function GetTotalJobInProgressPracticalCompletion(ByVal objContract As ContractType) As Integer
        Dim index As Integer = -1
        If objContract.HasJobInProgressForms AndAlso objContract.GetJobInProgressForms.HasCertificateOfPracticalCompletion Then
            Return objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionCount - 1
        Else
            Return index
        End If
    End Function

    ''' <summary>
    ''' This has the same contract as the job-in-progress helper, applied to issued practical
    ''' completion certificates.
    ''' </summary>
    Private Function GetTotalIssuedPracticalCompletion(ByVal objContract As ContractType) As Integer
        Dim index As Integer = -1
        If objContract.HasIssuedForms AndAlso objContract.GetIssuedForms.HasCertificateOfPracticalCompletion Then
            Return objContract.GetIssuedForms.GetCertificateOfPracticalCompletionCount - 1
        Else
            Return index
        End If
    End Function

    ''' <summary>
    ''' This always uses the contract-wide period, with the same defaults and units as
    ''' GetDefectsLiabilityEndDate. strPossessionDate must be "-" or a date string; "-" returns
    ''' Nothing, and any other text makes CDate throw, because there is no Try here.
    ''' </summary>
    Public Function GetPartialDefectsLiabilityEndDate(ByVal objContract As ContractType, ByVal strPossessionDate As String) As String
        Dim strDLPPeriod As String = ""
        Dim strDLPTimePeriod As String = ""
        If objContract.HasContractConditions Then
            If objContract.GetContractConditions.HasDefects Then
                If objContract.GetContractConditions.GetDefects.HasAmount Then
                    strDLPPeriod = CStr(objContract.GetContractConditions.GetDefects.GetAmount().Value)
                End If
                If objContract.GetContractConditions.GetDefects.HasTimePeriod Then
                    strDLPTimePeriod = objContract.GetContractConditions.GetDefects.GetTimePeriod().Value
                End If
            End If
        End If
        If strPossessionDate <> "-" Then
            Dim dteLastPracticalCompletionDate As Date = CDate(strPossessionDate)
            If strDLPTimePeriod = "" Then strDLPTimePeriod = STR_TIMEPERIOD_PLUR_MONTHS
            If strDLPPeriod = "" Then strDLPPeriod = 0
            Dim dteDateToAdd As Date
            Select Case strDLPTimePeriod
                Case STR_TIMEPERIOD_PLUR_YEARS
                    dteDateToAdd = dteLastPracticalCompletionDate.AddYears(CType(strDLPPeriod, Integer))
                Case STR_TIMEPERIOD_PLUR_MONTHS
                    dteDateToAdd = dteLastPracticalCompletionDate.AddMonths(CType(strDLPPeriod, Integer))
                Case STR_TIMEPERIOD_PLUR_WEEKS
                    dteDateToAdd = dteLastPracticalCompletionDate.AddDays(CType(strDLPPeriod, Double) * 7)
                Case STR_TIMEPERIOD_PLUR_DAYS
                    dteDateToAdd = dteLastPracticalCompletionDate.AddDays(CType(strDLPPeriod, Double))
            End Select
            ' Unlike the long-date path in GetDefectsLiabilityEndDate, this returns the raw
            ' culture-formatted date-time string.
            Return dteDateToAdd.ToString
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The main contractor's advance payment is added to each nominated sub-contract's advance
    ''' payment. For example, 10,000 plus sub-contracts of 2,500 and 1,500 gives 14,000, which is
    ''' then passed through FormatValue.
    ''' </summary>
    Public Function GetTotalAdvancePayment(ByVal objContract As ContractType) As String
        Try
            Dim decTotalAdvancePayment As Decimal = 0.0
            Dim intCount As Integer
            ' Each amount is read through ToString and converted, and a missing main amount leaves
            ' the total at zero.
            If objContract.HasContractConditions AndAlso objContract.GetContractConditions.HasMainContractorAdvancePayment() AndAlso objContract.GetContractConditions.GetMainContractorAdvancePayment.HasAmount Then
                decTotalAdvancePayment = CDec(objContract.GetContractConditions.GetMainContractorAdvancePayment.GetAmount.ToString())
            End If
            For intCount = 0 To objContract.GetNominatedSubContractCount - 1
                If objContract.GetNominatedSubContractAt(intCount).HasNSCAdvancePayment AndAlso objContract.GetNominatedSubContractAt(intCount).GetNSCAdvancePayment.HasAmount Then
                    ' The running sum is added in Double, then converted back to Decimal on
                    ' assignment, because implicit conversion is allowed here.
                    decTotalAdvancePayment = decTotalAdvancePayment + CDbl(objContract.GetNominatedSubContractAt(intCount).GetNSCAdvancePayment.GetAmount.ToString())
                End If
            Next
            Return FormatValue(decTotalAdvancePayment)
        Catch ex As Exception
            ' A failure returns Nothing rather than a formatted zero, so callers must handle both
            ' results.
            Return Nothing
        End Try
    End Function

    Public Function FixHTMLtoRTF(ByVal strHTML As String) As String
        'Change java script \n's to \\'s
        strHTML = Replace(strHTML, "\", "\\")

        'Change <BR> s to \line tab to give correct line spacing for bullets.
        Dim rgx As New System.Text.RegularExpressions.Regex("<LI>(.*)<BR[ /]*>(.*)</LI>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' Backslashes are doubled first, so the \line and \tab words inserted here keep their
        ' single backslash. For example, "<LI>a<BR>b</LI>" becomes "<LI>a\line\tab b</LI>".
        ' Because .* is greedy, only the last break inside one item gets the tab.
        strHTML = rgx.Replace(strHTML, "<LI>$1\line\tab $2</LI>")


        'Fix line breaks. We can't use ** vbNewLine ** because attempting to catch vbNewLine
        'specifically will cause the other edit above not to work
        rgx = New System.Text.RegularExpressions.Regex("<BR[ /]*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' Every break still left, inside or outside a list item, becomes "\line ". The trailing
        ' space ends the RTF control word so it does not merge with the following text.
        strHTML = rgx.Replace(strHTML, "\line ")
        Return strHTML

    End Function

    Public Function SetDefaultFont(ByVal strRTF As String, Optional ByVal blnIsReport As Boolean = False) As String
        ' Change the default font of all the text in the RTF 
        ' to Arial and the font size to 10. This is important
        ' as the CAF Gen DTD has an issue where the RTF tags
        ' are lost without this step.  Thanks to Microsft for
        ' for this workaround.  Also if using this method with
        ' data from NCT, only Times New Roman text is changed
        ' so this method is not to affect it
        '
        'This method also gets rid of extra paragraph returns
        strRTF = Replace(strRTF, "Times New Roman", "Arial")

        Dim rgx As System.Text.RegularExpressions.Regex

        ' RTF font sizes are in half-points, so \fs16 is 8 points for reports and \fs20 is 10
        ' points otherwise. Every size in the document is replaced; for example, "\fs24" becomes
        ' "\fs20".
        rgx = New System.Text.RegularExpressions.Regex("\\fs\d+")
        If blnIsReport Then
            strRTF = rgx.Replace(strRTF, "\fs16")
        Else
            strRTF = rgx.Replace(strRTF, "\fs20")
        End If

        ' A run of \par after "\par}" is cut to one, because $2 keeps only the last repetition.
        ' For example, "\par}\par\par\par" becomes "\par}\par".
        rgx = New System.Text.RegularExpressions.Regex("(\\par})(\\par)+")
        strRTF = rgx.Replace(strRTF, "$1$2")

        Return strRTF
    End Function

    ''' <summary>
    ''' An empty source leaves the picker untouched. A parseable date is shown as a two-digit day,
    ''' the full month name and a four-digit year. Unparseable text sets today's value with a
    ''' single-space format, which shows as blank while the picker's Format is Custom.
    ''' </summary>
    Public Sub PopulateDate(ByRef dpTarget As DateTimePicker, ByRef strSource As String)

        Dim datSource As DateTime

        If strSource <> "" Then
            With dpTarget
                If IsDate(strSource) Then
                    datSource = Convert.ToDateTime(strSource)
                    .Value = datSource
                    .CustomFormat = "dd MMMM yyyy"
                Else
                    .Value = Today
                    .CustomFormat = " "
                End If
            End With
        End If
    End Sub

#End Region 'Public Functions

#Region "Populate Pick Lists"

    ''' <summary>
    ''' The first entry is a placeholder with an empty ID and initialValue as its text, so
    ''' SelectedIndex 0 always exists and the Count check always passes. Store errors are swallowed,
    ''' and the Finally block resumes layout.
    ''' </summary>
    Public Sub PopulatePickListWithCompanies(ByVal objPS As CAFProjectStore.ProjectStore, _
                                          ByVal blnShowDemoCompanies As Boolean, _
                                          ByRef CompanyComboBox As ComboBox, _
                                          ByVal initialValue As String)
        Dim lstCompanies As New List(Of CompanyInfo)
        Try
            CompanyComboBox.DataSource = Nothing
            With CompanyComboBox
                'Do not show immediate updates to the picklist
                .SuspendLayout()
                .Items.Clear()
                'Get a list of companies from the datastore
                Dim drCompanies As DataRowCollection = objPS.GetCompanies.Rows
                'Add the first record which is null and needs to be displayed in the drop down control.
                lstCompanies.Add(New CompanyInfo("", initialValue))

                For Each drCompany As DataRow In drCompanies
                    ' A row is kept when demo companies are shown, when IsDemo is null, or when
                    ' IsDemo is not True. IsNull is tested first, so a DBNull is never compared
                    ' with True. A demo row is skipped only when the flag is False and IsDemo is
                    ' True.
                    If blnShowDemoCompanies = True OrElse drCompany.IsNull("IsDemo") OrElse Not drCompany.Item("IsDemo") = True Then
                        lstCompanies.Add(New CompanyInfo(CStr(drCompany.Item("ID")), CStr(drCompany.Item("CompanyName"))))
                    End If
                Next

                If lstCompanies.Count > 0 Then
                    ' The DisplayMember and ValueMember names must match CompanyInfo's property
                    ' names, or the list shows the type name and SelectedValue returns the whole
                    ' object.
                    .DataSource = lstCompanies
                    .DisplayMember = "CompanyName"
                    .ValueMember = "ID"
                End If

                .SelectedIndex = 0
            End With
        Catch ex As Exception
            'do nothing
        Finally
            'Populate and update list after changes made
            CompanyComboBox.ResumeLayout()
        End Try
    End Sub

#End Region

End Module
