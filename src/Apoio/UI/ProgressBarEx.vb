Imports System.ComponentModel

Namespace Global.Apoio.UI

    ''' <summary>
    ''' Barra de progresso com a borda que o designer escolhe (BorderStyle) e que aceita o
    ''' BeginInit/EndInit que o designer lhe faz.
    ''' </summary>
    Public Class ProgressBarEx
        Inherits ProgressBar
        Implements ISupportInitialize

        ''' <summary>
        ''' Win32 window style for a thin one-pixel border. It is set when BorderStyle is
        ''' FixedSingle.
        ''' </summary>
        Private Const WS_BORDER As Integer = &H800000
        ''' <summary>
        ''' Win32 extended style for the sunken 3D edge. It is set when BorderStyle is Fixed3D.
        ''' </summary>
        Private Const WS_EX_CLIENTEDGE As Integer = &H200

        Private mBorda As BorderStyle = BorderStyle.None

        <DefaultValue(GetType(BorderStyle), "None")>
        Public Property BorderStyle As BorderStyle
            Get
                Return mBorda
            End Get
            Set(ByVal value As BorderStyle)
                If mBorda <> value Then
                    mBorda = value
                    ' UpdateStyles makes the window read CreateParams again, so the new border
                    ' shows without rebuilding the control. Setting the same value skips this.
                    UpdateStyles()
                End If
            End Set
        End Property

        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Dim cp As CreateParams = MyBase.CreateParams
                ' Both border bits are cleared first, so switching between FixedSingle, Fixed3D
                ' and None never leaves the previous border behind. None adds nothing back.
                cp.Style = cp.Style And Not WS_BORDER
                cp.ExStyle = cp.ExStyle And Not WS_EX_CLIENTEDGE
                Select Case mBorda
                    Case BorderStyle.FixedSingle
                        cp.Style = cp.Style Or WS_BORDER
                    Case BorderStyle.Fixed3D
                        cp.ExStyle = cp.ExStyle Or WS_EX_CLIENTEDGE
                End Select
                Return cp
            End Get
        End Property

        ''' <summary>
        ''' Empty: the designer's BeginInit and EndInit calls are accepted and change nothing.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
