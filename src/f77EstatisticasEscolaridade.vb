Option Strict Off
Option Explicit On
Friend Class f77EstatisticasEscolaridade
    Inherits VBLibrary.VB6Form
End Class
