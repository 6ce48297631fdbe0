' Turns a label inside a panel into a flat, themed button that can be clicked with the mouse or
' triggered with the Enter key, and that can be switched into a locked "issued" state. Setting
' Issued, ButtonType or Caption re-runs LoadTheme. LoadTheme picks the font, alignment, underline,
' cursor and a pair of background colours for the current type. The mouse handlers then swap
' lblBody between those two stored colours. Caption text goes through SetElipses, which shortens
' it with "..." to fit the label and puts the full text in a tooltip. While Issued is True, hover,
' press, click and Enter-key handling are all ignored, and the panel drops its bevel.
Option Strict On

Imports System.ComponentModel
Imports System.ComponentModel.Design

Public Class CAFgen_Button
    ''' <summary>
    ''' Supplies the CAF_Gray colours used by the Menu and ArchitectInstruction themes and by the
    ''' gray bevel line drawn in pnlMain_Paint.
    ''' </summary>
    Private myColourPalette As New ColourPalette
    ''' <summary>
    ''' When True, the mouse and key handlers skip all feedback and never raise ButtonClicked, and
    ''' LoadTheme takes the control out of the tab order.
    ''' </summary>
    Private m_bIssued As Boolean = False
    Private m_bUnderline As Boolean
    Private m_objAlignment As New ContentAlignment
    ''' <summary>
    ''' LoadTheme stores the resting colour here and the hover colour below; MouseLeave and
    ''' MouseEnter copy one or the other into lblBody.BackColor.
    ''' </summary>
    Dim m_clrMouseLeaveColour As System.Drawing.Color
    Dim m_clrMouseEnterColour As System.Drawing.Color
    ''' <summary>
    ''' Only the Contractor branch of LoadTheme writes or reads this, and it assigns a value only on
    ''' the issued-but-not-really-issued path.
    ''' </summary>
    Dim m_clrIssueColour As System.Drawing.Color
    Private m_enButtonType As button_type = button_type.Default_Button

    Dim m_bIsReallyIssued As Boolean = True
    Dim m_strCaption As String
    ''' <summary>
    ''' Set by the Caption setter and cleared by SetElipses, so the tooltip is rewritten only on the
    ''' first SetElipses call after a caption change.
    ''' </summary>
    Dim m_blnCaptionChanged As Boolean = False
    Dim m_bHasElipses As Boolean = True

    ''' <summary>
    ''' Guards the Enter and Leave handlers so the focus border is toggled once per focus change.
    ''' </summary>
    Dim m_bHasFocus As Boolean = False
    Dim m_bHasLoaded As Boolean = False

    Dim m_blnIsForMainContractor As Boolean = False


    Public Event ButtonClicked(ByVal sender As CAFgen_Button)

    Public Property Elipses() As Boolean
        Get
            Return m_bHasElipses
        End Get
        Set(ByVal value As Boolean)
            m_bHasElipses = value
        End Set
    End Property

    Public Property IsForMainContractor() As Boolean
        Get
            Return m_blnIsForMainContractor
        End Get
        Set(value As Boolean)
            m_blnIsForMainContractor = value
        End Set
    End Property

    Public Property IsReallyIssued() As Boolean
        Get
            Return m_bIsReallyIssued
        End Get
        Set(ByVal Value As Boolean)
            m_bIsReallyIssued = Value
        End Set
    End Property

    ''' <summary>
    ''' Re-themes immediately, so cursor, colours and tab stop follow the new state.
    ''' </summary>
    Public Property Issued() As Boolean
        Get
            Return m_bIssued
        End Get
        Set(ByVal Value As Boolean)
            m_bIssued = Value
            LoadTheme()
        End Set
    End Property

    Public Property Caption() As String
        Get

            Return m_strCaption
        End Get
        Set(ByVal value As String)
            ' The flag is raised before SetElipses runs so that it installs the new tooltip;
            ' LoadTheme runs before truncation because it replaces lblBody.Font, which the
            ' measurement depends on.
            m_blnCaptionChanged = True
            m_strCaption = value
            LoadTheme()
            If m_bHasElipses Then
                SetElipses()
            Else
                lblBody.Text = m_strCaption
            End If
        End Set

    End Property

    ''' <summary>
    ''' If the caption measures no wider than the label, it is shown whole. Otherwise MeasureString
    ''' with NoWrap inside the label's box reports how many characters fit, and the last three of
    ''' those are replaced by "...". Example: if 10 characters of a 20-character caption fit, the
    ''' first 7 are kept plus "...", giving 10. When fewer than three characters fit, the label
    ''' keeps its previous text.
    ''' </summary>
    Public Sub SetElipses()
        Dim objFont As Font = lblBody.Font
        Dim objSize As New SizeF(lblBody.Width, lblBody.Height)
        Dim Format As New StringFormat
        Dim objGraphics As Graphics
        objGraphics = Me.lblBody.CreateGraphics
        Format.FormatFlags = StringFormatFlags.NoWrap 'Determines Elipses...
        Dim intChar As Integer
        Dim intLine As Integer

        If objGraphics.MeasureString(m_strCaption, lblBody.Font).Width <= lblBody.Width Then
            lblBody.Text = m_strCaption
        Else

            objGraphics.MeasureString(m_strCaption, objFont, objSize, Format, _
            intChar, intLine)

            If intChar >= 3 Then
                lblBody.Text = Mid$(m_strCaption, 1, intChar - 3) & "..."
            End If
        End If

        Dim text As String = lblBody.Text
        ' A single "&" would be taken by the label as a mnemonic marker and hidden, so each one is
        ' doubled to display literally.
        text = Replace(text, "&", "&&")
        lblBody.Text = text

        ' RemoveAll runs on every call, but a tooltip is set again only when the caption has
        ' changed since the last call.
        ToolTip1.RemoveAll()
        If m_blnCaptionChanged Then
            ToolTip1.SetToolTip(lblBody, m_strCaption)
            m_blnCaptionChanged = False
        End If

    End Sub

    ''' <summary>
    ''' Each value selects one branch of the Select Case in LoadTheme.
    ''' </summary>
    Public Enum button_type
        ArchitectInstruction
        Contractor
        Default_Button
        Date_Underlined
        Date_Standard
        Menu
        NSC
        Retention_Reimbursement
        Section_Underlined
        RetentionAmount
    End Enum

    ''' <summary>
    ''' Changing the type re-runs LoadTheme at once, including at design time through the Appearance
    ''' category.
    ''' </summary>
    <Category("Appearance"), _
     Description("Type of Button"), DefaultValue("")> _
     Public Property ButtonType() As button_type
        Get
            Return Me.m_enButtonType
        End Get
        Set(ByVal Value As button_type)
            Me.m_enButtonType = Value
            LoadTheme()
        End Set
    End Property

    ''' <summary>
    ''' Works only from Issued, ButtonType, IsForMainContractor and IsReallyIssued. Each branch sets
    ''' the leave and enter colours, cursor and underline flag, and most branches also set the font,
    ''' alignment and text colour. The common tail then applies the leave colour as the resting
    ''' background, the alignment and the underline visibility.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal Iss As Boolean = False, _
                         Optional ByVal iButtonType As Integer = 99, Optional ByVal caption As String = "")


        ' Issued buttons lose their focus border and tab stop; for others, the border is drawn
        ' later by the Enter handler.
        If Issued = False Then
            Me.TabStop = True
        Else
            lblBody.BorderStyle = BorderStyle.None
            Me.TabStop = False
        End If

        Select Case Me.ButtonType
            Case button_type.Date_Standard
                m_objAlignment = ContentAlignment.TopLeft
                lblBody.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                lblBody.ForeColor = Color.Black
                m_bUnderline = False
                If Issued Then
                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = m_clrMouseLeaveColour

                    lblBody.Cursor = Cursors.Arrow
                Else
                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = Color.White
                    lblBody.Cursor = Cursors.Hand
                End If


            Case button_type.Retention_Reimbursement

                m_objAlignment = ContentAlignment.MiddleRight
                lblBody.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblBody.ForeColor = Color.Black
                m_bUnderline = False
                If Issued Then
                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = m_clrMouseLeaveColour


                    lblBody.Cursor = Cursors.Arrow
                Else

                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = Color.White
                    lblBody.Cursor = Cursors.Hand
                End If


            ' Both underlined types show lblUnderline only while issued; not-issued buttons of
            ' these types have no underline.
            Case button_type.Section_Underlined
                lblBody.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                m_objAlignment = ContentAlignment.TopCenter
                lblBody.ForeColor = Color.Black
                If Issued Then
                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = m_clrMouseLeaveColour


                    lblBody.Cursor = Cursors.Arrow
                    m_bUnderline = True
                Else

                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = Color.White
                    lblBody.Cursor = Cursors.Hand
                    m_bUnderline = False
                End If

            Case button_type.Date_Underlined
                m_objAlignment = ContentAlignment.TopLeft
                lblBody.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                lblBody.ForeColor = Color.Black


                If Issued = True Then
                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = m_clrMouseLeaveColour

                    lblBody.Cursor = Cursors.Arrow
                    m_bUnderline = True
                Else
                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = Color.White
                    lblBody.Cursor = Cursors.Hand
                    m_bUnderline = False
                End If

            ' The only type with white text. When not issued it hovers from CAF_Gray4 to
            ' CAF_Gray3; when issued it is fixed on CAF_Gray3.
            Case button_type.Menu
                m_objAlignment = ContentAlignment.MiddleCenter
                lblBody.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                lblBody.ForeColor = Color.White
                m_bUnderline = False
                If Issued Then
                    m_clrMouseLeaveColour = myColourPalette.CAF_Gray3
                    m_clrMouseEnterColour = m_clrMouseLeaveColour
                    lblBody.Cursor = Cursors.Arrow
                Else
                    m_clrMouseLeaveColour = myColourPalette.CAF_Gray4
                    m_clrMouseEnterColour = myColourPalette.CAF_Gray3
                    lblBody.Cursor = Cursors.Hand
                End If

            Case button_type.NSC

                m_objAlignment = ContentAlignment.MiddleLeft
                lblBody.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                lblBody.ForeColor = Color.Black
                m_bUnderline = False
                If Issued Then
                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = m_clrMouseLeaveColour

                    lblBody.Cursor = Cursors.Arrow
                Else
                    m_clrMouseLeaveColour = Color.WhiteSmoke
                    m_clrMouseEnterColour = Color.White
                    lblBody.Cursor = Cursors.Hand
                End If

            ' ForeColor is not set in this branch, so the label keeps whatever text colour it
            ' already had. A main-contractor button is bold and fixed white whatever its state;
            ' the issued checks below then override colours for issued buttons.
            Case button_type.Contractor
                m_objAlignment = ContentAlignment.MiddleLeft

                If IsForMainContractor = True Then
                    lblBody.Font = New Font("Arial", 9, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    m_clrMouseLeaveColour = Color.White
                    m_clrMouseEnterColour = m_clrMouseLeaveColour
                    lblBody.Cursor = Cursors.Arrow
                Else
                    lblBody.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    If Issued = False Then
                        m_clrMouseLeaveColour = Color.WhiteSmoke
                        m_clrMouseEnterColour = Color.White
                        lblBody.Cursor = Cursors.Arrow
                    End If
                End If
                ' Issued but not really issued: fixed white, which is also stored in
                ' m_clrIssueColour. Really issued: reuses whatever m_clrIssueColour last held.
                If Issued = True And m_bIsReallyIssued = False Then
                    m_clrIssueColour = Color.White
                    m_clrMouseLeaveColour = m_clrIssueColour
                    m_clrMouseEnterColour = m_clrMouseLeaveColour
                    lblBody.Cursor = Cursors.Arrow
                Else
                    If Issued Then
                        m_clrMouseLeaveColour = m_clrIssueColour
                        m_clrMouseEnterColour = m_clrMouseLeaveColour


                        lblBody.Cursor = Cursors.Arrow
                    End If
                End If
                m_bUnderline = False

            ' ArchitectInstruction sets no ForeColor either. When not issued it hovers from
            ' CAF_Gray1 to white; when issued it is fixed on CAF_Gray2.
            Case button_type.ArchitectInstruction
                m_objAlignment = ContentAlignment.BottomLeft
                lblBody.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                m_bUnderline = False
                If Issued Then
                    m_clrMouseLeaveColour = myColourPalette.CAF_Gray2
                    m_clrMouseEnterColour = m_clrMouseLeaveColour
                    lblBody.Cursor = Cursors.Arrow
                Else
                    m_clrMouseLeaveColour = myColourPalette.CAF_Gray1
                    m_clrMouseEnterColour = Color.White
                    lblBody.Cursor = Cursors.Hand
                End If

            Case button_type.Default_Button

                m_objAlignment = ContentAlignment.MiddleLeft
                lblBody.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                m_bUnderline = False
                If Issued Then
                    m_clrMouseLeaveColour = Color.WhiteSmoke
                    m_clrMouseEnterColour = m_clrMouseLeaveColour


                    lblBody.Cursor = Cursors.Arrow
                Else
                    m_clrMouseLeaveColour = Color.WhiteSmoke
                    m_clrMouseEnterColour = Color.White
                    lblBody.Cursor = Cursors.Hand
                End If


            ' When issued, only the enter colour is assigned (copied from the current leave
            ' colour), so the background stays at whatever leave colour a previous LoadTheme left.
            ' When not issued and really issued, only the hover colour changes, to CAF_Gray1.
            Case button_type.RetentionAmount


                m_objAlignment = ContentAlignment.MiddleRight
                lblBody.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblBody.ForeColor = Color.Black
                m_bUnderline = False

                If Issued Then

                    m_clrMouseEnterColour = m_clrMouseLeaveColour

                    lblBody.Cursor = Cursors.Arrow

                Else

                    lblBody.Cursor = Cursors.Hand
                    If IsReallyIssued = True Then
                        m_clrMouseEnterColour = myColourPalette.CAF_Gray1
                    Else
                        m_clrMouseLeaveColour = Color.WhiteSmoke
                        m_clrMouseEnterColour = Color.White
                    End If

                End If


        End Select

        ' The leave colour doubles as the resting background for every type.
        lblBody.BackColor = m_clrMouseLeaveColour


        lblBody.TextAlign = m_objAlignment
        lblUnderline.Visible = m_bUnderline
        Refresh()

    End Sub

    Private Sub lblBody_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBody.MouseEnter
        If m_bIssued = False Then
            lblBody.BackColor = m_clrMouseEnterColour

            Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Padding of 1 on every side moves the label right and down compared with the 1,1,2,2 padding
    ''' from pnlMain_Paint, which restores that padding on its next paint.
    ''' </summary>
    Private Sub lblBody_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblBody.MouseDown
        If m_bIssued = False Then
            pnlMain.DockPadding.All = 1


            Refresh()
        End If

    End Sub

    Private Sub lblBody_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBody.MouseLeave
        If m_bIssued = False Then
            lblBody.BackColor = m_clrMouseLeaveColour

            Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Focus is taken before raising the event, so the Enter handler draws the focus border before
    ''' subscribers run.
    ''' </summary>
    Private Sub lblBody_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBody.Click

        If Not m_bIssued Then
            Me.Focus()
            RaiseEvent ButtonClicked(Me)
            Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Draws a single-line border as the focus cue; issued buttons never get one.
    ''' </summary>
    Private Sub CAFgen_Button_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        If (Not Issued) AndAlso (Not m_bHasFocus) Then
            m_bHasFocus = True
            lblBody.BorderStyle = BorderStyle.FixedSingle
            Refresh()
        End If

    End Sub

    Private Sub CAFgen_Button_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        If (Not Issued) AndAlso (m_bHasFocus) Then
            m_bHasFocus = False
            lblBody.BorderStyle = BorderStyle.None
            Refresh()
        End If

    End Sub


    ''' <summary>
    ''' Gives keyboard users the same path as a mouse click, including taking focus before raising
    ''' ButtonClicked.
    ''' </summary>
    Private Sub CAFgen_Button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (Not m_bIssued) AndAlso ((e.KeyCode = Keys.Return) Or (e.KeyCode = Keys.Enter)) Then
            Me.Focus()
            RaiseEvent ButtonClicked(Me)
        End If
    End Sub

    ''' <summary>
    ''' Assigning Caption to itself runs the setter, so theme, truncation and tooltip are applied
    ''' once the control is loaded. It also forces ellipses on, whatever Elipses was set to earlier.
    ''' </summary>
    Private Sub CAFgen_Button_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_bHasElipses = True
        ToolTip1.SetToolTip(lblBody, m_strCaption)
        Caption = m_strCaption

    End Sub

    ''' <summary>
    ''' Draws a raised bevel: white top and left edges, a black outer and gray inner line on the
    ''' right and bottom. Example: on a 100x30 panel, the black lines sit at x=99 and y=29, the gray
    ''' at x=98 and y=28, and the white at y=0 and x=0. The right and bottom padding of 2 keeps the
    ''' label off those two lines.
    ''' </summary>
    Private Sub pnlMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMain.Paint
        If Issued = False Then

            With pnlMain
                .DockPadding.Right = 2
                .DockPadding.Bottom = 2
                .DockPadding.Left = 1
                .DockPadding.Top = 1
                Dim g As Graphics = .CreateGraphics
                Dim WhitePen As New System.Drawing.Pen(Color.White, 1)
                Dim BlackPen As New System.Drawing.Pen(Color.Black, 1)
                Dim GrayPen As New System.Drawing.Pen(myColourPalette.CAF_Gray4, 1)

                g.DrawLine(BlackPen, .Width - 1, 0, .Width - 1, .Height - 1)
                g.DrawLine(BlackPen, 0, .Height - 1, .Width - 2, .Height - 1)
                g.DrawLine(GrayPen, .Width - 2, 1, .Width - 2, .Height - 2)
                g.DrawLine(GrayPen, 1, .Height - 2, .Width - 3, .Height - 2)

                g.DrawLine(WhitePen, 0, 0, .Width - 2, 0)
                g.DrawLine(WhitePen, 0, 0, 0, .Height - 2)

                g.Dispose()
                WhitePen.Dispose()
                BlackPen.Dispose()
                GrayPen.Dispose()
            End With
        Else
            ' Issued buttons have no bevel, and the label fills the panel.
            pnlMain.DockPadding.All = 0

        End If


    End Sub

    ''' <summary>
    ''' Re-truncates the caption for the new width whenever ellipses are enabled.
    ''' </summary>
    Private Sub CAFgen_Button_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        If m_bHasElipses Then
            If m_bHasElipses Then SetElipses()
        End If
    End Sub
End Class
