' Lets the user choose a dark and light colour pair, either from five preset swatch pairs by radio
' button or as custom colours from a colour dialog. The constructor keeps the caller's palette as
' the original. On Load a working copy of its dark and light colours is made, shown by loadTheme
' and edited by the radio and label handlers. Apply and OK push the working copy to
' ColourPalette.GlobalPallette, repaint the form and raise ChangeTheme. Cancel and Reset first
' copy the original's two colours back into the working copy, then apply it the same way.
Option Compare Text
Option Explicit On

Public Class frmTheme
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Only stores the caller's palette. The working copy is not made until the form's Load event,
    ''' so the editing handlers depend on Load having run.
    ''' </summary>
    Public Sub New(ByVal objCP As SynoNia.ColourPalette)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeCustom(objCP)

    End Sub

#End Region

#Region "Events"
    ''' <summary>
    ''' Raised on every apply, including Cancel and Reset, and always carries the working copy.
    ''' </summary>
    Public Event ChangeTheme(ByVal objColorPallete As SynoNia.ColourPalette)
#End Region

#Region "Member Variables"
    ''' <summary>
    ''' Working palette that the radio and colour-dialog handlers edit, created in frmTheme_Load.
    ''' </summary>
    Private m_objColorPallete As SynoNia.ColourPalette
    ''' <summary>
    ''' Palette passed to the constructor; Cancel and Reset restore from its dark and light colours.
    ''' </summary>
    Private m_objColorPalleteOriginal As SynoNia.ColourPalette
#End Region

#Region "Set-Up Methods"
    Private Sub InitializeCustom(ByVal objCP As SynoNia.ColourPalette)
        m_objColorPalleteOriginal = objCP
    End Sub
#End Region

#Region "Business Methods"

    ' I can't just pass in the reference to the current ColorPalette and then change
    ' the values because they onyl get copied when passed in.
    Private Function MakeCopy(ByVal objColorPalleteOrig As SynoNia.ColourPalette) As SynoNia.ColourPalette
        ' Only the dark and light colours are carried over. Every other member, including the alt
        ' preset colours that loadTheme shows, keeps whatever the parameterless constructor gives.
        Dim objColorPallete As New SynoNia.ColourPalette()
        objColorPallete.CAF_Dark = objColorPalleteOrig.CAF_Dark
        objColorPallete.CAF_Light = objColorPalleteOrig.CAF_Light
        Return objColorPallete
    End Function

    Private Sub ApplyChanges()
        ' The global palette is set before the repaint and the event, so ChangeTheme handlers see
        ' the new global value.
        SynoNia.ColourPalette.GlobalPallette = m_objColorPallete
        Call loadTheme(m_objColorPallete)
        RaiseEvent ChangeTheme(m_objColorPallete)
    End Sub

    ''' <summary>
    ''' Restores only the dark and light colours, then applies them, so a theme already pushed out
    ''' by Apply is undone globally as well.
    ''' </summary>
    Private Sub ResetChanges(ByVal objColorPallete As SynoNia.ColourPalette)
        objColorPallete.CAF_Light = m_objColorPalleteOriginal.CAF_Light
        objColorPallete.CAF_Dark = m_objColorPalleteOriginal.CAF_Dark
        ApplyChanges()
    End Sub

    ''' <summary>
    ''' The first six assignments use the parameter, but the swatches and the preset match read the
    ''' working field; the two are the same object on every call in this form.
    ''' </summary>
    Private Sub loadTheme(ByVal objColorPallete As SynoNia.ColourPalette)
        Me.lblLight.BackColor = objColorPallete.CAF_Light
        Me.lblDark.BackColor = objColorPallete.CAF_Dark
        Me.cmdApply.BackColor = objColorPallete.CAF_Light
        Me.cmdCancel.BackColor = objColorPallete.CAF_Light
        Me.cmdOK.BackColor = objColorPallete.CAF_Light
        Me.cmdReset.BackColor = objColorPallete.CAF_Light
        ' The swatch colours must be set before the match below, because that match compares
        ' against these label colours.
        Me.lblDark1.BackColor = m_objColorPallete.altdark1
        Me.lblLight1.BackColor = m_objColorPallete.altlight1
        Me.lblDark2.BackColor = m_objColorPallete.altdark2
        Me.lblLight2.BackColor = m_objColorPallete.altlight2
        Me.lblDark3.BackColor = m_objColorPallete.altdark3
        Me.lblLight3.BackColor = m_objColorPallete.altlight3
        Me.lblDark4.BackColor = m_objColorPallete.altdark4
        Me.lblLight4.BackColor = m_objColorPallete.altlight4
        Me.lblDark5.BackColor = m_objColorPallete.altdark5
        Me.lblLight5.BackColor = m_objColorPallete.altlight5

        ' A preset is matched on both the dark and light colours, and custom colours that match
        ' no preset leave every radio unchecked. Checking a radio raises CheckedChanged, which also
        ' overwrites CAF_Light with that preset's light colour.
        If m_objColorPallete.CAF_Dark.ToArgb = Me.lblDark1.BackColor.ToArgb AndAlso m_objColorPallete.CAF_Light.ToArgb = Me.lblLight1.BackColor.ToArgb Then
            radTheme1.Checked = True
        ElseIf m_objColorPallete.CAF_Dark.ToArgb = Me.lblDark2.BackColor.ToArgb AndAlso m_objColorPallete.CAF_Light.ToArgb = Me.lblLight2.BackColor.ToArgb Then
            radTheme2.Checked = True
        ElseIf m_objColorPallete.CAF_Dark.ToArgb = Me.lblDark3.BackColor.ToArgb AndAlso m_objColorPallete.CAF_Light.ToArgb = Me.lblLight3.BackColor.ToArgb Then
            radTheme3.Checked = True
        ElseIf m_objColorPallete.CAF_Dark.ToArgb = Me.lblDark4.BackColor.ToArgb AndAlso m_objColorPallete.CAF_Light.ToArgb = Me.lblLight4.BackColor.ToArgb Then
            radTheme4.Checked = True
        ElseIf m_objColorPallete.CAF_Dark.ToArgb = Me.lblDark5.BackColor.ToArgb AndAlso m_objColorPallete.CAF_Light.ToArgb = Me.lblLight5.BackColor.ToArgb Then
            radTheme5.Checked = True
        End If

    End Sub
#End Region

#Region "User Interface Methods"
    Private Sub radThemes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTheme4.CheckedChanged, radTheme3.CheckedChanged, radTheme2.CheckedChanged, radTheme1.CheckedChanged, radTheme5.CheckedChanged

        ' Late-bound Checked. Unchecking a radio also raises this event; the test ignores it, so
        ' only the newly checked radio writes colours.
        If sender.checked = True Then
            If sender Is radTheme1 Then
                radTheme1.Checked = True
                radTheme2.Checked = False
                radTheme3.Checked = False
                radTheme4.Checked = False
                radTheme5.Checked = False
                ' Changes only the working copy. Nothing is global until Apply or OK. For example,
                ' checking radTheme3 copies lblDark3 and lblLight3 into CAF_Dark and CAF_Light.
                m_objColorPallete.CAF_Dark = lblDark1.BackColor
                m_objColorPallete.CAF_Light = lblLight1.BackColor
            End If
            If sender Is radTheme2 Then
                radTheme1.Checked = False
                radTheme2.Checked = True
                radTheme3.Checked = False
                radTheme4.Checked = False
                radTheme5.Checked = False
                m_objColorPallete.CAF_Dark = lblDark2.BackColor
                m_objColorPallete.CAF_Light = lblLight2.BackColor
            End If
            If sender Is radTheme3 Then
                radTheme1.Checked = False
                radTheme2.Checked = False
                radTheme3.Checked = True
                radTheme4.Checked = False
                radTheme5.Checked = False
                m_objColorPallete.CAF_Dark = lblDark3.BackColor
                m_objColorPallete.CAF_Light = lblLight3.BackColor
            End If
            If sender Is radTheme4 Then
                radTheme1.Checked = False
                radTheme2.Checked = False
                radTheme3.Checked = False
                radTheme4.Checked = True
                radTheme5.Checked = False
                m_objColorPallete.CAF_Dark = lblDark4.BackColor
                m_objColorPallete.CAF_Light = lblLight4.BackColor
            End If
            If sender Is radTheme5 Then
                radTheme1.Checked = False
                radTheme2.Checked = False
                radTheme3.Checked = False
                radTheme4.Checked = False
                radTheme5.Checked = True
                m_objColorPallete.CAF_Dark = lblDark5.BackColor
                m_objColorPallete.CAF_Light = lblLight5.BackColor
            End If
        End If
    End Sub

    Private Sub lblLight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLight.Click
        With ColorDialog1
            .Color = lblLight.BackColor
            ' The dialog result is ignored. On cancel, Color keeps the value set just above, so
            ' the label and palette keep their current colour.
            .ShowDialog()
            lblLight.BackColor = .Color
            ' Rebuilding from R, G and B gives an opaque, unnamed colour, which loadTheme's ToArgb
            ' comparison can still match against a preset. The radios are not updated here.
            m_objColorPallete.CAF_Light = Color.FromArgb(ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
        End With
    End Sub

    Private Sub lblDark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDark.Click
        With ColorDialog1
            .Color = lblDark.BackColor
            .ShowDialog()
            lblDark.BackColor = .Color
            m_objColorPallete.CAF_Dark = Color.FromArgb(ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
        End With
    End Sub

#End Region

#Region "Command Buttons"
    Private Sub frmTheme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A fresh copy is taken on each load, so edits never touch the caller's palette object
        ' directly.
        m_objColorPallete = MakeCopy(m_objColorPalleteOriginal)
        loadTheme(m_objColorPallete)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ApplyChanges()
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = DialogResult.OK
    End Sub


    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        ApplyChanges()
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The originals are reapplied before the dialog closes, so any earlier Apply is reverted
        ' and ChangeTheme fires with the original colours.
        ResetChanges(m_objColorPallete)
        Me.DialogResult = DialogResult.Cancel
    End Sub


    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        ' Same restore as Cancel, but the form stays open.
        ResetChanges(m_objColorPallete)
    End Sub

    Private Sub lnkThemesHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkThemesHelp.LinkClicked
        ' Opens the themes help page, with this form as the owner.
        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_toolsChangingThemes.htm")
    End Sub

#End Region


End Class
