' Drives the distribution checkboxes and the logo crest of the instruction editor form. DoCheckers
' adapts the checkbox layout to the form type, clears every box, then ticks and labels boxes from
' the data object's distribution list, adding copy counts when several roles land on one box.
' LoadLogo picks a custom logo, the built-in crest or an empty highlighted box; clicking the crest
' swaps the contract issuer through a dialog, reloads the logo and marks the form dirty. Option
' Compare Text makes the Select Case role matching below case-insensitive.
Option Compare Text

#Region " Imports "

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia.modMain_Subroutines_Common
Imports SynoNia.modMain_Subroutines_Instructn
Imports SpiceLogic.WinHTMLEditor
Imports System.Collections.ObjectModel
Imports CAFgenConsts.modValidation

#End Region

Partial Public Class frmEditorInstruction
   Inherits System.Windows.Forms.Form

#Region " Delegates "

   ''' <summary>
   ''' Signatures for the events this form raises to its host; for example ShowCostTracking is
   ''' raised when the approximate-costs label is clicked.
   ''' </summary>
   Public Delegate Sub CleanEventHandler()
   Public Delegate Sub DirtyEventHandler()
   Public Delegate Sub HighlightFormatButtonsEventHandler(ByRef whecSender As HTMLEditor, ByVal blnIsIssued As Boolean)
   Public Delegate Sub ItemCountChangedEventHandler(ByVal int As Integer)
   Public Delegate Sub PrintFormViaShortcutEventHandler()
   Public Delegate Sub PrintPreviewContractSumOnlyEventHandler()
   Public Delegate Sub SaveFormViaShortcutEventHandler()
   Public Delegate Sub ScrollToBottomEventHandler()
   Public Delegate Sub ScrollToTopEventHandler()
   Public Delegate Sub SetFormCaptionEventHandler()
   Public Delegate Sub ShowAIProgressBarEventHandler(ByVal vintNumAIItems As Integer)
   Public Delegate Sub ShowCostTrackingEventHandler()
   Public Delegate Sub SwitchToDistributionEventHandler()
   Public Delegate Sub UpdateAIProgressBarEventHandler(ByVal vintAIItem As Integer)
   Public Delegate Sub pnlMainHeightChangeEventHandler(ByVal height As Integer)

#End Region

#Region " Events "

#End Region

#Region " Declarations "

#End Region

