Option Compare Text
Imports Xceed.Utils
Imports Xceed.Grid
Imports System
Imports System.Drawing


Public Class PictureCell
    Inherits Xceed.Grid.DataCell

    ' The template constructor. Only used in the CreateInstance method
    Protected Sub New(template As PictureCell)
        MyBase.New(template)

    End Sub

    ' Default constructor
    Public Sub New(parentColumn As Column)
        MyBase.New(parentColumn)

    End Sub

    ''' <summary>
    ''' Returning a PictureCell means copies made from this template keep the custom painting.
    ''' </summary>
    Protected Overrides Function CreateInstance() As Cell
        ' Use the template constructor
        Return New PictureCell(Me)
    End Function


    Protected Overrides Sub PaintForeground(e As GridPaintEventArgs)

        ' The marker is a fixed 9x9 square at offset 15,3, so it does not scale with the cell.
        Dim rect As Rectangle = New Rectangle(15, 3, 9, 9)
        Dim boxgrey As SolidBrush = New SolidBrush(Color.Gainsboro)
        Dim boxyellow As SolidBrush = New SolidBrush(Color.Orange)
        Dim boxgreyBord As Pen = New Pen(Color.Gray, 2)
        Dim boxyellowBord As Pen = New Pen(Color.Gray, 2)

        ' Option Compare Text makes the field name and status matches case-insensitive. Only
        ' these two statuses swap the cell text for a marker; any other value paints normally.
        If Me.FieldName = "FormStatus" Then
            If Me.Value = "Issued" Then
                ' The border is drawn first, so the fill then covers the inner part of the
                ' 2-pixel pen.
                e.Graphics.DrawRectangle(boxgreyBord, rect)
                e.Graphics.FillRectangle(boxgrey, rect)

            ElseIf Me.Value = "Draft" Then
                e.Graphics.DrawRectangle(boxyellowBord, rect)
                e.Graphics.FillRectangle(boxyellow, rect)
            Else
                MyBase.PaintForeground(e)
            End If
        Else
            MyBase.PaintForeground(e)
        End If

        boxgrey.Dispose()
        boxyellow.Dispose()
        boxgreyBord.Dispose()
        boxyellowBord.Dispose()

    End Sub


End Class

Public Class PictureRow
    Inherits Xceed.Grid.DataRow

    ' Default constructor
    Public Sub New()


    End Sub 'New

    ' The template constructor. Only used in the CreateInstance method
    Protected Sub New(template As PictureRow)
        MyBase.New(template)



    End Sub 'New
    ''' <summary>
    ''' Every column gets a PictureCell, and PaintForeground decides by field name which cells
    ''' draw a marker.
    ''' </summary>
    Protected Overrides Function CreateCell(parentColumn As Column) As Cell
        ' Use the current CellTemplate to create the new Cell
        ' child of the newly created DataRow.
        Return New PictureCell(parentColumn)

    End Function 'CreateCell


    Protected Overrides Function CreateInstance() As Row
        ' Use the template constructor
        Return New PictureRow(Me)

    End Function 'CreateInstance
End Class
