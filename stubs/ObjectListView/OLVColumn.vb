' A replacement for ObjectListView's OLVColumn, written for this program: a ListView column that
' reads its cell value from the row object (AspectGetter, else the property or field named by
' AspectName) and formats it with AspectToStringFormat.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms

Namespace BrightIdeasSoftware

    ''' <summary>Gives a cell's value for a row object.</summary>
    Public Delegate Function AspectGetterDelegate(ByVal rowObject As Object) As Object

    Public Class OLVColumn
        Inherits ColumnHeader

        Private Shared ReadOnly memberCache As New Dictionary(Of String, MemberInfo)

        Public Property AspectName As String
        Public Property AspectGetter As AspectGetterDelegate
        Public Property AspectToStringFormat As String
        Public Property ImageAspectName As String
        Public Property Renderer As BaseRenderer
        Public Property CellPadding As Nullable(Of Rectangle)
        Public Property IsEditable As Boolean = True
        ''' <summary>The cell shows its (Boolean) value as a check box instead of text.</summary>
        Public Property CheckBoxes As Boolean
        Public Property Groupable As Boolean = True

        ''' <summary>The cell's value: AspectGetter's result, else the named member's value.</summary>
        Friend Function GetValue(ByVal rowObject As Object) As Object
            If AspectGetter IsNot Nothing Then Return AspectGetter(rowObject)
            Return GetMemberPath(rowObject, AspectName)
        End Function

        ''' <summary>The cell's text: its value through AspectToStringFormat, "" for no value.</summary>
        Friend Function GetStringValue(ByVal rowObject As Object) As String
            Return ValueToString(GetValue(rowObject))
        End Function

        Friend Function ValueToString(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If String.IsNullOrEmpty(AspectToStringFormat) Then Return value.ToString()
            Try
                Return String.Format(AspectToStringFormat, value)
            Catch ex As FormatException
                Return value.ToString()
            End Try
        End Function

        Friend Function GetImage(ByVal rowObject As Object) As Object
            Return GetMemberPath(rowObject, ImageAspectName)
        End Function

        ''' <summary>Follows a dotted path of public properties or fields; Nothing where one is missing.</summary>
        Friend Shared Function GetMemberPath(ByVal target As Object, ByVal path As String) As Object
            If String.IsNullOrEmpty(path) Then Return Nothing
            For Each name As String In path.Split("."c)
                If target Is Nothing Then Return Nothing
                Dim m As MemberInfo = FindMember(target.GetType(), name)
                Try
                    If TypeOf m Is PropertyInfo Then
                        target = DirectCast(m, PropertyInfo).GetValue(target, Nothing)
                    ElseIf TypeOf m Is FieldInfo Then
                        target = DirectCast(m, FieldInfo).GetValue(target)
                    Else
                        Return Nothing
                    End If
                Catch ex As TargetInvocationException
                    Return Nothing
                End Try
            Next
            Return target
        End Function

        Private Shared Function FindMember(ByVal t As Type, ByVal name As String) As MemberInfo
            Dim key As String = t.AssemblyQualifiedName & "|" & name
            SyncLock memberCache
                Dim m As MemberInfo = Nothing
                If memberCache.TryGetValue(key, m) Then Return m
                Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance
                Dim p As PropertyInfo = Nothing
                For Each candidate As PropertyInfo In t.GetProperties(flags)
                    If candidate.Name = name AndAlso candidate.GetIndexParameters().Length = 0 Then p = candidate : Exit For
                Next
                If p IsNot Nothing Then m = p Else m = t.GetField(name, flags)
                memberCache(key) = m
                Return m
            End SyncLock
        End Function

    End Class

End Namespace