#Region " Public Procedures "

   ''' <summary>
   ''' Abort callback handed to Image.GetThumbnailImage; returning False means thumbnail generation
   ''' is never cancelled.
   ''' </summary>
   Public Function ThumbnailCallback() As Boolean
      Return False
   End Function

   ''' <summary>
   ''' Rebuilds the distribution checkboxes from m_clsData so that each ticked box shows "role |
   ''' copies | ", summing copies when more than one distribution entry maps to the same box.
   ''' </summary>
   Public Sub DoCheckers()

      Dim intIndex As Integer
      Dim chkTemp As CheckBox
      Dim arrDistribution() As modPublicMethods.sttDistribution
      Dim intHowMany As Integer
      Dim strRole As String

      ' For these form types the subcontractor box is hidden, the supervisor box is moved into its
      ' slot at (87, 75) and chkEmpty3 is shown as filler; the IFC, MW, 80 and JCT cases below
      ' keep the designer layout unchanged.
      Select Case m_enuFormType
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionOther
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionMW05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionMWD05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionIC05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionICD05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionSBC05, CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT05
            chkSubContractors.Visible = False
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIFC
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW
         Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstruction80
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionJCT
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionIFC
         Case CAFgenConsts.modPublicValues.FormType.CAInstructionMW
         ' A range case, so it relies on the enum values of the 16 forms lying between SBC16 and
         ' MWDSCOT16; these forms also relabel the supervisor box as principal designer.
         Case CAFgenConsts.modPublicValues.FormType.ACAInstructionSBC16 To CAFgenConsts.modPublicValues.FormType.ACAInstructionMWDSCOT16
            chkSubContractors.Visible = False
            chkSupervisor.Text = STR_ROLENAME_PRINCIPAL_DESIGNER
            chkSupervisor.Location = New Point(87, 75)
            chkEmpty3.Visible = True
      End Select

      arrDistribution = m_clsData.GetDistributionList()

      ' Every box must start unticked because Checked is used below as the marker that a box was
      ' already filled in this pass; without the reset, repeated calls would keep adding to old
      ' counts.
      chkFile.Checked = False
      chkContractor.Checked = False
      chkEmployer.Checked = False
      chkSubContractors.Checked = False
      chkClerk.Checked = False
      chkConsultant.Checked = False
      chkSupervisor.Checked = False
      chkEngineer.Checked = False
      chkSurveyor.Checked = False
      chkOthers.Checked = False
      chkEmpty1.Checked = False
      chkEmpty2.Checked = False
      chkEmpty3.Checked = False

      ' A Nothing list leaves all boxes unticked.
      If arrDistribution IsNot Nothing Then
         For intIndex = 0 To arrDistribution.GetUpperBound(0)
            ' Entries whose IsSend is False are skipped entirely and do not contribute copies.
            If arrDistribution(intIndex).IsSend Then
               ' Both planning supervisor and principal designer share chkSupervisor, and any
               ' unrecognised role falls through to chkOthers, so several entries can accumulate
               ' on one box.
               Select Case arrDistribution(intIndex).Role
                  Case STR_ROLENAME_ISSUER
                     chkTemp = chkFile
                  Case STR_ROLENAME_CONTRACTOR
                     chkTemp = chkContractor
                  Case STR_ROLENAME_EMPLOYER
                     chkTemp = chkEmployer
                  Case STR_ROLENAME_SUBCONTRACTOR
                     chkTemp = chkSubContractors
                  Case STR_ROLENAME_CLERKOFWORKS
                     chkTemp = chkClerk
                  Case STR_ROLENAME_MECONSULTANT
                     chkTemp = chkConsultant
                  Case STR_ROLENAME_PLANNING_SUPERVISOR
                     chkTemp = chkSupervisor
                  Case STR_ROLENAME_STRUCTURAL_ENGINEER
                     chkTemp = chkEngineer
                  Case STR_ROLENAME_QUANTITY_SURVEYOR
                     chkTemp = chkSurveyor
                  Case STR_ROLENAME_PRINCIPAL_DESIGNER
                     chkTemp = chkSupervisor
                  Case Else
                     chkTemp = chkOthers
               End Select

               If chkTemp IsNot Nothing Then
                  ' Normalises a label holding at least two pipes to "name |count|" so the count
                  ' sits trimmed in the second segment for the parse below.
                  Dim strParts() As String = Split(chkTemp.Text, "|", -1, CompareMethod.Text)
                  If UBound(strParts) > 1 Then
                     chkTemp.Text = strParts(0) & " |" & strParts(1).Trim() & "|"
                  Else
                     chkTemp.Text = chkTemp.Text
                  End If

                  ' The existing label must keep the count as its second pipe segment or CInt
                  ' fails. Example: two unrecognised roles with HowMany 2 and 3; the first sets
                  ' chkOthers to "<other> | 2 | ", the second reads 2 back and stores 5.
                  If chkTemp.Checked Then
                     intHowMany = CInt(Split(chkTemp.Text, "|", -1, CompareMethod.Text)(1).Trim()) + arrDistribution(intIndex).HowMany
                  Else
                     intHowMany = arrDistribution(intIndex).HowMany
                  End If

                  chkTemp.Checked = True

                  ' The label uses report wording rather than the stored role: issuer shows as the
                  ' file name and subcontractor as the NSC name.
                  strRole = arrDistribution(intIndex).Role
                  Select Case strRole
                     Case STR_ROLENAME_ISSUER
                        strRole = STR_REPORT_FILE
                     Case STR_ROLENAME_SUBCONTRACTOR
                        strRole = STR_REPORT_NSC
                  End Select

                  ' Everything routed to chkOthers is labelled with the generic other name,
                  ' whatever its actual role was.
                  If chkTemp Is chkOthers Then
                     strRole = STR_REPORT_OTHER
                  End If

                  ' Rewrites the whole label, which is why the count must be recovered from the
                  ' old label before this line.
                  chkTemp.Text = strRole & " | " & CStr(intHowMany) & " | "

                  ' String.Contains is an ordinal match, unaffected by Option Compare Text; the
                  ' long combined role name is wrapped onto two lines while keeping the count
                  ' between pipes.
                  If chkTemp.Text.Contains("Planning Supervisor / CDM Coordinator") Then
                     Dim strSplit() As String = chkTemp.Text.Split("|"c)
                     chkTemp.Text = "Planning Supervisor/" & vbCrLf & " CDM Coordinator |" & strSplit(1) & "|"
                  End If
               End If
            End If
         Next
      End If

   End Sub

