' A replacement for ObjectListView's cell renderers, written for this program: plain text, an
' image picked from a map by the cell's value, a row of repeated images, and text with the
' current filter's matches highlighted.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace BrightIdeasSoftware

    ''' <summary>Draws a cell's text. The other renderers derive from it.</summary>
    Public Class BaseRenderer

        Protected Const TextFlags As TextFormatFlags = TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or
            TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.NoPadding

        ''' <summary>Paints one cell. The background is already painted.</summary>
        Public Overridable Sub Render(ByVal g As Graphics, ByVal r As Rectangle, ByVal column As OLVColumn,
                                      ByVal rowObject As Object, ByVal listView As ObjectListView, ByVal isSelected As Boolean)
            DrawText(g, r, column.GetStringValue(rowObject), listView, isSelected)
        End Sub

        Protected Shared Function TextColor(ByVal listView As ObjectListView, ByVal isSelected As Boolean) As Color
            If isSelected Then Return SystemColors.HighlightText
            Return listView.ForeColor
        End Function

        Protected Shared Function TextBounds(ByVal r As Rectangle) As Rectangle
            Return New Rectangle(r.X + 2, r.Y, Math.Max(0, r.Width - 4), r.Height)
        End Function

        Protected Shared Sub DrawText(ByVal g As Graphics, ByVal r As Rectangle, ByVal text As String,
                                      ByVal listView As ObjectListView, ByVal isSelected As Boolean)
            If String.IsNullOrEmpty(text) Then Return
            TextRenderer.DrawText(g, text, listView.Font, TextBounds(r), TextColor(listView, isSelected), TextFlags)
        End Sub

        ''' <summary>Draws an image at the left of the cell, centred vertically and clipped to the cell.</summary>
        Protected Shared Function DrawImage(ByVal g As Graphics, ByVal r As Rectangle, ByVal img As Image, ByVal x As Integer) As Integer
            If img Is Nothing Then Return 0
            Dim y As Integer = r.Y + Math.Max(0, (r.Height - img.Height) \ 2)
            Dim oldClip As Region = g.Clip
            g.SetClip(r, Drawing2D.CombineMode.Intersect)
            g.DrawImage(img, New Rectangle(x, y, img.Width, img.Height))
            g.Clip = oldClip
            Return img.Width
        End Function

    End Class

    ''' <summary>Shows the image that a key-to-image map gives for the cell's value.</summary>
    Public Class MappedImageRenderer
        Inherits BaseRenderer

        Private ReadOnly keys As New List(Of Object)
        Private ReadOnly images As New List(Of Object)

        ''' <summary>Pairs of key, image (an Image; Nothing draws nothing).</summary>
        Public Sub New(ByVal ParamArray keysAndImages As Object())
            If keysAndImages Is Nothing Then Return
            For i As Integer = 0 To keysAndImages.Length - 2 Step 2
                Add(keysAndImages(i), keysAndImages(i + 1))
            Next
        End Sub

        Public Sub Add(ByVal key As Object, ByVal image As Object)
            keys.Add(key)
            images.Add(image)
        End Sub

        ''' <summary>The first image whose key equals the value (or its text); Nothing when none.</summary>
        Public Function GetImage(ByVal value As Object) As Image
            For i As Integer = 0 To keys.Count - 1
                If KeyMatches(keys(i), value) Then Return TryCast(images(i), Image)
            Next
            Return Nothing
        End Function

        Private Shared Function KeyMatches(ByVal key As Object, ByVal value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return key Is Nothing OrElse "".Equals(key)
            If key Is Nothing Then Return False
            Return Object.Equals(key, value) OrElse String.Equals(key.ToString(), value.ToString())
        End Function

        Public Overrides Sub Render(ByVal g As Graphics, ByVal r As Rectangle, ByVal column As OLVColumn,
                                    ByVal rowObject As Object, ByVal listView As ObjectListView, ByVal isSelected As Boolean)
            DrawImage(g, r, GetImage(column.GetValue(rowObject)), r.X + 1)
        End Sub

    End Class

    ''' <summary>The designer makes one and sets its image count; no column of this program uses it.</summary>
    Public Class MultiImageRenderer
        Inherits BaseRenderer

        Public Property MaxNumberImages As Integer

    End Class

    ''' <summary>Draws the cell's text with the parts that its filter matches on a coloured background.</summary>
    Public Class HighlightTextRenderer
        Inherits BaseRenderer

        Public Property Filter As TextMatchFilter
        Private ReadOnly FillBrush As Brush = New SolidBrush(Color.FromArgb(255, 238, 130))

        Public Sub New(ByVal filter As TextMatchFilter)
            Me.Filter = filter
        End Sub

        Public Overrides Sub Render(ByVal g As Graphics, ByVal r As Rectangle, ByVal column As OLVColumn,
                                    ByVal rowObject As Object, ByVal listView As ObjectListView, ByVal isSelected As Boolean)
            Dim text As String = column.GetStringValue(rowObject)
            If Filter IsNot Nothing AndAlso text.Length > 0 Then
                Dim tr As Rectangle = TextBounds(r)
                For Each m As CharacterRange In Filter.FindAllMatchedRanges(text)
                    Dim before As Integer = If(m.First = 0, 0, TextRenderer.MeasureText(g, text.Substring(0, m.First), listView.Font, Size.Empty, TextFlags).Width)
                    Dim width As Integer = TextRenderer.MeasureText(g, text.Substring(m.First, m.Length), listView.Font, Size.Empty, TextFlags).Width
                    Dim box As New Rectangle(tr.X + before, r.Y + 1, width, r.Height - 2)
                    box.Intersect(tr)
                    If box.Width > 0 Then g.FillRectangle(FillBrush, box)
                Next
            End If
            DrawText(g, r, text, listView, isSelected)
        End Sub

    End Class

End Namespace
