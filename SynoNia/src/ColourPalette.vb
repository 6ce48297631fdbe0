' Builds a fixed set of named colours in the constructor and exposes them through properties and
' public fields. A shared GlobalPallette holds one instance for code that wants a common palette.
' Every New still starts from the same defaults, and CAFgen_Button creates its own instance rather
' than reading the shared one. Only CAF_Light and CAF_Dark, plus the public alt fields, can be
' changed after construction, and such changes affect only the instance they are made on.
Option Strict On

Imports System.Drawing

Public Class ColourPalette
#Region " Declarations "
    'for development theme (non-institutional) colours.

    Dim light1_01 As Color
    Dim dark_01 As Color
    ''' <summary>
    ''' Public fields, writable by any caller; no property of this class reads them.
    ''' </summary>
    Public altlight1 As Color
    Public altdark1 As Color
    Public altlight2 As Color
    Public altdark2 As Color
    Public altlight3 As Color
    Public altdark3 As Color
    Public altlight4 As Color
    Public altdark4 As Color
    Public altlight5 As Color
    Public altdark5 As Color

    ''' <summary>
    ''' Backing values for CAF_Gray1 to CAF_Gray4; G03 also backs CAF_Disabled.
    ''' </summary>
    Dim G01 As Color
    Dim G02 As Color
    Dim G03 As Color
    Dim G04 As Color
    Dim marker01 As Color

    ''' <summary>
    ''' Backing values for the three read-only properties below; nothing in the class changes them
    ''' after construction.
    ''' </summary>
    Dim _ButtonColour As Color
    Dim _BlueBackground As Color
    Dim _ValidationError As Color

    ''' <summary>
    ''' Created when the class is first used, through the same constructor as any other instance, so
    ''' it starts with the default colours.
    ''' </summary>
    Private Shared m_gPallette As New ColourPalette

#End Region

#Region " New Default Colours "


    ''' <summary>
    ''' The three-argument FromArgb calls give fully opaque colours. The four-argument calls put
    ''' alpha first, here 255, so they are opaque too. Example: _ButtonColour ends up with the same
    ''' 244,243,242 components as G01.
    ''' </summary>
    Public Sub New()
        light1_01 = Color.FromArgb(CType(255, Byte), CType(248, Byte), CType(223, Byte)) '| &hFFFFF8DF 255-248-223, - peru
        dark_01 = Color.FromArgb(CType(98, Byte), CType(85, Byte), CType(71, Byte))
        altlight1 = Color.FromArgb(CType(241, Byte), CType(239, Byte), CType(226, Byte))
        altdark1 = Color.FromArgb(CType(16, Byte), CType(78, Byte), CType(74, Byte))
        altlight2 = Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(247, Byte))
        altdark2 = Color.FromArgb(CType(64, Byte), CType(0, Byte), CType(128, Byte))
        altlight3 = Color.FromArgb(CType(248, Byte), CType(239, Byte), CType(224, Byte))
        altdark3 = Color.FromArgb(CType(14, Byte), CType(83, Byte), CType(146, Byte))  ' quite blue.
        altlight4 = Color.FromArgb(CType(239, Byte), CType(239, Byte), CType(239, Byte))
        altdark4 = Color.FromArgb(CType(85, Byte), CType(0, Byte), CType(85, Byte)) 'quite crimsony pink
        ' altlight5 and altdark5 start with the same components as light1_01 and dark_01, but they
        ' are separate fields, so setting CAF_Light or CAF_Dark does not change them.
        altlight5 = Color.FromArgb(CType(255, Byte), CType(248, Byte), CType(223, Byte)) ' lovely peach - beeswax
        altdark5 = Color.FromArgb(CType(98, Byte), CType(85, Byte), CType(71, Byte)) ' dark olive brown 

        G01 = Color.FromArgb(CType(244, Byte), CType(243, Byte), CType(242, Byte))
        G02 = Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        G03 = Color.FromArgb(CType(153, Byte), CType(153, Byte), CType(153, Byte))
        G04 = Color.FromArgb(CType(123, Byte), CType(123, Byte), CType(123, Byte))
        marker01 = Color.FromArgb(CType(255, Byte), CType(153, Byte), CType(0, Byte))

        _ButtonColour = Color.FromArgb(CType(255, Byte), CType(244, Byte), CType(243, Byte), CType(242, Byte))
        _BlueBackground = System.Drawing.Color.FromArgb(CType(255, Byte), _
                CType(230, Byte), CType(247, Byte), CType(255, Byte)) ' Microsoft Blue.
        _ValidationError = Color.MistyRose
    End Sub

    ''' <summary>
    ''' Replacing the shared instance does not affect palettes already created with New.
    ''' </summary>
    Public Shared Property GlobalPallette As ColourPalette
        Get
            Return m_gPallette
        End Get
        Set(ByVal value As ColourPalette)
            m_gPallette = value
        End Set
    End Property

    Public ReadOnly Property ButtonColour As Color
        Get
            Return _ButtonColour
        End Get
    End Property

    Public ReadOnly Property BlueBackground As Color
        Get
            Return _BlueBackground
        End Get
    End Property

    Public ReadOnly Property ValidationError As Color
        Get
            Return _ValidationError
        End Get
    End Property

    ''' <summary>
    ''' The setter changes this instance only; other palettes, including the shared one, keep their
    ''' own value.
    ''' </summary>
    Public Property CAF_Light As Color
        Get
            Return light1_01 ' this light beige colour is now the generic colour.
        End Get
        Set(ByVal value As Color)
            light1_01 = value
        End Set
    End Property
    Public Property CAF_Dark As Color
        Get
            Return dark_01
        End Get
        Set(ByVal value As Color)
            dark_01 = value
        End Set
    End Property

    Public ReadOnly Property CAF_Gray1 As Color
        Get
            Return G01
        End Get

    End Property
    Public ReadOnly Property CAF_Gray2 As Color
        Get
            Return G02
        End Get

    End Property
    Public ReadOnly Property CAF_Gray3 As Color
        Get
            Return G03
        End Get

    End Property
    Public ReadOnly Property CAF_Gray4 As Color
        Get
            Return G04
        End Get

    End Property
    Public ReadOnly Property CAF_Marker As Color
        Get
            Return marker01
        End Get

    End Property

    ''' <summary>
    ''' Returns colour for normal text presentation. Black.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CAF_Enabled As Color
        Get
            Return Color.Black
        End Get

    End Property

    ''' <summary>
    ''' Returns colour for disabled text state presentation.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CAF_Disabled As Color
        Get
            Return G03
        End Get

    End Property
#End Region

End Class
