Option Strict Off
Option Explicit On
Friend Class f77HeadcountNv
    Inherits VBLibrary.VB6Form
End Class
