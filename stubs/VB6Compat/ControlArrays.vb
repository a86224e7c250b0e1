' Stands in for the control arrays of the Visual Basic 6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6): the designer adds each control with
' SetIndex, the form reads them back by index and handles their events on the array
' (the sender is the control that raised the event).
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public MustInherit Class BaseControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize, IEnumerable

        Private ReadOnly m_Controls As New SortedDictionary(Of Short, T)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            Me.New()
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            Dim OldIndex As Short = GetIndex(o)
            If OldIndex >= 0 Then
                m_Controls.Remove(OldIndex)
            Else
                HookUpControl(o)
            End If
            m_Controls(Index) = o
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            For Each kv As KeyValuePair(Of Short, T) In m_Controls
                If kv.Value Is o Then Return kv.Key
            Next
            Return -1
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return m_Controls(Index)
            End Get
        End Property

        Public ReadOnly Property Count() As Short
            Get
                Return CShort(m_Controls.Count)
            End Get
        End Property

        Public Function LBound() As Short
            For Each k As Short In m_Controls.Keys
                Return k
            Next
            Return 0
        End Function

        Public Function UBound() As Short
            Dim Last As Short = -1
            For Each k As Short In m_Controls.Keys
                Last = k
            Next
            Return Last
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New List(Of T)(m_Controls.Values).GetEnumerator()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Routes the events of a control added to the array to the array's own events.
        Protected MustOverride Sub HookUpControl(ByVal o As T)
    End Class

    Public Class RadioButtonArray
        Inherits BaseControlArray(Of RadioButton)

        Public Event CheckedChanged As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpControl(ByVal o As RadioButton)
            AddHandler o.CheckedChanged, Sub(s, e) RaiseEvent CheckedChanged(s, e)
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        ''' <summary>
        ''' This stub relays no events, so its LabelArray raises nothing. The library's LabelArray
        ''' raises the labels' events, such as Click.
        ''' </summary>
        Protected Overrides Sub HookUpControl(ByVal o As Label)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)

        Public Event TextChanged As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpControl(ByVal o As TextBox)
            AddHandler o.TextChanged, Sub(s, e) RaiseEvent TextChanged(s, e)
        End Sub
    End Class

    Public Class PanelArray
        Inherits BaseControlArray(Of Panel)

        Public Event Resize As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpControl(ByVal o As Panel)
            AddHandler o.Resize, Sub(s, e) RaiseEvent Resize(s, e)
        End Sub
    End Class

    Public Class PictureBoxArray
        Inherits BaseControlArray(Of PictureBox)

        Public Event Click As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event Paint As PaintEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        ''' <summary>
        ''' This stub relays only these five events. The library's PictureBoxArray also raises the
        ''' picture boxes' other events, such as DoubleClick.
        ''' </summary>
        Protected Overrides Sub HookUpControl(ByVal o As PictureBox)
            AddHandler o.Click, Sub(s, e) RaiseEvent Click(s, e)
            AddHandler o.MouseDown, Sub(s, e) RaiseEvent MouseDown(s, e)
            AddHandler o.MouseMove, Sub(s, e) RaiseEvent MouseMove(s, e)
            AddHandler o.MouseUp, Sub(s, e) RaiseEvent MouseUp(s, e)
            AddHandler o.Paint, Sub(s, e) RaiseEvent Paint(s, e)
        End Sub
    End Class

End Namespace
