' Stand-in for the SKGL key-validation library, which no package registry serves.
' It is a licence check: it refuses every key (IsValid is always False) and makes none.
Namespace Global.SKGL

    Public Class Validate

        Public Property secretPhase As String
        Public Property Key As String

        Public ReadOnly Property IsValid As Boolean
            Get
                Return False
            End Get
        End Property

    End Class

End Namespace
