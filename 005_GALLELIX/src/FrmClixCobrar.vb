''' <summary>
''' Form class whose body is empty: no fields, handlers or methods.
''' </summary>
Public Class FrmClixCobrar

End Class
