' A replacement for ObjectListView's ObjectListView and FastDataListView, written for this
' program: a virtual-mode ListView whose rows are model objects (one per object, in order), drawn
' by the list itself (cell text, mapped images, check boxes, highlighted filter matches), with
' check state kept per object, a text filter, and a message painted when there are no rows.
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace BrightIdeasSoftware

    Public Class ObjectListView
        Inherits ListView
        Implements ISupportInitialize

        Private Const CheckBoxSize As Integer = 13
        Private Const CheckBoxArea As Integer = 18

        Private allObjects As New List(Of Object)
        Private shown As New List(Of Object)
        Private shownIndex As New Dictionary(Of Object, Integer)(New ReferenceComparer())
        Private ReadOnly checkedSet As New HashSet(Of Object)(New ReferenceComparer())
        Private _filter As IModelFilter
        Private _ownerDraw As Boolean = True
        Private _checkBoxes As Boolean
        Private ReadOnly emptyLabel As New Label()
        Private ReadOnly _items As OLVItemCollection
        Private ReadOnly plainRenderer As New BaseRenderer()

        Public Sub New()
            _items = New OLVItemCollection(Me)
            MyBase.VirtualMode = True
            MyBase.OwnerDraw = True
            MyBase.CheckBoxes = False
            MyBase.View = View.Details
            MyBase.FullRowSelect = True
            MyBase.VirtualListSize = 0
            emptyLabel.TextAlign = ContentAlignment.TopCenter
            emptyLabel.BackColor = BackColor
            emptyLabel.ForeColor = SystemColors.GrayText
            emptyLabel.Padding = New Padding(0, 12, 0, 0)
            AddHandler emptyLabel.MouseUp, AddressOf EmptyLabel_MouseUp
            Controls.Add(emptyLabel)
            UpdateEmptyMessage()
        End Sub

#Region "Settings"

        Public ReadOnly Property AllColumns As New List(Of OLVColumn)
        Public Property AlternateRowBackColor As Color = Color.Empty
        Public Property UseAlternatingBackColors As Boolean
        ''' <summary>
        ''' SelectedColumnTint, TintSortColumn, HasCollapsibleGroups, HeaderUsesThemes,
        ''' SortGroupItemsByPrimaryColumn and UseFilterIndicator are only stored here and never
        ''' read. None of the column tinting, group or header features they switch on in
        ''' ObjectListView appear in this stub.
        ''' </summary>
        Public Property SelectedColumnTint As Color = Color.Empty
        Public Property TintSortColumn As Boolean
        Public Property HasCollapsibleGroups As Boolean
        Public Property HeaderUsesThemes As Boolean
        Public Property SortGroupItemsByPrimaryColumn As Boolean
        Public Property UseFilterIndicator As Boolean
        ''' <summary>
        ''' UseFiltering is only stored here. AdditionalFilter hides rows whether it is on or off,
        ''' unlike ObjectListView, which applies its filters only while UseFiltering is true.
        ''' </summary>
        Public Property UseFiltering As Boolean
        ''' <summary>Kept only; rows stay in the order of the objects.</summary>
        Public Shadows Property Sorting As SortOrder
        ''' <summary>The list is always virtual; the setting is kept only.</summary>
        Public Shadows Property VirtualMode As Boolean = True

        ''' <summary>Renderer for the columns that have none of their own; Nothing draws plain text.</summary>
        Public Property DefaultRenderer As BaseRenderer

        ''' <summary>When on, the list paints the cells itself (renderers, images, check boxes).</summary>
        Public Shadows Property OwnerDraw As Boolean
            Get
                Return _ownerDraw
            End Get
            Set(ByVal value As Boolean)
                _ownerDraw = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Shows a check box at the start of each row (drawn by the list).</summary>
        Public Shadows Property CheckBoxes As Boolean
            Get
                Return _checkBoxes
            End Get
            Set(ByVal value As Boolean)
                _checkBoxes = value
                Invalidate()
            End Set
        End Property

        Public Property EmptyListMsg As String
            Get
                Return emptyLabel.Text
            End Get
            Set(ByVal value As String)
                emptyLabel.Text = value
                UpdateEmptyMessage()
            End Set
        End Property

        Public Property EmptyListMsgFont As Font
            Get
                Return emptyLabel.Font
            End Get
            Set(ByVal value As Font)
                emptyLabel.Font = If(value, Font)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#End Region

