''' <summary>
''' Has no members of its own; the class body is empty.
''' </summary>
Public Class FrmContaActivosDeprecia

End Class
