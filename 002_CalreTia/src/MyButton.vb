''' <summary>
''' A button that raises ClickButtonArea when clicked. The styling properties that the designer sets
''' are stored as given.
''' </summary>
Public Class MyButton
    Inherits Button

    Public Enum eFillType
        LinearHorizontal
        LinearVertical
    End Enum

    Public Enum eShape
        Rectangle
    End Enum

    ''' <summary>
    ''' These are plain holders that the designer fills. Nothing in MyButton reads their values.
    ''' </summary>
    Public Class cCorners
        Public Property All As Short
        Public Property LowerLeft As Short
        Public Property LowerRight As Short
        Public Property UpperLeft As Short
        Public Property UpperRight As Short
    End Class

    Public Class cFocalPoints
        Public Property CenterPtX As Single
        Public Property CenterPtY As Single
        Public Property FocusPtX As Single
        Public Property FocusPtY As Single
    End Class

    Public Event ClickButtonArea(ByVal Sender As Object, ByVal e As EventArgs)

    Public Property CenterPtTracker As DesignerRectTracker
    Public Property FocusPtTracker As DesignerRectTracker
    Public Property ColorFillBlend As cBlendItems
    Public Property ColorFillBlendChecked As cBlendItems
    Public Property ColorFillSolid As Color
    Public Property ColorFillSolidChecked As Color
    ''' <summary>
    ''' Each read-only property is made once per button. The designer sets its members and never
    ''' replaces the object.
    ''' </summary>
    Public ReadOnly Property Corners As New cCorners
    Public Property FillType As eFillType
    Public Property FillTypeChecked As eFillType
    Public ReadOnly Property FocalPoints As New cFocalPoints
    Public ReadOnly Property FocalPointsChecked As New cFocalPoints
    Public Property ImageSize As Size
    Public Property Shape As eShape
    Public Property SideImage As Image
    Public Property SideImageAlign As ContentAlignment
    Public Property SideImageSize As Size
    Public Property TextMargin As Padding
    Public Property TextShadow As Color

    ''' <summary>
    ''' The base call comes first, so Click handlers run before ClickButtonArea handlers.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        RaiseEvent ClickButtonArea(Me, e)
    End Sub

End Class

''' <summary>
''' Two arrays, colours and points, that are held exactly as given.
''' </summary>
Public Class cBlendItems
    Public Property iColor As Color()
    Public Property iPoint As Single()
End Class

''' <summary>
''' A flag and a rectangle, stored for the designer.
''' </summary>
Public Class DesignerRectTracker
    Public Property IsActive As Boolean
    Public Property TrackerRectangle As RectangleF
End Class
