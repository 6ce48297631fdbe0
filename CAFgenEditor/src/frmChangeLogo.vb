' Lets the user choose how an issuer's logo appears: the standard crest, nothing, or a custom
' image file. The constructor stores the ContactType. Load reads the contact's IsCustomLogo and
' IsRIBACrestHidden elements to set the radio buttons, the file path and a thumbnail preview. The
' radio handlers switch which picture is visible. OK writes the choice back into the stored
' contact and sets DialogResult, after which the caller reads the contact through JobIssuer.
Option Compare Text
Option Strict On
Option Explicit On
Imports Altova.Types
Imports CaltaDor

Public Class frmChangeLogo

    ''' <summary>
    ''' The issuer being edited: set by the constructor, read by Load, changed by OK. Load uses it
    ''' without a Nothing check, so the constructor needs a real contact.
    ''' </summary>
    Private m_objJobIssuer As ContactType

    '*** Property to allow the calling app to read the selected firm
    <CLSCompliant(False)> _
    Public ReadOnly Property JobIssuer() As ContactType
        Get
            Return m_objJobIssuer
        End Get
    End Property

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' An active custom logo takes precedence. Only when it is absent or false does the
    ''' crest-hidden flag choose between no display and the standard crest. Both branches still load
    ''' the stored path, so switching to custom later shows it.
    ''' </summary>
    Private Sub frmChangeLogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If  current issuer has a custom logo...
        If m_objJobIssuer.HasIsCustomLogo() _
            AndAlso m_objJobIssuer.GetIsCustomLogo().GetValue().Value Then

            ' Adjust radio buttons
            Me.rdbLogoCustom.Checked = True
            Me.txtFileLocation.Enabled = True
            Me.cmdBrowse.Enabled = True

            ' Display
            If m_objJobIssuer.HasIsCustomLogo AndAlso _
                    m_objJobIssuer.GetIsCustomLogo().HasFileLocation() Then
                txtFileLocation.Text = m_objJobIssuer.GetIsCustomLogo().GetFileLocation().Value.ToString()
            End If


            ' Display logo if set
            If txtFileLocation.Text <> "" AndAlso System.IO.File.Exists(txtFileLocation.Text) Then
                ' The existence check comes first because Image.FromFile throws when the file is
                ' missing.
                Me.picLogo.Image = SetCustomLogo()

            End If

        Else

            ' Set form display from Issuer

            If m_objJobIssuer.HasIsRIBACrestHidden() AndAlso _
                    m_objJobIssuer.GetIsRIBACrestHidden().Value Then
                Me.rdbLogoNoDisplay.Checked = True
                Me.rdbLogoDisplay.Checked = False
                Me.rdbLogoCustom.Checked = False
                Me.txtFileLocation.Enabled = False
                Me.cmdBrowse.Enabled = False
            Else
                Me.rdbLogoDisplay.Checked = True
                Me.rdbLogoCustom.Checked = False
                Me.txtFileLocation.Enabled = False
                Me.cmdBrowse.Enabled = False
            End If

            If m_objJobIssuer.HasIsCustomLogo AndAlso _
                    m_objJobIssuer.GetIsCustomLogo().HasFileLocation() Then
                ' The path is restored even when the custom logo is off, because OK saves the path
                ' in every branch.
                txtFileLocation.Text = m_objJobIssuer.GetIsCustomLogo().GetFileLocation().Value.ToString()

                If txtFileLocation.Text <> "" AndAlso System.IO.File.Exists(txtFileLocation.Text) Then
                    Me.picLogo.Image = SetCustomLogo()
                End If

            End If

        End If


        ' Opens the browse dialog in the folder of the current logo file.
        If txtFileLocation.Text <> "" AndAlso System.IO.File.Exists(txtFileLocation.Text) Then
            Me.ofdLogoLocation.InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtFileLocation.Text)
        End If

        ' Called last so the visible picture matches the radio buttons Load just set. It also sets
        ' cmdBrowse.Enabled again.
        Call SetPicVisibility()


    End Sub


    ''' <summary>
    ''' Loads the file named in txtFileLocation and shrinks it to fit a 50x50 box, keeping its
    ''' aspect ratio. Images within 50 in both directions keep their size.
    ''' </summary>
    Private Function SetCustomLogo() As Image
        Dim objImage As Image

        ' Grab image
        objImage = Image.FromFile(txtFileLocation.Text)

        ' Build a thumbnail
        Dim intHeight As Int32 = 50
        Dim intWidth As Int32 = 50

        Dim iCurHeight As Int32 = objImage.Height
        Dim iCurWidth As Int32 = objImage.Width

        ' Set ratio
        If iCurWidth > intWidth Or iCurHeight > intHeight Then
            Dim iDiffWidth As Int32 = iCurWidth - intWidth ' if true, then resize using height, else use width
            Dim dblRatio As Double
            ' The side that exceeds 50 by more sets the ratio. For example, 200x100 gives 150
            ' against 50, so the ratio is 50/200 = 0.25 and the result is 50x25. For 80x300 the
            ' ratio is 50/300, which gives 13x50.
            If iCurHeight - intHeight > iDiffWidth Then
                dblRatio = intHeight / iCurHeight
            Else
                dblRatio = intWidth / iCurWidth
            End If

            iCurWidth = CInt(iCurWidth * dblRatio)
            iCurHeight = CInt(iCurHeight * dblRatio)
        End If

        Dim myCallback As Image.GetThumbnailImageAbort
        myCallback = New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)
        ' The abort delegate is required by the call. The thumbnail is a separate image, so the
        ' original can be disposed, which releases the file that FromFile holds open.
        Dim objThumb As Image = objImage.GetThumbnailImage(iCurWidth, iCurHeight, myCallback, IntPtr.Zero)
        objImage.Dispose()
        Return objThumb

    End Function
    ''' <summary>
    ''' Returning False means thumbnail creation is never aborted.
    ''' </summary>
    Public Function ThumbnailCallback() As Boolean
        Return False
    End Function

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim strFile As String

        If Me.ofdLogoLocation.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Remembers the chosen folder for the next browse, then updates the path and the
            ' preview.
            Me.ofdLogoLocation.InitialDirectory = System.IO.Path.GetDirectoryName(ofdLogoLocation.FileName)
            strFile = ofdLogoLocation.FileName
            Me.txtFileLocation.Text = strFile
            Me.picLogo.Image = SetCustomLogo()

        End If

    End Sub

    ''' <summary>
    ''' Replaces the issuer's logo elements to match the selected radio button. If custom logo
    ''' validation fails, the method exits before DialogResult is set, so the dialog stays open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim objIssuer As ContactType = Me.m_objJobIssuer

        ' If setting for standard logo display...
        If Me.rdbLogoDisplay.Checked Then

            ' Removing before adding leaves exactly one IsBRIROVIOCrestHidden element on the
            ' issuer.
            If objIssuer.HasIsRIBACrestHidden Then
                objIssuer.RemoveIsRIBACrestHidden()
            End If
            objIssuer.AddIsRIBACrestHidden(New SchemaBoolean(False))

            If objIssuer.HasIsCustomLogo Then
                objIssuer.RemoveIsCustomLogo()
            End If

            ' Return custom logo attributes
            Dim objIsCustomLogo As New IsCustomLogoType()
            ' The path is kept with the flag set to False, so Load can show it again later without
            ' making it active.
            objIsCustomLogo.AddFileLocation(New SchemaString(Me.txtFileLocation.Text))
            objIsCustomLogo.setValue(New SchemaBoolean(False))
            objIssuer.AddIsCustomLogo(objIsCustomLogo)

            ' If setting for no logo ...
        ElseIf Me.rdbLogoNoDisplay.Checked Then

            If objIssuer.HasIsRIBACrestHidden Then
                objIssuer.RemoveIsRIBACrestHidden()
            End If
            ' True here is what makes Load select the no-display option next time.
            objIssuer.AddIsRIBACrestHidden(New SchemaBoolean(True))

            If objIssuer.HasIsCustomLogo Then
                objIssuer.RemoveIsCustomLogo()
            End If

            ' Return custom logo attributes
            Dim objIsCustomLogo As New IsCustomLogoType()
            objIsCustomLogo.AddFileLocation(New SchemaString(Me.txtFileLocation.Text))
            objIsCustomLogo.setValue(New SchemaBoolean(False))
            objIssuer.AddIsCustomLogo(objIsCustomLogo)


            'If setting for custom logo...
        Else

            'Check if txtFileLocation is blank
            If txtFileLocation.Text = "" Or txtFileLocation.Text = "Choose location..." Then
                MessageBox.Show("You must specify a custom logo", "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'Check if file is valid
            If System.IO.File.Exists(txtFileLocation.Text) = False Then
                MessageBox.Show("The selected file does not exist or is unaccessible", "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The custom branch leaves IsBRIROVIOCrestHidden as it was.
            If objIssuer.HasIsCustomLogo Then
                objIssuer.RemoveIsCustomLogo()
            End If

            ' Return custom logo attributes
            Dim objIsCustomLogo As New IsCustomLogoType()
            objIsCustomLogo.AddFileLocation(New SchemaString(Me.txtFileLocation.Text))
            ' True marks the custom logo as active, and Load checks this flag before any other.
            objIsCustomLogo.setValue(New SchemaBoolean(True))
            objIssuer.AddIsCustomLogo(objIsCustomLogo)
        End If

        ' Update 
        objIssuer = Nothing
        m_objJobIssuer = m_objJobIssuer
        ' Setting DialogResult closes a form shown with ShowDialog and tells the caller to read
        ' JobIssuer.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    ''' <summary>
    ''' InitializeComponent runs before the contact is stored. Load runs only when the form is
    ''' shown, so the contact is in place by then.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal objContact As ContactType)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.m_objJobIssuer = objContact

    End Sub

    ''' <summary>
    ''' All three radio buttons share this handler. It fires for the button being cleared as well as
    ''' the one being checked.
    ''' </summary>
    Private Sub rdbChanger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLogoDisplay.CheckedChanged, rdbLogoNoDisplay.CheckedChanged, rdbLogoCustom.CheckedChanged
        Call SetPicVisibility()
    End Sub

    ''' <summary>
    ''' Shows the crest for the standard option and the thumbnail for the custom option, and hides
    ''' both for no display. Browse is enabled only for the custom option. If no button is checked,
    ''' nothing changes.
    ''' </summary>
    Private Sub SetPicVisibility()
        If Me.rdbLogoNoDisplay.Checked = True Then
            Me.picCrest.Visible = False
            Me.picLogo.Visible = False
            Me.cmdBrowse.Enabled = False
        ElseIf Me.rdbLogoDisplay.Checked = True Then
            Me.picCrest.Visible = True
            Me.picLogo.Visible = False
            Me.cmdBrowse.Enabled = False
        ElseIf Me.rdbLogoCustom.Checked = True Then
            Me.picCrest.Visible = False
            Me.picLogo.Visible = True
            Me.cmdBrowse.Enabled = True
        End If
    End Sub

End Class
