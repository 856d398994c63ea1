Option Strict Off
Option Explicit On
Friend Class f76EstatisticaAcidDoencaNew
    Inherits VBLibrary.VB6Form
End Class
