' Stand-in for ADODB written for this project: a binary Stream loaded from a file.
Namespace ADODB

    Public Class Stream

        Private _dados As Byte()
        Private _posicao As Integer

        Public Property Type As StreamTypeEnum = StreamTypeEnum.adTypeText

        Public Sub Open(Optional Source As Object = Nothing, Optional Mode As Integer = 0, Optional Options As Integer = -1, Optional UserName As String = "", Optional Password As String = "")
            ' Source, Mode, Options and the credentials are ignored and the stream always opens
            ' empty, where ADO can open it on a given Source.
            _dados = New Byte() {}
            _posicao = 0
        End Sub

        Public Sub LoadFromFile(FileName As String)
            If _dados Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            _dados = IO.File.ReadAllBytes(FileName)
            _posicao = 0
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(_dados Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public Sub Close()
            _dados = Nothing
            _posicao = 0
        End Sub

        ' Reads NumBytes bytes (all that is left when -1) from the current position.
        Public Function Read(Optional NumBytes As Integer = -1) As Object
            If _dados Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            If Type <> StreamTypeEnum.adTypeBinary Then Throw New InvalidOperationException("Operation is not allowed in this context.")
            Dim n = _dados.Length - _posicao
            If NumBytes >= 0 AndAlso NumBytes < n Then n = NumBytes
            Dim parte(n - 1) As Byte
            Array.Copy(_dados, _posicao, parte, 0, n)
            _posicao += n
            Return parte
        End Function

    End Class

End Namespace
