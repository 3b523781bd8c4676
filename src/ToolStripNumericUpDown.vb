Option Strict On

''' <summary>
''' Hosts a NumericUpDown inside a ToolStrip and exposes its value and limits as Integer.
''' </summary>
Public Class ToolStripNumericUpDown
    Inherits ToolStripControlHost

    '' Call the base constructor passing in a NumericUpDown instance.
    Public Sub New()
        MyBase.New(New NumericUpDown())
    End Sub

    Public ReadOnly Property NumericUpDownControl() As NumericUpDown
        Get
            Return CType(Control, NumericUpDown)
        End Get
    End Property

    '' Expose the Value property.
    Friend Property Value() As Integer
        Get
            Debug.Assert(NumericUpDownControl IsNot Nothing, "Numeric Up Down Control is nothing!", "")
            ' Convert.ToInt32 rounds a fractional Decimal to the nearest even integer, so with
            ' decimal places shown 2.5 reads as 2.
            Return Convert.ToInt32(NumericUpDownControl.Value)
        End Get
        Set(ByVal value As Integer)
            ' The hosted control rejects a value outside Minimum..Maximum with an exception, so
            ' set the limits before the value.
            NumericUpDownControl.Value = value
        End Set
    End Property

    '' Expose the Minimum property.
    Friend Property Minimum() As Integer
        Get
            Return Convert.ToInt32(NumericUpDownControl.Minimum)
        End Get
        Set(ByVal value As Integer)
            NumericUpDownControl.Minimum = value
        End Set
    End Property

    '' Expose the Maximum property.
    Friend Property Maximum() As Integer
        Get
            Return Convert.ToInt32(NumericUpDownControl.Maximum)
        End Get
        Set(ByVal value As Integer)
            NumericUpDownControl.Maximum = value
        End Set
    End Property

    '' Subscribe and unsubscribe the control events you wish to expose.
    Protected Overrides Sub OnSubscribeControlEvents(ByVal c As Control)
        MyBase.OnSubscribeControlEvents(c)

        '' Cast the control to a NumericUpDown control.
        Dim nud As NumericUpDown = DirectCast(c, NumericUpDown)

        '' Add event handlers for events you wish to expose wrapping the events raised
        '' by the control.
        AddHandler nud.ValueChanged, AddressOf HandleValueChanged
    End Sub
    Protected Overrides Sub OnUnsubscribeControlEvents(ByVal c As Control)
        MyBase.OnUnsubscribeControlEvents(c)

        '' Cast the control to a NumericUpDown control.
        Dim nud As NumericUpDown = DirectCast(c, NumericUpDown)

        '' Remove event handlers for events you wish to expose wrapping the events raised
        '' by the control.
        RemoveHandler nud.ValueChanged, AddressOf HandleValueChanged
    End Sub

    '' Declare the events.
    Public Event ValueChanged As EventHandler

    '' Raise the events.
    Private Sub HandleValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender is replaced with this item, so handlers see the tool strip item rather than
        ' the hosted control.
        RaiseEvent ValueChanged(Me, e)
    End Sub
End Class
