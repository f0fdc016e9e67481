''' <summary>
''' Declares the form class; this file defines no members or handlers for it.
''' </summary>
Public Class FrmHerrFacturaNVFormato

End Class
