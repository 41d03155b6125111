' A replacement for ObjectListView's TextMatchFilter, written for this program: keeps the rows
' in which some cell's text contains (ignoring case), starts with, or matches a regex for the
' given text.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports RegexType = System.Text.RegularExpressions.Regex
Imports System.Windows.Forms

Namespace BrightIdeasSoftware

    ''' <summary>Decides whether a row object is shown.</summary>
    Public Interface IModelFilter
        Function Filter(ByVal modelObject As Object) As Boolean
    End Interface

    Public Class TextMatchFilter
        Implements IModelFilter

        Friend Enum MatchKind
            StringContains
            StringStart
            Regex
        End Enum

        Friend ReadOnly Property ListView As ObjectListView
        Friend ReadOnly Property Kind As MatchKind
        Friend ReadOnly Property Texts As String()
        Private ReadOnly regexes As New List(Of RegexType)

        Friend Sub New(ByVal olv As ObjectListView, ByVal kind As MatchKind, ByVal texts As String())
            Me.ListView = olv
            Me.Kind = kind
            Dim kept As New List(Of String)
            For Each t As String In If(texts, New String() {})
                If Not String.IsNullOrEmpty(t) Then kept.Add(t)
            Next
            Me.Texts = kept.ToArray()
            If kind = MatchKind.Regex Then
                For Each t As String In Me.Texts
                    Try
                        regexes.Add(New RegexType(t, RegexOptions.IgnoreCase Or RegexOptions.CultureInvariant))
                    Catch ex As ArgumentException
                        ' An unfinished pattern filters nothing out and highlights nothing.
                    End Try
                Next
            End If
        End Sub

        Public Shared Function Contains(ByVal olv As ObjectListView, ByVal ParamArray texts As String()) As TextMatchFilter
            Return New TextMatchFilter(olv, MatchKind.StringContains, texts)
        End Function

        Public Shared Function Prefix(ByVal olv As ObjectListView, ByVal ParamArray texts As String()) As TextMatchFilter
            Return New TextMatchFilter(olv, MatchKind.StringStart, texts)
        End Function

        Public Shared Function Regex(ByVal olv As ObjectListView, ByVal ParamArray texts As String()) As TextMatchFilter
            Return New TextMatchFilter(olv, MatchKind.Regex, texts)
        End Function

        Private ReadOnly Property MatchesEverything As Boolean
            Get
                Return Texts.Length = 0 OrElse (Kind = MatchKind.Regex AndAlso regexes.Count = 0)
            End Get
        End Property

        ''' <summary>True when the text of any of the list's columns matches.</summary>
        Public Function Filter(ByVal modelObject As Object) As Boolean Implements IModelFilter.Filter
            If MatchesEverything Then Return True
            If ListView Is Nothing Then Return False
            For Each column As ColumnHeader In ListView.Columns
                Dim c As OLVColumn = TryCast(column, OLVColumn)
                If c IsNot Nothing AndAlso IsMatch(c.GetStringValue(modelObject)) Then Return True
            Next
            Return False
        End Function

        Friend Function IsMatch(ByVal text As String) As Boolean
            If String.IsNullOrEmpty(text) Then Return False
            ' Text kinds compare with CurrentCultureIgnoreCase here, and nothing can change that;
            ' ObjectListView's TextMatchFilter instead takes the comparison from its
            ' StringComparison property, which defaults to InvariantCultureIgnoreCase.
            Select Case Kind
                Case MatchKind.StringStart
                    For Each t As String In Texts
                        If text.StartsWith(t, StringComparison.CurrentCultureIgnoreCase) Then Return True
                    Next
                Case MatchKind.Regex
                    For Each re As RegexType In regexes
                        If re.IsMatch(text) Then Return True
                    Next
                Case Else
                    For Each t As String In Texts
                        If text.IndexOf(t, StringComparison.CurrentCultureIgnoreCase) >= 0 Then Return True
                    Next
            End Select
            Return False
        End Function

        ''' <summary>The parts of the text that match, for highlighting.</summary>
        Friend Function FindAllMatchedRanges(ByVal text As String) As IEnumerable(Of CharacterRange)
            Dim ranges As New List(Of CharacterRange)
            If String.IsNullOrEmpty(text) Then Return ranges
            Select Case Kind
                Case MatchKind.StringStart
                    For Each t As String In Texts
                        If text.StartsWith(t, StringComparison.CurrentCultureIgnoreCase) Then ranges.Add(New CharacterRange(0, Math.Min(t.Length, text.Length)))
                    Next
                Case MatchKind.Regex
                    For Each re As RegexType In regexes
                        For Each m As Match In re.Matches(text)
                            If m.Length > 0 Then ranges.Add(New CharacterRange(m.Index, m.Length))
                        Next
                    Next
                Case Else
                    For Each t As String In Texts
                        Dim i As Integer = text.IndexOf(t, StringComparison.CurrentCultureIgnoreCase)
                        While i >= 0
                            ranges.Add(New CharacterRange(i, t.Length))
                            i = If(i + t.Length < text.Length, text.IndexOf(t, i + t.Length, StringComparison.CurrentCultureIgnoreCase), -1)
                        End While
                    Next
            End Select
            Return ranges
        End Function

    End Class

End Namespace
