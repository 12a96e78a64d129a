' Holds the ModeAtualizar enum; the private constructor prevents creating instances.
Namespace Lanvevio
Public NotInheritable Class VariaveisPublicas

    Private Sub New()
    End Sub

    Enum ModeAtualizar
        ModoIncluir
        ModeEditar
        ModeNenhum
    End Enum
End Class
End Namespace
