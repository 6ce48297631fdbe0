' Stand-in for the Spellican spell-checker ActiveX control (AxSPELLICANLib.AxSpellicanCtrl), which
' can't be had here: a Windows-only COM control with its own dictionaries. This control checks the
' words with WeCantSpell.Hunspell against Debian's English (UK) dictionary (package hunspell-en-gb)
' and asks the user about each word it doesn't know, in a small dialog as the control does. The
' designers' OcxState (ActiveX saved state) is kept but has no meaning.
Imports System.Text.RegularExpressions
Imports WeCantSpell.Hunspell

Namespace AxSPELLICANLib
    Public Class AxSpellicanCtrl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ' Debian's hunspell-en-gb; its .aff file lies beside it.
        Private Const DICTIONARY As String = "/usr/share/hunspell/en_GB.dic"
        Private Shared s_words As WordList
        ' The options (Tools > Spell Check Options...) hold for every check, as the control keeps them.
        Private Shared s_ignoreUpperCase As Boolean
        Private m_window As Integer
        Private m_cancelled As Boolean

        Public Property OcxState As AxHost.State

        ''' <summary>The window whose text is being checked (the dialog opens over its window).</summary>
        Public Sub AttachWindow(hwnd As Integer)
            m_window = hwnd
        End Sub

        Public Sub Initialize(options As String)
            m_cancelled = False
            If s_words Is Nothing Then s_words = WordList.CreateFromFiles(DICTIONARY, IO.Path.ChangeExtension(DICTIONARY, ".aff"))
        End Sub

        ''' <summary>The text with the changes the user chose for the words the dictionary doesn't know;
        ''' the text as it was if the user cancels (now or in a check before, since Initialize).</summary>
        Public Function CheckSpelling(text As String) As String
            If m_cancelled Then Return text
            Dim result As New System.Text.StringBuilder()
            Dim last As Integer = 0
            For Each m As Match In Regex.Matches(text, "\p{L}+('\p{L}+)*")
                Dim word As String = m.Value
                If Not (s_ignoreUpperCase AndAlso word = word.ToUpper()) AndAlso Not s_words.Check(word) Then
                    Using dlg As New SpellDialog(word, s_words.Suggest(word))
                        Select Case dlg.ShowDialog(Control.FromHandle(New IntPtr(m_window))?.TopLevelControl)
                            Case DialogResult.OK
                                word = If(CStr(dlg.lstSuggestions.SelectedItem), word)
                            Case DialogResult.Cancel
                                m_cancelled = True
                                Return text
                        End Select
                    End Using
                End If
                result.Append(text, last, m.Index - last).Append(word)
                last = m.Index + m.Length
            Next
            Return result.Append(text, last, text.Length - last).ToString()
        End Function

        Public ReadOnly Property WasCancelled As Boolean
            Get
                Return m_cancelled
            End Get
        End Property

        ''' <summary>The options dialog: words in upper case may be left unchecked.</summary>
        Public Sub ShowOptions(options As String)
            Using dlg As New Form With {.Text = "Spell Check Options", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent,
                                        .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .ClientSize = New Drawing.Size(290, 80)}
                Dim chkUpperCase As New CheckBox With {.Text = "Ignore words in UPPER CASE", .Checked = s_ignoreUpperCase, .Location = New Drawing.Point(12, 12), .AutoSize = True}
                Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Drawing.Point(122, 45)}
                Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Drawing.Point(203, 45)}
                dlg.Controls.AddRange({chkUpperCase, btnOK, btnCancel})
                dlg.AcceptButton = btnOK : dlg.CancelButton = btnCancel
                If dlg.ShowDialog(Control.FromHandle(New IntPtr(m_window))?.TopLevelControl) = DialogResult.OK Then s_ignoreUpperCase = chkUpperCase.Checked
            End Using
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>The word not in the dictionary, its suggestions, and Change (OK), Ignore and Cancel.</summary>
        Private Class SpellDialog
            Inherits Form

            Public ReadOnly lstSuggestions As New ListBox With {.Location = New Drawing.Point(12, 36), .Size = New Drawing.Size(180, 95)}

            Public Sub New(word As String, suggestions As IEnumerable(Of String))
                Text = "Spell Check"
                FormBorderStyle = FormBorderStyle.FixedDialog
                StartPosition = FormStartPosition.CenterParent
                MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
                ClientSize = New Drawing.Size(290, 143)
                Dim btnChange As New Button With {.Text = "&Change", .DialogResult = DialogResult.OK, .Location = New Drawing.Point(203, 36)}
                Dim btnIgnore As New Button With {.Text = "&Ignore", .DialogResult = DialogResult.Ignore, .Location = New Drawing.Point(203, 66)}
                Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Drawing.Point(203, 108)}
                lstSuggestions.Items.AddRange(suggestions.ToArray())
                If lstSuggestions.Items.Count > 0 Then lstSuggestions.SelectedIndex = 0 Else btnChange.Enabled = False
                Controls.AddRange({New Label With {.Text = "Not in dictionary: " & word, .Location = New Drawing.Point(12, 12), .AutoSize = True}, lstSuggestions, btnChange, btnIgnore, btnCancel})
                AcceptButton = btnChange
                CancelButton = btnCancel
            End Sub
        End Class
    End Class
End Namespace
