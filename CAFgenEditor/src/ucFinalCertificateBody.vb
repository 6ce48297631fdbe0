''' <summary>
''' Formats the body of a final certificate. A direction choice strikes through either the
''' contractor or the employer label, the is2016 flag switches to Arial 9 fonts and shows a VAT
''' note, and LoadTheme colours the fields by issued state. Both SetFontStyle overloads read the
''' flag, so set it before ToContractor or ToEmployer to get matching fonts.
''' </summary>
Public Class ucFinalCertificateBody

    ''' <summary>
    ''' Leaves the contractor label plain and strikes through the employer label, using the font
    ''' that matches the current is2016 value.
    ''' </summary>
    Friend Sub ToContractor()
        SetFontStyle(txtToContractor, FontStyle.Regular)
        SetFontStyle(txtToEmployer, FontStyle.Strikeout)
    End Sub

    ''' <summary>
    ''' Mirrors ToContractor, with the strikeout on the contractor label.
    ''' </summary>
    Friend Sub ToEmployer()
        SetFontStyle(txtToEmployer, FontStyle.Regular)
        SetFontStyle(txtToContractor, FontStyle.Strikeout)
    End Sub
    ''' <summary>
    ''' Write-only, so the amount text cannot be read back through this property.
    ''' </summary>
    Friend WriteOnly Property AmountInWords() As String
        Set(value As String)
            txtNetAmountInWords.Text = value
        End Set
    End Property
    ''' <summary>
    ''' While this stays False, SetFontStyle uses Times New Roman 10.
    ''' </summary>
    Private _is2016 As Boolean = False
    ''' <summary>
    ''' Set this before ToContractor or ToEmployer. Setting it to True resets both direction labels to
    ''' Regular, which clears any strikeout already applied.
    ''' </summary>
    Public WriteOnly Property is2016 As Boolean
        Set
            _is2016 = Value
            ' Setting False only stores the flag, so fonts set by an earlier True stay as they
            ' are.
            If Value Then
            TextBox1.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
            lblCertification.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            TextBox11.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            txtToContractor.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            txtToEmployer.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            TextBox19.Font = New Font("Roboto Cn", 7.5, FontStyle.Italic, GraphicsUnit.Point, 0)
            Label6.Font = New Font("Roboto Cn", 7.5, FontStyle.Italic, GraphicsUnit.Point, 0)
            ' In this layout TextBox19 shows the VAT note and Label6 is hidden.
            TextBox19.Visible = True
            Label6.Visible = False
            TextBox19.Text = "All amounts are exclusive ot VAT." & vbNewLine & "The Employer shall in addition pay the amount of VAT properly chargeable."
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Label and TextBox overloads have the same body. The compiler picks one from the
    ''' control's declared type.
    ''' </summary>
    Private Sub SetFontStyle(ByVal label As Label, ByVal Style As FontStyle)
        If _is2016 = True Then
            label.Font = New Font("Arial", 9, Style, GraphicsUnit.Point, 0)
        Else
            label.Font = New Font("Times New Roman", 10, Style, GraphicsUnit.Point, 0)
        End If
    End Sub

    Private Sub SetFontStyle(ByVal txtBox As TextBox, ByVal Style As FontStyle)
        If _is2016 = True Then
            txtBox.Font = New Font("Arial", 9, Style, GraphicsUnit.Point, 0)
        Else
            txtBox.Font = New Font("Times New Roman", 10, Style, GraphicsUnit.Point, 0)
        End If
    End Sub


    ''' <summary>
    ''' Both branches set the amount font to Arial 10, whatever is2016 is. Only the style changes:
    ''' underlined when issued, Regular when not.
    ''' </summary>
    Public Sub LoadTheme(ByVal issued As Boolean, ByVal objCP As SynoNia.ColourPalette)
        If issued = True Then
            Me.txtNetAmountInWords.BackColor = Color.White
            Me.txtToContractor.BackColor = Color.White
            Me.txtToEmployer.BackColor = Color.White
            Me.txtNetAmountInWords.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Else
            Me.txtNetAmountInWords.BackColor = objCP.BlueBackground
            Me.txtToContractor.BackColor = objCP.BlueBackground
            Me.txtToEmployer.BackColor = objCP.BlueBackground
            Me.txtNetAmountInWords.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub
End Class