#End Region

#Region " Private Procedures "

   ''' <summary>
   ''' Custom logo wins and is stretched to the box; otherwise the built-in crest is shown at
   ''' natural size, or, when the crest is hidden, the box is left empty and highlighted while the
   ''' form is unissued to invite a click.
   ''' </summary>
   Private Sub LoadLogo()

      Dim imgTemp As Image = Nothing

      If m_clsData.GetIsCustomLogo(imgTemp) Then
         Me.picCrest.BackgroundImage = Nothing
         Me.picCrest.Image = imgTemp
         Me.picCrest.SizeMode = PictureBoxSizeMode.StretchImage
      Else
         Me.picCrest.SizeMode = PictureBoxSizeMode.Normal
         If Not m_clsData.GetIsBRIROVIOCrestHidden() Then
            Me.picCrest.Image = My.Resources.brirovio_crest
            Me.picCrest.BackgroundImage = Nothing
         Else
            Me.picCrest.Image = Nothing
            If Not m_clsData.IsFormIssued Then HighlightMe(True, Me.picCrest)
         End If
      End If

   End Sub

#End Region

#Region " Event Procedures "

   ''' <summary>
   ''' The dialog starts from the current issuer; on OK the old issuer is removed before the edited
   ''' one is added, then the logo is reloaded from the data and the form marked dirty. Cancel
   ''' changes nothing, and Using disposes the dialog either way.
   ''' </summary>
   Private Sub pic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCrest.Click

      Using dlgChangeLogo As New frmChangeLogo(m_objContract.GetIssuer)
      If dlgChangeLogo.ShowDialog = Windows.Forms.DialogResult.OK Then
         Me.m_objContract.RemoveIssuer()
         Me.m_objContract.AddIssuer(dlgChangeLogo.JobIssuer)
         Me.LoadLogo()
         Me.MakeDirty()
      End If
      End Using

   End Sub

   Private Sub lblApproxCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblApproxCosts.Click
      RaiseEvent ShowCostTracking()
   End Sub

   ''' <summary>
   ''' Hovering the costs label highlights its surrounding panel, and leaving removes it, hinting
   ''' that the label is clickable.
   ''' </summary>
   Private Sub lblApproxCosts_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblApproxCosts.MouseEnter
      HighlightMe(True, Me.pnlApproxCosts)
   End Sub

   Private Sub lblApproxCosts_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblApproxCosts.MouseLeave
      HighlightMe(False, Me.pnlApproxCosts)
   End Sub

   ''' <summary>
   ''' Issued forms get no hover highlight, matching LoadLogo which only highlights unissued forms.
   ''' </summary>
   Private Sub picCrest_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCrest.MouseEnter

      If Not m_clsData.IsFormIssued Then HighlightMe(True, Me.picCrest)

   End Sub

   ''' <summary>
   ''' The white background is restored only when a logo is displayed; with no custom logo and the
   ''' crest hidden, the highlight is left so the empty box stays marked.
   ''' </summary>
   Private Sub picCrest_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCrest.MouseLeave

      If m_clsData.IsFormIssued = False Then
         Dim imgTemp As Image = Nothing
         If m_clsData.GetIsCustomLogo(imgTemp) = True OrElse _
         m_clsData.GetIsBRIROVIOCrestHidden() = False Then
            Me.picCrest.BackgroundImage = Nothing
            Me.picCrest.BackColor = Color.White
         End If
      End If

   End Sub

   ''' <summary>
   ''' Scales the file's image to fit a 50 by 50 box, keeping its aspect ratio; the side that
   ''' exceeds 50 by more sets the factor. Example: 200 by 100 gives differences 50 and 150, so
   ''' factor 50/200 = 0.25 and a 50 by 25 thumbnail. Images already within 50 by 50 keep their
   ''' size.
   ''' </summary>
   Private Function SetThumbnail(ByVal strPath As String) As Image

      Using imgSource As Image = Image.FromFile(strPath)
      'Here we will set the size of the thumbnail image
      Dim heightTemp As Integer = 50 'Height of thumbnail
      Dim widthTemp As Integer = 50 'Width of thumbnail
      Dim heightSource As Integer = imgSource.Height 'Actual height of image
      Dim widthSource As Integer = imgSource.Width 'Actual width of image

      If widthSource > widthTemp Or heightSource > heightTemp Then
         Dim differenceHeight As Integer = heightSource - heightTemp  'Determining which is lesser
         Dim differenceWidth As Integer = widthSource - widthTemp  'Determining which is lesser

         ' When both differences are equal the width ratio is used, so a 100 by 100 image becomes
         ' 50 by 50.
         Dim tempoFloat As Double = If(differenceHeight > differenceWidth, heightTemp / heightSource, widthTemp / widthSource)

         widthSource = CInt(widthSource * tempoFloat)  'Determining width to be set
         heightSource = CInt(heightSource * tempoFloat)  'Determining height to be set
      End If

      ' GetThumbnailImage returns a new image, so the caller owns the result while the source is
      ' disposed by Using, which also releases the file Image.FromFile holds open.
      Dim myCallback As New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)
      Return imgSource.GetThumbnailImage(widthSource, heightSource, myCallback, IntPtr.Zero)
      End Using

   End Function

   ''' <summary>
   ''' Detaches this form's handlers from every AI item when the main panel is disposed, so the
   ''' items keep no delegates pointing back to the form; each RemoveHandler must name the same
   ''' method used when subscribing or that delegate stays attached.
   ''' </summary>
   Private Sub pnlMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMain.Disposed

      For Each objItem As SynoNia.AiItem In m_colAIItem
         RemoveHandler objItem.LostFocusOnAdd, AddressOf LostFocusOnAdd
         RemoveHandler objItem.LostFocusOnOmit, AddressOf LostFocusOnOmit
         RemoveHandler objItem.ShowInstructionTypeList, AddressOf ShowInstructionTypeList
         RemoveHandler objItem.Dirty, AddressOf MakeDirty
         RemoveHandler objItem.Activated, AddressOf SetItemActivated
         RemoveHandler objItem.MakeClean, AddressOf MakeClean
         RemoveHandler objItem.ResizeItemsPanel, AddressOf CalculateItemsPanelHeight
         RemoveHandler objItem.FilterBullets, AddressOf FilterBulletsInPastedText
         RemoveHandler objItem.HighlightFormatButtons, AddressOf DoHighlightFormatButtons
         RemoveHandler objItem.ThingResized, AddressOf ItemResize
         RemoveHandler objItem.PrintPreviewContractSumOnly, AddressOf RaisePrintPreviewContractSumOnly
         RemoveHandler objItem.SaveForm, AddressOf RaiseSaveFormEvent
         RemoveHandler objItem.PrintForm, AddressOf RaisePrintFormEvent
      Next

   End Sub

#End Region

End Class
