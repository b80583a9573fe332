' Stand-in for the missing framework's image combo box (placed in System.Windows.Forms, as the
' program names it).

Namespace Global.System.Windows.Forms

    ''' <summary>
    ''' An owner-drawn combo box that draws each item's image (from ImageList) before its text.
    ''' </summary>
    Public Class ImageCombo
        Inherits ComboBox

        Private _ImageList As ImageList

        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        ''' <summary>The images; an ImageComboItem names its image by index.</summary>
        Public Property ImageList() As ImageList
            Get
                Return _ImageList
            End Get
            Set(ByVal value As ImageList)
                _ImageList = value
            End Set
        End Property

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then
                Dim textLeft As Integer = e.Bounds.Left + 2
                Dim item As ImageComboItem = TryCast(Items(e.Index), ImageComboItem)
                If item IsNot Nothing AndAlso _ImageList IsNot Nothing AndAlso item.ImageIndex >= 0 AndAlso item.ImageIndex < _ImageList.Images.Count Then
                    _ImageList.Draw(e.Graphics, textLeft, e.Bounds.Top + (e.Bounds.Height - _ImageList.ImageSize.Height) \ 2, item.ImageIndex)
                    textLeft += _ImageList.ImageSize.Width + 4
                End If
                Dim textBounds As New Rectangle(textLeft, e.Bounds.Top, e.Bounds.Right - textLeft, e.Bounds.Height)
                TextRenderer.DrawText(e.Graphics, Items(e.Index).ToString, e.Font, textBounds, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

    End Class

    ''' <summary>
    ''' An item of an ImageCombo: its text, the index of its image and a value of the caller's.
    ''' </summary>
    Public Class ImageComboItem

        Private ReadOnly _Text As String
        Private ReadOnly _ImageIndex As Integer
        Private ReadOnly _Tag As Object

        Public Sub New(ByVal text As String, ByVal imageIndex As Integer, ByVal tag As Object)
            _Text = text
            _ImageIndex = imageIndex
            _Tag = tag
        End Sub

        Public ReadOnly Property ImageIndex() As Integer
            Get
                Return _ImageIndex
            End Get
        End Property

        Public ReadOnly Property Tag() As Object
            Get
                Return _Tag
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return _Text
        End Function

    End Class

End Namespace
