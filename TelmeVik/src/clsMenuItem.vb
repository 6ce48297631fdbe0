Imports System.Windows.Forms

#Region "clsMenuItem"

''' -----------------------------------------------------------------------------
''' <summary>
''' This class contains the definitions for a generic subclass of the Menu Item
''' Class.  It allows Applications to associate objects with Menu Items.
''' </summary>
''' -----------------------------------------------------------------------------
Public Class clsMenuItem

    Inherits MenuItem

#Region "Class Variables"

    ''' <summary>
    ''' Kept apart from the inherited Tag property, so setting Tagx leaves Tag unchanged and the
    ''' reverse.
    ''' </summary>
    Private m_objTagObject As Object

#End Region

#Region "Public Methods"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Class constructor
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New(ByVal objTag As Object)

        'initialize menu item with tag object
        m_objTagObject = objTag

    End Sub

#End Region

#Region "Properties"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This property returns the object this menu item is associated with
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Tagx() As Object
        Get
            ' Returns Nothing if the item was built or set with Nothing.
            Return m_objTagObject
        End Get
        Set(ByVal Value As Object)
            ' Any object may be attached, and replacing it leaves the menu text and handlers
            ' as they were.
            m_objTagObject = Value
        End Set
    End Property

#End Region

End Class

#End Region
