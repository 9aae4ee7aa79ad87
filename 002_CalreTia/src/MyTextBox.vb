Imports System.Globalization

''' <summary>
''' A text box that shows a number. NumericValue reads the text with a period or a comma and writes
''' it with Decimals decimals, always within MinValue to MaxValue. Up and Down change it by
''' ArrowsIncrement. The other properties that the designer sets are stored as given.
''' </summary>
Public Class MyTextBox
    Inherits TextBox

    Public Property ArrowsIncrement As Double
    Public Property BackColor_Over As Color
    Public Property Decimals As Integer
    Public Property Increment As Double
    Public Property MaxValue As Double = Double.MaxValue
    Public Property MinValue As Double = Double.MinValue
    Public Property RectangleColor As Color
    Public Property RectangleStyle As ButtonBorderStyle
    Public Property RoundingStep As Double
    Public Property ShadowColor As Color
    Public Property SuppressZeros As Boolean

    Public Property NumericValue As Double
        Get
            Return Limit(Val(Text.Replace(",", ".")))
        End Get
        Set(ByVal value As Double)
            Dim Digit As String = If(SuppressZeros, "#", "0")
            Dim Format As String = "0"
            If Decimals > 0 Then Format &= "." & StrDup(Decimals, Digit)
            Text = Limit(value).ToString(Format, CultureInfo.InvariantCulture)
        End Set
    End Property

    Public Property NumericValueInteger As Integer
        Get
            Return CInt(NumericValue)
        End Get
        Set(ByVal value As Integer)
            NumericValue = value
        End Set
    End Property

    Private Function Limit(ByVal value As Double) As Double
        Return Math.Min(MaxValue, Math.Max(MinValue, value))
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                NumericValue += ArrowsIncrement
                e.Handled = True
            Case Keys.Down
                NumericValue -= ArrowsIncrement
                e.Handled = True
        End Select
        MyBase.OnKeyDown(e)
    End Sub

End Class
