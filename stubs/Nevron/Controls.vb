' Stand-in for the Nevron UI controls (Nevron.UI.WinForm.Controls), which cannot be had here.
' Only the types and members that BRILATIA calls; each control is a subclass of its WinForms twin
' and does the real work through it.
Imports System.ComponentModel

Namespace Nevron.UI
    Public Structure NPadding
        Public All As Integer
        Public Sub New(all As Integer)
            Me.All = all
        End Sub
    End Structure

    <Flags>
    Public Enum AutoSizeMask
        None = 0
        AutoSizeWidth = 1
        AutoSizeHeight = 2
    End Enum

    Public Enum TextOrientation
        Default0
        Rotate90Degrees
        Rotate270Degrees
    End Enum
End Namespace

Namespace Nevron.UI.WinForm.Controls
    Public Enum ColorScheme
        Office2007Blue
        Office2007Black
        Office2007Aqua
    End Enum
    Public Enum TabFitMode
        None
        Shrink
        Align
        EvenlySpaced
        Wrapped
        Fit
    End Enum
    Public Enum TabAlign
        Top
        Bottom
        Left
        Right
    End Enum
    Public Enum TabStyle
        Standard
        Office2007
        VS2005
    End Enum
    Public Enum ItemCheckState
        Unchecked
        Checked
        Intermediate
    End Enum
    Public Enum ItemCheckStyle
        None
        RadioButton
        CheckBox
    End Enum
    Public Enum ExpanderState
        Expanded
        Collapsed
    End Enum

    ''' <summary>The colour scheme holder of every control; it keeps the chosen scheme.</summary>
    Public Class NPalette
        Public Property Scheme As ColorScheme
    End Class

    Public Class NFrameAppearance
        Public Property CaptionFont As Font
        Public Property CaptionHeight As Integer
    End Class

    Public Class NForm
        Inherits Form
        Public ReadOnly Property Palette As New NPalette
        Public Property FrameAppearance As New NFrameAppearance
    End Class

    Public Class NUIPanel
        Inherits Panel
        Public ReadOnly Property Palette As New NPalette
        Public Property UseCustomScrollBars As Boolean
        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
    End Class

    Public Class NButton
        Inherits Button
        Public ReadOnly Property Palette As New NPalette
    End Class

    Public Class NButtonProperties
        Public Property BorderOffset As Integer
    End Class

    Public Class NCheckBox
        Inherits CheckBox
        Public ReadOnly Property ButtonProperties As New NButtonProperties
    End Class

    Public Class NTextBox
        Inherits TextBox
        Public ReadOnly Property Palette As New NPalette
    End Class

    Public Class NMaskedTextBox
        Inherits MaskedTextBox
    End Class

    Public Class NNumericUpDown
        Inherits NumericUpDown
        Public ReadOnly Property Palette As New NPalette
    End Class

    Public Class NDataGridView
        Inherits DataGridView
    End Class

    Public Class NRichTextBox
        Inherits RichTextBox
        Private Const Bullet As String = "• "
        ' Bullets the selected lines with a leading bullet mark: Mono's RichTextBox draws none.
        Public Shadows Property SelectionBullet As Boolean
            Get
                Dim Line = GetLineFromCharIndex(SelectionStart)
                Return Line < Lines.Length AndAlso Lines(Line).StartsWith(Bullet)
            End Get
            Set(value As Boolean)
                Dim First = GetLineFromCharIndex(SelectionStart), Last = GetLineFromCharIndex(SelectionStart + SelectionLength)
                For L = Last To First Step -1
                    Dim Start = GetFirstCharIndexFromLine(L)
                    If Start < 0 Then Continue For
                    Dim Has = Lines(L).StartsWith(Bullet)
                    If value AndAlso Not Has Then
                        [Select](Start, 0) : SelectedText = Bullet
                    ElseIf Not value AndAlso Has Then
                        [Select](Start, Bullet.Length) : SelectedText = ""
                    End If
                Next
                [Select](GetFirstCharIndexFromLine(First), 0)
            End Set
        End Property
    End Class

    Public Class NTabPage
        Inherits TabPage
    End Class

    Public Class NTabControl
        Inherits TabControl
        Public Property TabFitMode As TabFitMode
        Public Property TabStyle As TabStyle
        Public Property TextOrientation As Nevron.UI.TextOrientation
        Public Property Selectable As Boolean = True
        Public Property TabAlign As TabAlign
            Get
                Return CType(Alignment, Integer)
            End Get
            Set(value As TabAlign)
                Alignment = CType(CInt(value), TabAlignment)
            End Set
        End Property
        ''' <summary>Nevron's inset of the pages; kept apart from WinForms' padding around each tab's text,
        ''' which stays at its default so that the tab headers keep their usual height.</summary>
        Public Shadows Property Padding As Padding
    End Class

    ''' <summary>A list item with a text and a check mark.</summary>
    Public Class NListBoxItem
        Public Property Text As String
        Public Property Checked As Boolean
        Public Property Tag As Object
        Public Sub New(text As String)
            Me.Text = text
        End Sub
        Public Sub New(text As String, imageIndex As Integer, checked As Boolean, indent As Integer, size As Size)
            Me.Text = text
            Me.Checked = checked
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The items of an NListBox or NComboBox: whatever is added is kept as an NListBoxItem.</summary>
    Public Class NListBoxItemCollection
        Implements IEnumerable
        Private ReadOnly Inner As IList
        Friend Sub New(inner As IList)
            Me.Inner = inner
        End Sub
        Private Shared Function Wrap(value As Object) As NListBoxItem
            If TypeOf value Is NListBoxItem Then Return value
            Return New NListBoxItem(If(value Is Nothing, "", value.ToString))
        End Function
        Default Public ReadOnly Property Item(index As Integer) As NListBoxItem
            Get
                Return Inner(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Inner.Count
            End Get
        End Property
        Public Function Add(value As Object) As Integer
            Return Inner.Add(Wrap(value))
        End Function
        Public Sub AddRange(values As Object())
            For Each v In values
                Add(v)
            Next
        End Sub
        Public Sub Clear()
            Inner.Clear()
        End Sub
        Public Sub RemoveAt(index As Integer)
            Inner.RemoveAt(index)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Inner.GetEnumerator()
        End Function
    End Class

    Public Class NListProperties
        Public Property CheckBoxDataMember As String
        Public Property DataSource As Object
        Public Property DisplayMember As String
        Public Property Sorted As Boolean
    End Class

    Public Class NComboBox
        Inherits ComboBox
        Public ReadOnly Property Palette As New NPalette
        Public ReadOnly Property ListProperties As New NListProperties
        Private ItemList As NListBoxItemCollection
        Public Shadows ReadOnly Property Items As NListBoxItemCollection
            Get
                Return ItemCollection()
            End Get
        End Property
        Private Function ItemCollection() As NListBoxItemCollection
            If ItemList Is Nothing Then ItemList = New NListBoxItemCollection(MyBase.Items)
            Return ItemList
        End Function
        ''' <summary>One item, so that a late-bound Items(i) finds it.</summary>
        Public Shadows ReadOnly Property Items(index As Integer) As NListBoxItem
            Get
                Return ItemCollection()(index)
            End Get
        End Property
    End Class

    ''' <summary>A list box whose items carry check boxes, drawn and ticked by the list itself.</summary>
    Public Class NListBox
        Inherits ListBox
        Private Const BoxSize As Integer = 13
        Private ItemList As NListBoxItemCollection
        Public Property CheckBoxes As Boolean
        Public Property CheckBoxDataMember As String
        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub
        Public Shadows ReadOnly Property Items As NListBoxItemCollection
            Get
                Return ItemCollection()
            End Get
        End Property
        Private Function ItemCollection() As NListBoxItemCollection
            If ItemList Is Nothing Then ItemList = New NListBoxItemCollection(MyBase.Items)
            Return ItemList
        End Function
        ''' <summary>One item, so that a late-bound Items(i) finds it.</summary>
        Public Shadows ReadOnly Property Items(index As Integer) As NListBoxItem
            Get
                Return ItemCollection()(index)
            End Get
        End Property
        ''' <summary>The texts of the checked items.</summary>
        Public ReadOnly Property CheckedItems As Object()
            Get
                Dim Result As New List(Of Object)
                For Each Itm As NListBoxItem In Items
                    If Itm.Checked Then Result.Add(Itm.Text)
                Next
                Return Result.ToArray()
            End Get
        End Property
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index < 0 OrElse e.Index >= Items.Count Then Return
            Dim Itm = Items(e.Index)
            Dim X = e.Bounds.X + 2
            If CheckBoxes Then
                ControlPaint.DrawCheckBox(e.Graphics, X, e.Bounds.Y + (e.Bounds.Height - BoxSize) \ 2, BoxSize, BoxSize,
                                          If(Itm.Checked, ButtonState.Checked, ButtonState.Normal))
                X += BoxSize + 4
            End If
            TextRenderer.DrawText(e.Graphics, Itm.Text, Font, New Point(X, e.Bounds.Y), e.ForeColor)
            e.DrawFocusRectangle()
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim Idx = IndexFromPoint(e.Location)
            If CheckBoxes AndAlso Idx >= 0 AndAlso e.X <= BoxSize + 4 Then
                Items(Idx).Checked = Not Items(Idx).Checked
                Invalidate(GetItemRectangle(Idx))
            End If
        End Sub
    End Class

    ''' <summary>A tree item with a tri-state check: ticking a node ticks its children, and a parent
    ''' whose children differ shows Intermediate.</summary>
    Public Class NLightUIObject
        Inherits TreeNode
    End Class

    Public Class NLightUIItem
        Inherits NLightUIObject
        Private State As ItemCheckState
        Public Property CheckStyle As ItemCheckStyle = ItemCheckStyle.CheckBox
        Public Property CheckState As ItemCheckState
            Get
                Return State
            End Get
            Set(value As ItemCheckState)
                SetState(value)
                For Each Child As NLightUIItem In MyBase.Nodes
                    Child.SetDown(value)
                Next
                Dim Up = TryCast(MyBase.Parent, NLightUIItem)
                While Up IsNot Nothing
                    Up.Recompute()
                    Up = TryCast(Up.Parent, NLightUIItem)
                End While
            End Set
        End Property
        Private Sub SetState(value As ItemCheckState)
            State = value
            Dim Tv = TryCast(TreeView, NTreeViewEx)
            If Tv IsNot Nothing Then Tv.Syncing = True
            MyBase.Checked = (value = ItemCheckState.Checked)
            If Tv IsNot Nothing Then Tv.Syncing = False
        End Sub
        Private Sub SetDown(value As ItemCheckState)
            SetState(value)
            For Each Child As NLightUIItem In MyBase.Nodes
                Child.SetDown(value)
            Next
        End Sub
        Private Sub Recompute()
            If MyBase.Nodes.Count = 0 Then Return
            Dim AllOn = True, AllOff = True
            For Each Child As NLightUIItem In MyBase.Nodes
                If Child.State <> ItemCheckState.Checked Then AllOn = False
                If Child.State <> ItemCheckState.Unchecked Then AllOff = False
            Next
            SetState(If(AllOn, ItemCheckState.Checked, If(AllOff, ItemCheckState.Unchecked, ItemCheckState.Intermediate)))
        End Sub
        Public Shadows Property Selected As Boolean
            Get
                Return TreeView IsNot Nothing AndAlso TreeView.SelectedNode Is Me
            End Get
            Set(value As Boolean)
                If TreeView Is Nothing Then Return
                If value Then
                    TreeView.SelectedNode = Me
                ElseIf TreeView.SelectedNode Is Me Then
                    TreeView.SelectedNode = Nothing
                End If
            End Set
        End Property
    End Class

    <TypeConverter(GetType(NTreeNodeConverter))>
    Public Class NTreeNode
        Inherits NLightUIItem
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            MyBase.Text = text
        End Sub
        Public Shadows ReadOnly Property Nodes As NTreeNodeCollection
            Get
                Return New NTreeNodeCollection(MyBase.Nodes)
            End Get
        End Property
        Public Shadows ReadOnly Property Parent As NTreeNode
            Get
                Return TryCast(MyBase.Parent, NTreeNode)
            End Get
        End Property
    End Class

    ''' <summary>Makes a node from its text, as the forms' resources store the fixed root nodes.</summary>
    Public Class NTreeNodeConverter
        Inherits TypeConverter
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
            If TypeOf value Is String Then Return New NTreeNode(CStr(value))
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

    Public Class NTreeNodeCollection
        Implements IEnumerable
        Private ReadOnly Inner As TreeNodeCollection
        Friend Sub New(inner As TreeNodeCollection)
            Me.Inner = inner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As NTreeNode
            Get
                Return Inner(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Inner.Count
            End Get
        End Property
        Public Function Add(node As NTreeNode) As Integer
            Return Inner.Add(node)
        End Function
        Public Sub AddRange(nodes As NTreeNode())
            Inner.AddRange(nodes)
        End Sub
        Public Sub Clear()
            Inner.Clear()
        End Sub
        Public Sub Remove(node As NTreeNode)
            Inner.Remove(node)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Inner.GetEnumerator()
        End Function
    End Class

    Public Class NLightUIItemNotifyData
        Public Property Sender As Object
        Public Property NotifyCode As Integer
        Public Property Data As Integer
    End Class

    Public Delegate Sub NLightUIItemNotifyEventHandler(sender As Object, data As NLightUIItemNotifyData)

    ''' <summary>A tree with check boxes. A click on a node's box selects the node and raises ItemNotify
    ''' (NotifyCode 3, Data 2) at once; the tick itself changes after MouseUp, so MouseUp still
    ''' reads the state from before the click.</summary>
    Public Class NTreeViewEx
        Inherits TreeView
        Friend Syncing As Boolean
        Private Pending As NLightUIItem
        Public Property ItemCheckStyle As ItemCheckStyle
        Public Property TrackPressedState As Boolean
        Public Event ItemNotify As NLightUIItemNotifyEventHandler
        Public Sub New()
            CheckBoxes = True
        End Sub
        Public Shadows ReadOnly Property Nodes As NTreeNodeCollection
            Get
                Return New NTreeNodeCollection(MyBase.Nodes)
            End Get
        End Property
        Public ReadOnly Property SelectedNodes As NTreeNode()
            Get
                Dim Sel = TryCast(SelectedNode, NTreeNode)
                Return If(Sel Is Nothing, New NTreeNode() {}, New NTreeNode() {Sel})
            End Get
        End Property
        Public Sub ForceUpdate()
            Invalidate()
        End Sub
        Protected Overrides Sub OnBeforeCheck(e As TreeViewCancelEventArgs)
            ' Ticks are made by the nodes' CheckState alone.
            If Not Syncing Then e.Cancel = True
            MyBase.OnBeforeCheck(e)
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim Hit = HitTest(e.Location)
            Pending = Nothing
            If e.Button = MouseButtons.Left AndAlso TypeOf Hit.Node Is NLightUIItem AndAlso Hit.Location = TreeViewHitTestLocations.StateImage Then
                Pending = Hit.Node
                RaiseEvent ItemNotify(Me, New NLightUIItemNotifyData With {.Sender = Pending, .NotifyCode = 3, .Data = 2})
                CType(Pending, NLightUIItem).Selected = True
            End If
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Pending IsNot Nothing Then
                Pending.CheckState = If(Pending.CheckState = ItemCheckState.Checked, ItemCheckState.Unchecked, ItemCheckState.Checked)
                Pending = Nothing
            End If
        End Sub
    End Class

    ''' <summary>A panel with a clickable title bar that shows (Expanded) or hides (Collapsed) its controls.</summary>
    Public Class NExpander
        Inherits Panel
        Private Const HeaderHeight As Integer = 24
        Private ExpState As ExpanderState = ExpanderState.Expanded
        Private FullHeight As Integer
        Public Property Animate As Boolean
        Public Event StateChanged As EventHandler
        Public Sub New()
            Padding = New Padding(0, HeaderHeight, 0, 0)
            Width = 380
            FullHeight = Height
        End Sub
        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property
        Public Property State As ExpanderState
            Get
                Return ExpState
            End Get
            Set(value As ExpanderState)
                If value = ExpState Then Return
                ExpState = value
                MyBase.SetBoundsCore(Left, Top, Width, If(value = ExpanderState.Expanded, FullHeight, HeaderHeight), BoundsSpecified.Height)
                ' The bar places its expanders again at once, as Nevron's explorer bar does.
                If Parent IsNot Nothing Then Parent.PerformLayout()
                RaiseEvent StateChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            If (specified And BoundsSpecified.Height) <> 0 Then
                FullHeight = height
                If ExpState = ExpanderState.Collapsed Then height = HeaderHeight
            End If
            MyBase.SetBoundsCore(x, y, width, height, specified)
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim Bar As New Rectangle(0, 0, Width - 1, HeaderHeight - 1)
            e.Graphics.FillRectangle(SystemBrushes.ControlDark, Bar)
            TextRenderer.DrawText(e.Graphics, If(ExpState = ExpanderState.Expanded, "▾ ", "▸ ") & Text, Font, Bar, Color.White,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Y < HeaderHeight Then State = If(ExpState = ExpanderState.Expanded, ExpanderState.Collapsed, ExpanderState.Expanded)
        End Sub
    End Class

    ''' <summary>A scrolling column of expanders. Its first child is a fixed, empty header strip that
    ''' is not an expander.</summary>
    Public Class NExplorerBar
        Inherits FlowLayoutPanel
        Implements ISupportInitialize
        Public Sub New()
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
            AutoScroll = True
            Controls.Add(New Panel With {.Height = 0, .Width = 0, .Margin = New Padding(0)})
        End Sub
        Public Property ClientPadding As Nevron.UI.NPadding
            Get
                Return New Nevron.UI.NPadding(Padding.All)
            End Get
            Set(value As Nevron.UI.NPadding)
                Padding = New Padding(value.All)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub
    End Class

    Public Class NTooltipPart
        Public Property AutoSizeMask As Nevron.UI.AutoSizeMask
        Public Property ImageAlign As ContentAlignment
        Public Property TextAlign As ContentAlignment
        Public Property TreatAsOneEntity As Boolean
    End Class

    Public Class NTooltip
        Inherits ToolTip
        Public ReadOnly Property Content As New NTooltipPart
        Public ReadOnly Property Heading As New NTooltipPart
        Public Property HideDelay As Integer
            Get
                Return AutoPopDelay
            End Get
            Set(value As Integer)
                AutoPopDelay = value
            End Set
        End Property
        Public Property ShowDelay As Integer
            Get
                Return InitialDelay
            End Get
            Set(value As Integer)
                InitialDelay = value
            End Set
        End Property
    End Class

    Public Class NGalleryLabel
        Public Property Padding As Nevron.UI.NPadding
    End Class

    Public Class NGalleryItem
        Inherits Component
        Public ReadOnly Property Label As New NGalleryLabel
    End Class
End Namespace
