' Displays a document number and a date, editing the date through a picker only in design-build
' mode. In that mode a picker CustomFormat of a single space marks "no date", and Dated is read
' from the picker; otherwise Dated returns the plain text field. The Dated setter keeps the picker
' and text field in step. Arrow-button clicks and picker close-ups are passed on to the parent as
' the ArrowClicked and Dirty events.
Option Compare Text

Partial Public Class ucMGDNoAndDate
    Inherits System.Windows.Forms.UserControl
#Region " Windows Form Designer generated code "

    Friend Event ArrowClicked(ByVal button As SynoNia.CAFgen_Button)
    Friend Event Dirty()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Chooses where Dated reads from; it is changed only through IsDesignBuild.
    ''' </summary>
    Dim m_blnISDesignBuild As Boolean = False

    Friend Sub New(ByVal strNumber As String, ByVal strDate As String)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        dtpDate.CustomFormat = " "
        Me.Number = strNumber
        Me.Dated = strDate

    End Sub
    Public Property Number() As String
        Get
            Return txtFldNum.Caption
        End Get
        Set(ByVal Value As String)
            txtFldNum.Caption = Value
        End Set
    End Property
    Public Property Dated() As String
        Get
            If m_blnISDesignBuild = True Then
                ' A blank format means no date was set, so "-" is returned even though the picker
                ' still holds a value (Today).
                If dtpDate.CustomFormat <> " " Then
                    Return dtpDate.Value.ToShortDateString

                Else
                    Return "-"
                End If
            Else
                Return txtFldDate.Text
            End If
        End Get
        Set(ByVal Value As String)
            ' For input "abc", the picker is reset to Today and blanked, but the text field still
            ' stores "abc", so the non-design getter returns "abc".
            If IsDate(Value) Then
                dtpDate.Value = CDate(Value)
                dtpDate.CustomFormat = "dd MMMM yyyy"
            Else
                dtpDate.Value = Today
                dtpDate.CustomFormat = " "
            End If
            txtFldDate.Text = Value

        End Set
    End Property
    Public WriteOnly Property IsDesignBuild() As Boolean
        Set(ByVal value As Boolean)
            m_blnISDesignBuild = value
            If m_blnISDesignBuild = True Then
                dtpDate.Visible = True
                Label5.Visible = False
                txtFldNum.Issued = True
                If IsDate(txtFldDate.Text) = True Then
                    dtpDate.Value = CDate(txtFldDate.Text)
                    dtpDate.CustomFormat = "dd MMMM yyyy"
                Else
                    dtpDate.Value = Today
                    dtpDate.CustomFormat = " "
                End If
                ' Each True assignment attaches another handler, so after two such assignments one
                ' close-up raises Dirty twice.
                AddHandler dtpDate.CloseUp, AddressOf dtpDate_CloseUp
            Else
                dtpDate.Visible = False
                Label5.Visible = True
                txtFldDate.Visible = True
                dtpDate.CustomFormat = " "
            End If
        End Set
    End Property
    ''' <summary>
    ''' The number is issued unless the item is activated and not issued, and design-build mode
    ''' always forces it issued.
    ''' </summary>
    Friend Sub LoadTheme(ByVal isIssued As Boolean, ByVal isActivated As Boolean)

        If isIssued Then
            txtFldNum.Issued = True

        ElseIf isActivated Then
            txtFldNum.Issued = False
        Else
            txtFldNum.Issued = True
        End If
        If m_blnISDesignBuild = True Then
            txtFldNum.Issued = True
            If isIssued Then
                dtpDate.Enabled = False
            End If

        End If
        Me.Refresh()

    End Sub
    Private Sub txtFldNum_Clicked(ByVal button As SynoNia.CAFgen_Button) Handles txtFldNum.ButtonClicked
        RaiseEvent ArrowClicked(button)
    End Sub
    Private Sub dtpDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Picking a date replaces the blank marker so the date shows and Dated stops returning
        ' "-".
        sender.customformat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

End Class
