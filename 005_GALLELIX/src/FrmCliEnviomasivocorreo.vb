''' <summary>
''' Form class with an empty body: no state, no handlers, no methods.
''' </summary>
Public Class FrmCliEnviomasivocorreo

End Class