#Region "Rows"

        ''' <summary>All the row objects, unfiltered, in order (an IList). Setting it replaces the rows.</summary>
        Public Property Objects As IEnumerable
            Get
                Return ArrayList.ReadOnly(allObjects)
            End Get
            Set(ByVal value As IEnumerable)
                SetObjects(value)
            End Set
        End Property

        Friend Sub SetObjects(ByVal collection As IEnumerable)
            Dim rows As New List(Of Object)
            If collection IsNot Nothing Then
                For Each o As Object In collection
                    rows.Add(o)
                Next
            End If
            allObjects = rows
            checkedSet.IntersectWith(rows)
            BuildList()
        End Sub

        Friend Sub ClearObjects()
            SetObjects(Nothing)
        End Sub

        ''' <summary>Rows whose cells none match are hidden; Nothing shows every row.</summary>
        Public Property AdditionalFilter As IModelFilter
            Get
                Return _filter
            End Get
            Set(ByVal value As IModelFilter)
                _filter = value
                BuildList()
            End Set
        End Property

        ''' <summary>The rows shown: Count is the number of rows after filtering; Clear removes every row.</summary>
        Public Shadows ReadOnly Property Items As OLVItemCollection
            Get
                Return _items
            End Get
        End Property

        Friend Function GetModelObject(ByVal index As Integer) As Object
            If index < 0 OrElse index >= shown.Count Then Return Nothing
            Return shown(index)
        End Function

        ''' <summary>The row of an object among the rows shown; -1 when it is not shown.</summary>
        Friend Function IndexOf(ByVal modelObject As Object) As Integer
            Dim i As Integer
            If modelObject IsNot Nothing AndAlso shownIndex.TryGetValue(modelObject, i) Then Return i
            Return -1
        End Function

        Public Function GetColumn(ByVal index As Integer) As OLVColumn
            Return TryCast(Columns(index), OLVColumn)
        End Function

        ''' <summary>Rebuilds the shown rows from the objects and the filter.</summary>
        Friend Sub BuildList()
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf BuildList))
                Return
            End If
            Dim rows As New List(Of Object)
            Dim index As New Dictionary(Of Object, Integer)(New ReferenceComparer())
            For Each o As Object In allObjects
                If _filter Is Nothing OrElse _filter.Filter(o) Then
                    If o IsNot Nothing AndAlso Not index.ContainsKey(o) Then index(o) = rows.Count
                    rows.Add(o)
                End If
            Next
            If MyBase.VirtualListSize > 0 Then MyBase.SelectedIndices.Clear()
            shown = rows
            shownIndex = index
            MyBase.VirtualListSize = rows.Count
            UpdateEmptyMessage()
            Invalidate(True)
        End Sub

        Protected Overrides Sub OnRetrieveVirtualItem(ByVal e As RetrieveVirtualItemEventArgs)
            Dim model As Object = GetModelObject(e.ItemIndex)
            Dim texts(Math.Max(Columns.Count, 1) - 1) As String
            For i As Integer = 0 To Columns.Count - 1
                Dim c As OLVColumn = TryCast(Columns(i), OLVColumn)
                texts(i) = If(c Is Nothing OrElse model Is Nothing, "", c.GetStringValue(model))
            Next
            e.Item = New ListViewItem(texts)
            e.Item.Tag = model
            MyBase.OnRetrieveVirtualItem(e)
        End Sub

#End Region

#Region "Checking"

        Public Property CheckedObjects As IList
            Get
                Dim result As New ArrayList()
                For Each o As Object In allObjects
                    If checkedSet.Contains(o) Then result.Add(o)
                Next
                Return result
            End Get
            Set(ByVal value As IList)
                CheckedObjectsEnumerable = value
            End Set
        End Property

        ''' <summary>Setting it makes exactly these objects checked (Nothing unchecks all).</summary>
        Public Property CheckedObjectsEnumerable As IEnumerable
            Get
                Return CheckedObjects
            End Get
            Set(ByVal value As IEnumerable)
                checkedSet.Clear()
                If value IsNot Nothing Then
                    For Each o As Object In value
                        If o IsNot Nothing Then checkedSet.Add(o)
                    Next
                End If
                Invalidate(True)
            End Set
        End Property

        Friend Function IsChecked(ByVal modelObject As Object) As Boolean
            Return modelObject IsNot Nothing AndAlso checkedSet.Contains(modelObject)
        End Function

        Public Sub CheckObject(ByVal modelObject As Object)
            SetObjectChecked(modelObject, True)
        End Sub

        Public Sub UncheckObject(ByVal modelObject As Object)
            SetObjectChecked(modelObject, False)
        End Sub

        Friend Sub ToggleCheckObject(ByVal modelObject As Object)
            SetObjectChecked(modelObject, Not IsChecked(modelObject))
        End Sub

        Private Sub SetObjectChecked(ByVal modelObject As Object, ByVal value As Boolean)
            If modelObject Is Nothing Then Return
            If value Then checkedSet.Add(modelObject) Else checkedSet.Remove(modelObject)
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(Sub() Invalidate()))
                Return
            End If
            Dim i As Integer = IndexOf(modelObject)
            If i >= 0 AndAlso IsHandleCreated Then
                Try
                    Invalidate(GetItemRect(i))
                Catch ex As ArgumentException
                    Invalidate()
                End Try
            End If
        End Sub

        ''' <summary>A click in the check box area of a row toggles that row's object.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If _checkBoxes AndAlso e.Button = MouseButtons.Left Then
                Dim index As Integer = RowAt(e.Location)
                If index >= 0 Then
                    Dim row As Rectangle = GetItemRect(index)
                    If e.X >= row.X AndAlso e.X < row.X + CheckBoxArea Then ToggleCheckObject(shown(index))
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>Space toggles the selected rows' check boxes.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If _checkBoxes AndAlso e.KeyCode = Keys.Space Then
                For Each o As Object In SelectedObjects
                    ToggleCheckObject(o)
                Next
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Private Function RowAt(ByVal p As Point) As Integer
            If shown.Count = 0 Then Return -1
            Dim item As ListViewItem = GetItemAt(5, p.Y)
            If item Is Nothing Then Return -1
            Return item.Index
        End Function

#End Region

#Region "Selection"

        Public Property SelectedObjects As IList
            Get
                Dim result As New ArrayList()
                For Each i As Integer In MyBase.SelectedIndices
                    If i >= 0 AndAlso i < shown.Count Then result.Add(shown(i))
                Next
                Return result
            End Get
            Set(ByVal value As IList)
                DeselectAll()
                If value Is Nothing Then Return
                For Each o As Object In value
                    SelectObject(o, False)
                Next
            End Set
        End Property

        Public Sub SelectObject(ByVal modelObject As Object)
            SelectObject(modelObject, False)
        End Sub

        Public Sub SelectObject(ByVal modelObject As Object, ByVal setFocus As Boolean)
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(Sub() SelectObject(modelObject, setFocus)))
                Return
            End If
            Dim i As Integer = IndexOf(modelObject)
            If i < 0 Then Return
            If Not MyBase.SelectedIndices.Contains(i) Then MyBase.SelectedIndices.Add(i)
            If setFocus Then
                MyBase.FocusedItem = MyBase.Items(i)
                Focus()
            End If
        End Sub

        Public Sub DeselectAll()
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf DeselectAll))
                Return
            End If
            MyBase.SelectedIndices.Clear()
        End Sub

        Public Sub EnsureModelVisible(ByVal modelObject As Object)
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(Sub() EnsureModelVisible(modelObject)))
                Return
            End If
            Dim i As Integer = IndexOf(modelObject)
            If i >= 0 Then EnsureVisible(i)
        End Sub

#End Region

#Region "Drawing"

        Protected Overrides Sub OnDrawColumnHeader(ByVal e As DrawListViewColumnHeaderEventArgs)
            e.DrawDefault = True
            MyBase.OnDrawColumnHeader(e)
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawListViewItemEventArgs)
            ' Details view: the cells are drawn in OnDrawSubItem.
            e.DrawDefault = Not _ownerDraw AndAlso View <> View.Details
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnDrawSubItem(ByVal e As DrawListViewSubItemEventArgs)
            MyBase.OnDrawSubItem(e)
            Dim model As Object = GetModelObject(e.ItemIndex)
            Dim column As OLVColumn = TryCast(If(e.ColumnIndex >= 0 AndAlso e.ColumnIndex < Columns.Count, Columns(e.ColumnIndex), Nothing), OLVColumn)
            If model Is Nothing OrElse column Is Nothing Then
                e.DrawDefault = True
                Return
            End If
            If Not _ownerDraw Then
                e.SubItem.Text = column.GetStringValue(model)
                e.DrawDefault = True
                Return
            End If
            Dim g As Graphics = e.Graphics
            Dim r As Rectangle = e.Bounds
            ' The first cell's bounds can cover the whole row.
            r.Width = Math.Min(r.Width, column.Width)
            Dim selected As Boolean = MyBase.SelectedIndices.Contains(e.ItemIndex)
            Dim back As Color = BackColor
            If selected Then
                back = SystemColors.Highlight
            ElseIf UseAlternatingBackColors AndAlso e.ItemIndex Mod 2 = 1 AndAlso Not AlternateRowBackColor.IsEmpty Then
                back = AlternateRowBackColor
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, r)
            End Using
            Dim oldClip As Region = g.Clip
            g.SetClip(r, Drawing2D.CombineMode.Intersect)
            Try
                If e.ColumnIndex = 0 AndAlso _checkBoxes Then
                    DrawCheck(g, r, IsChecked(model))
                    r = New Rectangle(r.X + CheckBoxArea, r.Y, Math.Max(0, r.Width - CheckBoxArea), r.Height)
                End If
                If column.CheckBoxes Then
                    Dim v As Object = column.GetValue(model)
                    DrawCheck(g, r, TypeOf v Is Boolean AndAlso CBool(v))
                    Return
                End If
                Dim img As Image = TryCast(column.GetImage(model), Image)
                If img IsNot Nothing Then
                    g.DrawImage(img, r.X + 1, r.Y + Math.Max(0, (r.Height - img.Height) \ 2), img.Width, img.Height)
                    r = New Rectangle(r.X + img.Width + 2, r.Y, Math.Max(0, r.Width - img.Width - 2), r.Height)
                End If
                Dim renderer As BaseRenderer = If(column.Renderer, If(DefaultRenderer, plainRenderer))
                renderer.Render(g, r, column, model, Me, selected)
            Finally
                g.Clip = oldClip
            End Try
        End Sub

        Private Shared Sub DrawCheck(ByVal g As Graphics, ByVal r As Rectangle, ByVal isChecked As Boolean)
            Dim box As New Rectangle(r.X + 3, r.Y + Math.Max(0, (r.Height - CheckBoxSize) \ 2), CheckBoxSize, CheckBoxSize)
            ControlPaint.DrawCheckBox(g, box, If(isChecked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
        End Sub

        Private Sub UpdateEmptyMessage()
            Dim show As Boolean = shown.Count = 0 AndAlso Not String.IsNullOrEmpty(emptyLabel.Text)
            ' The label stays visible and is moved out of sight when not wanted: under Mono a label
            ' hidden and shown again stays below the rows' own child window.
            If show Then
                Dim top As Integer = If(HeaderStyle = ColumnHeaderStyle.None OrElse View <> View.Details, 0, Font.Height + 10)
                Dim c As Rectangle = ClientRectangle
                emptyLabel.Bounds = New Rectangle(c.X, c.Y + top, c.Width, Math.Max(1, c.Height - top))
                emptyLabel.BackColor = BackColor
                emptyLabel.Invalidate()
            Else
                emptyLabel.Bounds = New Rectangle(-10, -10, 1, 1)
            End If
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateEmptyMessage()
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            MyBase.OnBackColorChanged(e)
            emptyLabel.BackColor = BackColor
        End Sub

        ''' <summary>The empty message covers the rows' area; a right click on it opens the list's menu.</summary>
        Private Sub EmptyLabel_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Right AndAlso ContextMenuStrip IsNot Nothing Then
                ContextMenuStrip.Show(emptyLabel, e.Location)
            End If
        End Sub

