Namespace Global.Modulos

    ''' <summary>
    ''' ToolStrip that takes the focus when it is activated by a mouse click.
    ''' </summary>
    <DebuggerStepThrough()>
    Public Class ToolStripEx
        Inherits ToolStrip

        ''' <summary>
        ''' Creates ToolStrip.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates ToolStrip with items.
        ''' </summary>
        ''' <param name="items">The items to add to the ToolStripEx</param>
        Public Sub New(ByVal ParamArray items As ToolStripItem())
            MyBase.New(items)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_MOUSEACTIVATE As Integer = &H21
            ' On a mouse activation the strip takes focus unless it already has it. The message is
            ' still passed to the base class, so the click is handled as usual.
            If (m.Msg = WM_MOUSEACTIVATE) AndAlso CanFocus AndAlso Not Focused Then Focus()
            MyBase.WndProc(m)
        End Sub

    End Class

End Namespace
