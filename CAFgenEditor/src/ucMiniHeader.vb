' Provides a reusable header strip for certificate forms, with three stacked heading labels,
' issuer, works, job reference, instruction number and issue date labels, and a draft marker.
' Hosting forms drive it mostly through properties that pass straight through to the child
' controls' Text, Visible, Location and Size. Several setters write the same label, so whichever
' runs last wins. On each resize of the centre panel, the current issuer and works texts are
' captured and handed to MeasureString with their labels. LoadTheme decides whether the draft
' marker shows.
Imports SynoNia
Public Class ucMiniHeader
    ''' <summary>
    ''' Snapshot of four label texts, refilled on every centre-panel resize in the same order as the
    ''' label array built there: works address, works, issuer address, issuer.
    ''' </summary>
    Private m_strOriginalText() As String
    ''' <summary>
    ''' Reset to False on every resize; nothing shown here sets it to True.
    ''' </summary>
    Private m_blnDataComplete As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitialiseCustom()
    End Sub

    ''' <summary>
    ''' Carries no data, so listeners learn nothing about which link raised it.
    ''' </summary>
    Public Event ShowMonthCalendar()

    ''' <summary>
    ''' Runs after InitializeComponent so the designer's controls already exist; a new palette is
    ''' created here and only its CAF_Gray1 colour is used, for the background.
    ''' </summary>
    Private Sub InitialiseCustom()
        Dim objColours As New SynoNia.ColourPalette

        Me.BackColor = objColours.CAF_Gray1
    End Sub

    Public Property HeadingTop() As String
        Get
            Return lblHeadingTop.Text
        End Get
        Set(ByVal strNewValue As String)
            lblHeadingTop.Text = strNewValue
        End Set
    End Property

    Public Property HeadingTopVisible() As Boolean
        Get
            Return lblHeadingTop.Visible
        End Get
        Set(ByVal blnNewValue As Boolean)
            lblHeadingTop.Visible = blnNewValue
        End Set
    End Property

    Public Property HeadingTopSize() As Size
        Get
            Return lblHeadingTop.Size
        End Get
        Set(ByVal newValue As Size)
            lblHeadingTop.Size = newValue
        End Set
    End Property
    Public Property Heading() As String
        Get
            Return lblFormHeading.Text
        End Get
        Set(ByVal strNewValue As String)
            lblFormHeading.Text = strNewValue
        End Set
    End Property

    Public Property HeadingVisible() As Boolean
        Get
            Return lblFormHeading.Visible
        End Get
        Set(ByVal blnNewValue As Boolean)
            lblFormHeading.Visible = blnNewValue
        End Set
    End Property

    Public Property HeadingBottom() As String
        Get
            Return lblHeadingBottom.Text
        End Get
        Set(ByVal strNewValue As String)
            lblHeadingBottom.Text = strNewValue
        End Set
    End Property

    Public Property HeadingBottomVisible() As Boolean
        Get
            Return lblHeadingBottom.Visible
        End Get
        Set(ByVal blnNewValue As Boolean)
            lblHeadingBottom.Visible = blnNewValue
        End Set
    End Property

    Public Property HeadingBottomLocation() As System.Drawing.Point
        Get
            Return lblHeadingBottom.Location
        End Get
        Set(ByVal newValue As System.Drawing.Point)
            lblHeadingBottom.Location = newValue
        End Set
    End Property

    Public Property HeadingBottomSize() As Size
        Get
            Return lblHeadingBottom.Size
        End Get
        Set(ByVal newValue As Size)
            lblHeadingBottom.Size = newValue
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the same label as HeadingTop, so the two properties are interchangeable and
    ''' the later assignment wins.
    ''' </summary>
    Public Property CertificateText() As String
        Get
            Return lblHeadingTop.Text
        End Get
        Set(ByVal strNewValue As String)
            lblHeadingTop.Text = strNewValue
        End Set
    End Property

    'These properties allow the Location of each label to be altered
    Public Property LocationJobRef() As System.Drawing.Point
        Get
            Return TextBox6.Location
        End Get
        Set(ByVal newValue As System.Drawing.Point)
            ' Moves TextBox6, not lblJobRef; the job reference label itself is moved by
            ' LocationJobRefLbl.
            TextBox6.Location = newValue
        End Set
    End Property

    Public Property LocationCertNum() As System.Drawing.Point
        Get
            Return lblCertificateNumLabel.Location
        End Get
        Set(ByVal newValue As System.Drawing.Point)
            lblCertificateNumLabel.Location = newValue
        End Set
    End Property

    Public Property LocationIssueDate() As System.Drawing.Point
        Get
            Return txtIssueDate.Location
        End Get
        Set(ByVal newValue As System.Drawing.Point)
            txtIssueDate.Location = newValue
        End Set
    End Property

    Public Property LocationCertNumLbl() As System.Drawing.Point
        Get
            Return lblInstructionNo.Location
        End Get
        Set(ByVal newValue As System.Drawing.Point)
            ' Moves the instruction number label, while LocationCertNum moves the certificate
            ' number caption.
            lblInstructionNo.Location = newValue
        End Set
    End Property

    Public Property LocationJobRefLbl() As System.Drawing.Point
        Get
            Return lblJobRef.Location
        End Get
        Set(ByVal newValue As System.Drawing.Point)
            lblJobRef.Location = newValue
        End Set
    End Property

    Public Property LocationIssueDateLbl() As System.Drawing.Point
        Get
            Return lblIssueDate.Location
        End Get
        Set(ByVal newValue As System.Drawing.Point)
            lblIssueDate.Location = newValue
        End Set
    End Property

    ''' <summary>
    ''' Acts only on True: assigning False leaves the bottom heading unchanged, and a later
    ''' HeadingBottom assignment replaces the blank.
    ''' </summary>
    Public WriteOnly Property IsSBC05() As Boolean
        Set(ByVal newValue As Boolean)
            If newValue Then
                lblHeadingBottom.Text = ""
            End If
        End Set
    End Property
    ''' <summary>
    ''' Relabels three captions for one form layout; the issue date caption goes to txtIssueDate,
    ''' while IssueDate writes its value to lblIssueDate. As with IsDB16, False does nothing, so if
    ''' both are set True the one assigned last decides the captions.
    ''' </summary>
    Public WriteOnly Property IsDB05() As Boolean
        Set(ByVal newValue As Boolean)
            If newValue Then
                lblIssuerLabel.Text = ":From Employer"
                lblCertificateNumLabel.Text = ":Relating to application no."
                txtIssueDate.Text = ":Date of issue"
            End If
        End Set
    End Property

    Public WriteOnly Property IsDB16() As Boolean
        Set(ByVal newValue As Boolean)
            If newValue Then
                lblIssuerLabel.Text = ":Issued by"
                lblCertificateNumLabel.Text = ":Interim Payment Notice"
                txtIssueDate.Text = ":Issue date"
            End If
        End Set
    End Property

    Public Property MainPanel() As System.Drawing.Size
        Get
            Return pnlTopRight.Size
        End Get
        Set(ByVal newValue As System.Drawing.Size)
            pnlTopRight.Size = newValue
        End Set
    End Property

    Public Property DraftPosition() As System.Drawing.Point
        Get
            Return lblDraft.Location()
        End Get
        Set(ByVal newValue As System.Drawing.Point)
            lblDraft.Location() = newValue
        End Set
    End Property

    ''' <summary>
    ''' These Friend setters fill the value labels and are write-only, so callers cannot read the
    ''' shown values back through this control.
    ''' </summary>
    Friend WriteOnly Property IssuerName() As String
        Set(ByVal newValue As String)
            lblIssuedBy.Text = newValue
        End Set
    End Property

    Friend WriteOnly Property IssuerAdd() As String
        Set(ByVal newValue As String)
            lblIssuedByAdd.Text = newValue
        End Set
    End Property

    Friend WriteOnly Property WorksName() As String
        Set(ByVal newValue As String)
            lblWorks.Text = newValue
        End Set
    End Property

    Friend WriteOnly Property WorksAdd() As String
        Set(ByVal newValue As String)
            lblWorksAdd.Text = newValue
        End Set
    End Property

    Friend WriteOnly Property JobReference() As String
        Set(ByVal newValue As String)
            lblJobRef.Text = newValue
        End Set
    End Property

    Friend WriteOnly Property InstructionNo() As String
        Set(ByVal newValue As String)
            lblInstructionNo.Text = newValue
        End Set
    End Property

    Friend WriteOnly Property IssueDate() As String
        Set(ByVal newValue As String)
            lblIssueDate.Text = newValue
        End Set
    End Property

    Private Sub pnlTopCentre_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlTopCentre.Resize
        Dim objLabel() As Label = {lblWorksAdd, lblWorks, lblIssuedByAdd, lblIssuedBy}

        ' ReDim builds a fresh four-slot array on each resize, so the snapshot holds the texts as
        ' they are at this resize.
        ReDim m_strOriginalText(3)

        ' Index order must match objLabel so each text stays paired with its own label when both
        ' arrays reach MeasureString.
        m_strOriginalText(0) = lblWorksAdd.Text
        m_strOriginalText(1) = lblWorks.Text
        m_strOriginalText(2) = lblIssuedByAdd.Text
        m_strOriginalText(3) = lblIssuedBy.Text

        m_blnDataComplete = False

        If Not m_strOriginalText Is Nothing Then MeasureString(objLabel, m_strOriginalText)
        Exit Sub

    End Sub

    Private Sub dpValuationDate_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        ' Forwards the link click as ShowMonthCalendar, leaving display of the calendar to
        ' whichever form handles the event.
        RaiseEvent ShowMonthCalendar()
    End Sub

    ''' <summary>
    ''' The optional palette lets a caller share one ColourPalette; when omitted, a new one is
    ''' created only to supply the draft colour.
    ''' </summary>
    Public Sub LoadTheme(isIssued As Boolean, Optional objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If
        ' Unissued shows the draft label tinted CAF_Gray4; issued just hides it and leaves its
        ' colour as it was.
        If Not isIssued Then
            lblDraft.Visible = True
            lblDraft.ForeColor = objCP.CAF_Gray4
        Else
            lblDraft.Visible = False
        End If
    End Sub
End Class
