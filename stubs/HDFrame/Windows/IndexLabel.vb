' Stand-in for the missing HDFrame framework: a label that writes symbols with subscripts.

Namespace Windows

    ''' <summary>
    ''' A label that draws what follows an underscore as a subscript, up to the next space:
    ''' "c_nom,o" shows "c" with the subscript "nom,o", "Fugenlänge l_F" ends in "l" with subscript "F".
    ''' </summary>
    Public Class IndexLabel
        Inherits Label

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim brushColor As Color = ForeColor
            If Not Enabled Then brushColor = SystemColors.GrayText
            Using subFont As New Font(Font.FontFamily, Font.Size * 0.75F, Font.Style), _
                  brush As New SolidBrush(brushColor), _
                  format As New StringFormat(StringFormat.GenericTypographic)
                format.FormatFlags = format.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                Dim top As Single = (Height - Font.Height) / 2.0F
                Dim x As Single = Padding.Left
                Dim isSub As Boolean = False
                Dim part As New System.Text.StringBuilder
                For Each ch As Char In Text & " "
                    If (ch = "_"c AndAlso Not isSub) OrElse (ch = " "c AndAlso isSub) Then
                        x = DrawPart(e.Graphics, part.ToString, isSub, subFont, brush, format, x, top)
                        part.Length = 0
                        isSub = (ch = "_"c)
                        If ch = "_"c Then Continue For
                    End If
                    part.Append(ch)
                Next
                DrawPart(e.Graphics, part.ToString.TrimEnd, isSub, subFont, brush, format, x, top)
            End Using
        End Sub

        ''' <summary>
        ''' Draws one run of text, a subscript lowered and smaller, and gives the x where the next one starts.
        ''' </summary>
        Private Function DrawPart(ByVal g As Graphics, ByVal s As String, ByVal isSub As Boolean, ByVal subFont As Font, _
                                  ByVal brush As Brush, ByVal format As StringFormat, ByVal x As Single, ByVal top As Single) As Single
            If s.Length = 0 Then Return x
            Dim f As Font = Font
            If isSub Then
                f = subFont
                top += Font.Height - subFont.Height * 0.8F
            End If
            g.DrawString(s, f, brush, x, top, format)
            Return x + g.MeasureString(s, f, PointF.Empty, format).Width
        End Function

    End Class

End Namespace
