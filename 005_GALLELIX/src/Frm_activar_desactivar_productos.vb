''' <summary>
''' Declares an empty public class, so it holds no data and runs nothing.
''' </summary>
Public Class Frm_activar_desactivar_productos

End Class
