Imports ADODB


''' <summary>
''' Module fields are shared app-wide; each String stays Nothing until assigned, so check before
''' use.
''' </summary>
Module Mdlprincipal

    ''' <summary>
    ''' The As String clause types all four names.
    ''' </summary>
    Public ODBCUID, ODBCCLAVE, UNIDADoRED, FORMATF As String
    Public tipobase, CLAVECOMPROBACION As String  'ASIGNA EL TIPO DE BASE DE DATOS QUE TRABAJARA EL MODULO ACTUAL
    Public sigfech As String
    Public NombreCONEXION As String
    Public NombreBD As String
    Public contraseñabd As String
    Public CodigoSeleccionado As String
    Public DescripcionSeleccionado As String
    Public usuario As String
    Public localored As String
    Public PASADO As Long, cadenaucase As String
End Module