#End Region

        ''' <summary>Compares objects by reference, so check state belongs to one object.</summary>
        Private NotInheritable Class ReferenceComparer
            Implements IEqualityComparer(Of Object)

            Public Shadows Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
                Return x Is y
            End Function

            Public Shadows Function GetHashCode(ByVal obj As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
                Return RuntimeHelpers.GetHashCode(obj)
            End Function
        End Class

    End Class

    ''' <summary>The list's rows as its Items: Count after filtering, Clear, and the row items.</summary>
    Public Class OLVItemCollection
        Private ReadOnly owner As ObjectListView

        Friend Sub New(ByVal owner As ObjectListView)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return owner.VirtualListSize
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ListViewItem
            Get
                Return DirectCast(owner, ListView).Items(index)
            End Get
        End Property

        ''' <summary>Removes every row (a real ListView's Items.Clear fails in virtual mode).</summary>
        Public Sub Clear()
            owner.ClearObjects()
        End Sub
    End Class

    ''' <summary>An ObjectListView whose rows come from a data source (an IList, IListSource or other
    ''' enumerable of objects); a list that reports changes (IBindingList) is re-read when it changes.</summary>
    Public Class FastDataListView
        Inherits ObjectListView

        Private _dataSource As Object
        Private boundList As IBindingList

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                If boundList IsNot Nothing Then RemoveHandler boundList.ListChanged, AddressOf Source_ListChanged
                _dataSource = value
                Dim rows As IEnumerable = TryCast(value, IEnumerable)
                Dim source As IListSource = TryCast(value, IListSource)
                If source IsNot Nothing Then rows = source.GetList()
                boundList = TryCast(rows, IBindingList)
                If boundList IsNot Nothing Then AddHandler boundList.ListChanged, AddressOf Source_ListChanged
                SetObjects(rows)
            End Set
        End Property

        Private Sub Source_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If IsDisposed Then Return
            If e.ListChangedType = ListChangedType.ItemChanged Then
                Invalidate(True)
                Return
            End If
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(Sub() SetObjects(boundList)))
            Else
                SetObjects(boundList)
            End If
        End Sub

    End Class

End Namespace
