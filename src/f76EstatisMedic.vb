Option Strict Off
Option Explicit On
Friend Class f76EstatisMedic
    Inherits VBLibrary.VB6Form
End Class
