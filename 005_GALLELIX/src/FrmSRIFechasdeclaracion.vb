''' <summary>
''' Declares a public class whose body defines no fields, properties or methods.
''' </summary>
Public Class FrmSRIFechasdeclaracion

End Class
