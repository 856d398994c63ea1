Option Strict Off
Option Explicit On
Friend Class f76GrafFinanceiro
    Inherits VBLibrary.VB6Form
End Class
