''' <summary>What every document window does with its document.</summary>
Public Interface MFB
    Sub habilitarDeshabilitarCaptura()
    Sub Nuevo()
    Sub Aprobar()
    Sub Copiar()
    Sub imprimirDocumento()
    Sub Rechazar()
    Function ValidaCampos() As Integer
    Function actualizacionDeDocumento() As Boolean
    Sub EnlazarControles()
End Interface
