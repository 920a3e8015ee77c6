Namespace Global.Modulos

    ''' <summary>
    ''' MenuStrip that takes the focus when it is activated by a mouse click (as ToolStripEx).
    ''' </summary>
    <DebuggerStepThrough()>
    Public Class MenuStripEx
        Inherits MenuStrip

        Public Sub New()
            MyBase.New()
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_MOUSEACTIVATE As Integer = &H21
            If (m.Msg = WM_MOUSEACTIVATE) AndAlso CanFocus AndAlso Not Focused Then Focus()
            MyBase.WndProc(m)
        End Sub

    End Class

End Namespace
