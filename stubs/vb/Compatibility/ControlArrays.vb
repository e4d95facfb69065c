' Stand-in for the control arrays of Microsoft.VisualBasic.Compatibility.VB6 (Microsoft.VisualBasic.Compatibility.dll,
' the VB6 upgrade support library, which can't be had here): a form's designer gives each member control its
' index with SetIndex; the array hands out its members by index (Item, Count, Load) and raises the events of
' every member with the member as sender, so that a handler finds the index with GetIndex(sender).
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public MustInherit Class BaseControlArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly parIndex As New SortedDictionary(Of Short, Object)
        Private ReadOnly index As New Dictionary(Of Object, Short)

        Protected Sub New(ByVal Container As IContainer)
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        Public Function GetIndex(ByVal o As Object) As Short
            Dim i As Short
            If o Is Nothing OrElse Not index.TryGetValue(o, i) Then Throw New ArgumentException("The object is not a member of this control array.")
            Return i
        End Function

        Protected Sub SetIndexBase(ByVal o As Object, ByVal Index As Short)
            Dim ancien As Short
            If Me.index.TryGetValue(o, ancien) Then
                parIndex.Remove(ancien)
            Else
                HookUpEvents(o)
            End If
            parIndex(Index) = o
            Me.index(o) = Index
        End Sub

        Protected Function BaseGetItem(ByVal Index As Short) As Object
            Dim o As Object = Nothing
            If Not parIndex.TryGetValue(Index, o) Then Throw New IndexOutOfRangeException("Control array element " & Index & " doesn't exist.")
            Return o
        End Function

        ''' <summary>The number of members (VB6 arrays run from 0, so the last index is Count() - 1).</summary>
        Public Function Count() As Short
            Return CShort(parIndex.Count)
        End Function

        ''' <summary>The members in index order.</summary>
        Protected ReadOnly Property Membres() As ICollection(Of Object)
            Get
                Return parIndex.Values
            End Get
        End Property

        ''' <summary>Routes the member's events to the array's events.</summary>
        Protected MustOverride Sub HookUpEvents(ByVal o As Object)

        ''' <summary>
        ''' Empty in this stub, and SetIndexBase wires a member's events the first time it meets the
        ''' member, whatever the init state; the library instead holds back the wiring of
        ''' designer-set members until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray

        Public Event Click As System.EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As Button
            Get
                Return CType(BaseGetItem(Index), Button)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As Button, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As Button = CType(o, Button)
            AddHandler c.Click, Sub(sender, args) RaiseEvent Click(sender, args)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits BaseControlArray

        Public Event CheckStateChanged As System.EventHandler
        Public Event Click As System.EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As CheckBox
            Get
                Return CType(BaseGetItem(Index), CheckBox)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As CheckBox, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As CheckBox = CType(o, CheckBox)
            AddHandler c.CheckStateChanged, Sub(sender, args) RaiseEvent CheckStateChanged(sender, args)
            AddHandler c.Click, Sub(sender, args) RaiseEvent Click(sender, args)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits BaseControlArray

        Public Event SelectedIndexChanged As System.EventHandler
        Public Event DropDownClosed As System.EventHandler
        Public Event KeyUp As System.Windows.Forms.KeyEventHandler
        Public Event Leave As System.EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As ComboBox
            Get
                Return CType(BaseGetItem(Index), ComboBox)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As ComboBox, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As ComboBox = CType(o, ComboBox)
            AddHandler c.SelectedIndexChanged, Sub(sender, args) RaiseEvent SelectedIndexChanged(sender, args)
            AddHandler c.DropDownClosed, Sub(sender, args) RaiseEvent DropDownClosed(sender, args)
            AddHandler c.KeyUp, Sub(sender, args) RaiseEvent KeyUp(sender, args)
            AddHandler c.Leave, Sub(sender, args) RaiseEvent Leave(sender, args)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits BaseControlArray


        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As GroupBox
            Get
                Return CType(BaseGetItem(Index), GroupBox)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As GroupBox, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray

        Public Event Click As System.EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As Label
            Get
                Return CType(BaseGetItem(Index), Label)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As Label, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As Label = CType(o, Label)
            AddHandler c.Click, Sub(sender, args) RaiseEvent Click(sender, args)
        End Sub
    End Class

    Public Class PanelArray
        Inherits BaseControlArray

        Public Event MouseDown As System.Windows.Forms.MouseEventHandler
        Public Event MouseUp As System.Windows.Forms.MouseEventHandler
        Public Event MouseMove As System.Windows.Forms.MouseEventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As Panel
            Get
                Return CType(BaseGetItem(Index), Panel)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As Panel, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As Panel = CType(o, Panel)
            AddHandler c.MouseDown, Sub(sender, args) RaiseEvent MouseDown(sender, args)
            AddHandler c.MouseUp, Sub(sender, args) RaiseEvent MouseUp(sender, args)
            AddHandler c.MouseMove, Sub(sender, args) RaiseEvent MouseMove(sender, args)
        End Sub
    End Class

    Public Class PictureBoxArray
        Inherits BaseControlArray

        Public Event Click As System.EventHandler
        Public Event DoubleClick As System.EventHandler
        Public Event MouseEnter As System.EventHandler
        Public Event MouseLeave As System.EventHandler
        Public Event MouseHover As System.EventHandler
        Public Event MouseMove As System.Windows.Forms.MouseEventHandler
        Public Event MouseDown As System.Windows.Forms.MouseEventHandler
        Public Event Paint As System.Windows.Forms.PaintEventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As PictureBox
            Get
                Return CType(BaseGetItem(Index), PictureBox)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As PictureBox, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As PictureBox = CType(o, PictureBox)
            AddHandler c.Click, Sub(sender, args) RaiseEvent Click(sender, args)
            AddHandler c.DoubleClick, Sub(sender, args) RaiseEvent DoubleClick(sender, args)
            AddHandler c.MouseEnter, Sub(sender, args) RaiseEvent MouseEnter(sender, args)
            AddHandler c.MouseLeave, Sub(sender, args) RaiseEvent MouseLeave(sender, args)
            AddHandler c.MouseHover, Sub(sender, args) RaiseEvent MouseHover(sender, args)
            AddHandler c.MouseMove, Sub(sender, args) RaiseEvent MouseMove(sender, args)
            AddHandler c.MouseDown, Sub(sender, args) RaiseEvent MouseDown(sender, args)
            AddHandler c.Paint, Sub(sender, args) RaiseEvent Paint(sender, args)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits BaseControlArray

        Public Event CheckedChanged As System.EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As RadioButton
            Get
                Return CType(BaseGetItem(Index), RadioButton)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As RadioButton, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As RadioButton = CType(o, RadioButton)
            AddHandler c.CheckedChanged, Sub(sender, args) RaiseEvent CheckedChanged(sender, args)
        End Sub
    End Class

    Public Class RichTextBoxArray
        Inherits BaseControlArray

        Public Event TextChanged As System.EventHandler
        Public Event Click As System.EventHandler
        Public Event DoubleClick As System.EventHandler
        Public Event Enter As System.EventHandler
        Public Event Leave As System.EventHandler
        Public Event ReadOnlyChanged As System.EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As RichTextBox
            Get
                Return CType(BaseGetItem(Index), RichTextBox)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As RichTextBox, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As RichTextBox = CType(o, RichTextBox)
            AddHandler c.TextChanged, Sub(sender, args) RaiseEvent TextChanged(sender, args)
            AddHandler c.Click, Sub(sender, args) RaiseEvent Click(sender, args)
            AddHandler c.DoubleClick, Sub(sender, args) RaiseEvent DoubleClick(sender, args)
            AddHandler c.Enter, Sub(sender, args) RaiseEvent Enter(sender, args)
            AddHandler c.Leave, Sub(sender, args) RaiseEvent Leave(sender, args)
            AddHandler c.ReadOnlyChanged, Sub(sender, args) RaiseEvent ReadOnlyChanged(sender, args)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray

        Public Event TextChanged As System.EventHandler
        Public Event DoubleClick As System.EventHandler
        Public Event Enter As System.EventHandler
        Public Event Leave As System.EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As TextBox
            Get
                Return CType(BaseGetItem(Index), TextBox)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As TextBox, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As TextBox = CType(o, TextBox)
            AddHandler c.TextChanged, Sub(sender, args) RaiseEvent TextChanged(sender, args)
            AddHandler c.DoubleClick, Sub(sender, args) RaiseEvent DoubleClick(sender, args)
            AddHandler c.Enter, Sub(sender, args) RaiseEvent Enter(sender, args)
            AddHandler c.Leave, Sub(sender, args) RaiseEvent Leave(sender, args)
        End Sub
    End Class

    Public Class ToolStripMenuItemArray
        Inherits BaseControlArray

        Public Event Click As System.EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As ToolStripMenuItem
            Get
                Return CType(BaseGetItem(Index), ToolStripMenuItem)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As ToolStripMenuItem, ByVal Index As Short)
            SetIndexBase(o, Index)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Object)
            Dim c As ToolStripMenuItem = CType(o, ToolStripMenuItem)
            AddHandler c.Click, Sub(sender, args) RaiseEvent Click(sender, args)
        End Sub

        ''' <summary>Creates member Index as VB6's Load did: a copy of the lowest member, placed in the
        ''' same menu after the last member.</summary>
        Public Sub Load(ByVal Index As Short)
            Dim modele As ToolStripMenuItem = CType(Membres.First(), ToolStripMenuItem)
            Dim dernier As ToolStripMenuItem = CType(Membres.Last(), ToolStripMenuItem)
            Dim nouveau As New ToolStripMenuItem(modele.Text, modele.Image)
            nouveau.Enabled = modele.Enabled
            nouveau.Font = modele.Font
            Dim parent As ToolStrip = If(dernier.Owner, dernier.GetCurrentParent())
            If parent IsNot Nothing Then parent.Items.Insert(parent.Items.IndexOf(dernier) + 1, nouveau)
            SetIndex(nouveau, Index)
        End Sub
    End Class

End Namespace
