' Stand-in for the missing HDFrame framework: a text box for free text, whole numbers or decimal numbers.

Imports System.Globalization

Namespace Windows

    ''' <summary>
    ''' A text box whose input is restricted by ValueType. Numbers are read and written in the current
    ''' culture; the box converts no units.
    ''' </summary>
    Public Class NumEditNL
        Inherits TextBox

        ''' <summary>
        ''' What the box accepts: any text, a whole number or a decimal number.
        ''' </summary>
        Public Enum EditType
            StringType
            IntegerType
            DoubleType
        End Enum

        Private _ValueType As EditType = EditType.DoubleType

        ''' <summary>
        ''' The kind of input the box accepts.
        ''' </summary>
        Public Property ValueType() As EditType
            Get
                Return _ValueType
            End Get
            Set(ByVal value As EditType)
                _ValueType = value
            End Set
        End Property

        ''' <summary>
        ''' The number shown. Reading gives 0 while the text is no number; writing replaces the text,
        ''' rounded to a whole number for IntegerType.
        ''' </summary>
        Public Property Value() As Double
            Get
                Dim result As Double
                If Double.TryParse(Text, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, result) Then Return result
                Return 0
            End Get
            Set(ByVal value As Double)
                If _ValueType = EditType.IntegerType Then
                    Text = Math.Round(value).ToString(CultureInfo.CurrentCulture)
                Else
                    Text = value.ToString(CultureInfo.CurrentCulture)
                End If
            End Set
        End Property

        ''' <summary>
        ''' The current text converted to T. Throws when the text is empty or not of that type.
        ''' </summary>
        Public Function GetValue(Of T)() As T
            Return CType(Convert.ChangeType(Text, GetType(T), CultureInfo.CurrentCulture), T)
        End Function

        ''' <summary>
        ''' Rejects a typed character when the text with it would no longer be the start of a number of
        ''' the box's kind. Control keys such as Backspace always pass.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If _ValueType <> EditType.StringType AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = Not IsNumberStart(Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar))
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Private Function IsNumberStart(ByVal candidate As String) As Boolean
            If candidate = CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then Return True
            If _ValueType = EditType.IntegerType Then
                Dim whole As Long
                Return Long.TryParse(candidate, NumberStyles.AllowLeadingSign, CultureInfo.CurrentCulture, whole)
            End If
            Dim number As Double
            Return Double.TryParse(candidate, NumberStyles.Float, CultureInfo.CurrentCulture, number)
        End Function

    End Class

End Namespace
