' Stand-in for the control arrays of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
' which is not to be had here. It holds only what the program calls: New(container), SetIndex, GetIndex,
' the default Item(index), Load(index), and the events that the program's Handles clauses name, raised
' with the element as sender.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VB6

    Public MustInherit Class BaseControlArray(Of T As Component)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mItems As New SortedDictionary(Of Short, T)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal item As T, ByVal index As Short)
            mItems(index) = item
            HookUp(item)
        End Sub

        Public Function GetIndex(ByVal item As T) As Short
            For Each kv In mItems
                If kv.Value Is item Then Return kv.Key
            Next
            Return -1
        End Function

        Default Public ReadOnly Property Item(ByVal index As Short) As T
            Get
                Return mItems(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        'Creates the element index as a copy of the element with the lowest index (VB6 Load statement)
        Public Sub Load(ByVal index As Short)
            If mItems.ContainsKey(index) Then Return
            Dim lFirst As T = mItems.Values.First()
            Dim lNew As T = CType(Activator.CreateInstance(GetType(T)), T)
            If TypeOf lFirst Is Control Then
                Dim lcFirst As Control = CType(CObj(lFirst), Control)
                Dim lcNew As Control = CType(CObj(lNew), Control)
                lcNew.Size = lcFirst.Size
                lcNew.Location = lcFirst.Location
                lcNew.Font = lcFirst.Font
                lcNew.ForeColor = lcFirst.ForeColor
                lcNew.BackColor = lcFirst.BackColor
                lcNew.Text = lcFirst.Text
                lcNew.Cursor = lcFirst.Cursor
                lcNew.Anchor = lcFirst.Anchor
                lcNew.Name = Text.RegularExpressions.Regex.Replace(lcFirst.Name, "_\d+$", "") & "_" & index
                lcNew.Visible = False
                If lcFirst.Parent IsNot Nothing Then lcFirst.Parent.Controls.Add(lcNew)
            End If
            SetIndex(lNew, index)
        End Sub

        ''' <summary>
        ''' Each array in this stub forwards only the few events its own HookUp subscribes to, while
        ''' the compatibility library's arrays also raise the element's other events, such as
        ''' DoubleClick or MouseMove on a label, with the element as sender.
        ''' </summary>
        Protected MustOverride Sub HookUp(ByVal item As T)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Event Click As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        Protected Overrides Sub HookUp(ByVal item As Label)
            AddHandler item.Click, Sub(s, e) RaiseEvent Click(s, e)
            AddHandler item.MouseDown, Sub(s, e) RaiseEvent MouseDown(s, e)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray(Of Button)
        Public Event Click As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        Protected Overrides Sub HookUp(ByVal item As Button)
            AddHandler item.Click, Sub(s, e) RaiseEvent Click(s, e)
            AddHandler item.MouseDown, Sub(s, e) RaiseEvent MouseDown(s, e)
        End Sub
    End Class

    Public Class PictureBoxArray
        Inherits BaseControlArray(Of PictureBox)
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event Paint As PaintEventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        Protected Overrides Sub HookUp(ByVal item As PictureBox)
            AddHandler item.Click, Sub(s, e) RaiseEvent Click(s, e)
            AddHandler item.DoubleClick, Sub(s, e) RaiseEvent DoubleClick(s, e)
            AddHandler item.MouseDown, Sub(s, e) RaiseEvent MouseDown(s, e)
            AddHandler item.MouseMove, Sub(s, e) RaiseEvent MouseMove(s, e)
            AddHandler item.MouseUp, Sub(s, e) RaiseEvent MouseUp(s, e)
            AddHandler item.Paint, Sub(s, e) RaiseEvent Paint(s, e)
        End Sub
    End Class

    Public Class VScrollBarArray
        Inherits BaseControlArray(Of VScrollBar)
        Public Event ValueChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        Protected Overrides Sub HookUp(ByVal item As VScrollBar)
            AddHandler item.ValueChanged, Sub(s, e) RaiseEvent ValueChanged(s, e)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        ''' <summary>
        ''' This stub forwards no event from its text boxes, unlike the compatibility library's
        ''' TextBoxArray, which raises the text box events such as TextChanged and KeyPress with the
        ''' element as sender.
        ''' </summary>
        Protected Overrides Sub HookUp(ByVal item As TextBox)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits BaseControlArray(Of RadioButton)
        Public Event CheckedChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        Protected Overrides Sub HookUp(ByVal item As RadioButton)
            AddHandler item.CheckedChanged, Sub(s, e) RaiseEvent CheckedChanged(s, e)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits BaseControlArray(Of CheckBox)
        Public Event CheckStateChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        Protected Overrides Sub HookUp(ByVal item As CheckBox)
            AddHandler item.CheckStateChanged, Sub(s, e) RaiseEvent CheckStateChanged(s, e)
        End Sub
    End Class

    Public Class MenuItemArray
        Inherits BaseControlArray(Of ToolStripMenuItem)
        Public Event Click As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        Protected Overrides Sub HookUp(ByVal item As ToolStripMenuItem)
            AddHandler item.Click, Sub(s, e) RaiseEvent Click(s, e)
        End Sub
    End Class

End Namespace
