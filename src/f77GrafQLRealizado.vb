Option Strict Off
Option Explicit On
Friend Class f77GrafQLRealizado
    Inherits VBLibrary.VB6Form
End Class
