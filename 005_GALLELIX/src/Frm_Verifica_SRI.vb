''' <summary>
''' Declares an empty public class with no members, state or logic.
''' </summary>
Public Class Frm_Verifica_SRI

End Class
