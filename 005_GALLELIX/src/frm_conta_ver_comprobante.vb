''' <summary>
''' Declares a public class whose body defines no members or behavior.
''' </summary>
Public Class frm_conta_ver_comprobante

End Class
