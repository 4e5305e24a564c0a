Namespace ELROVEX
Public Class Form9修改公式
    Inherits System.Windows.Forms.Form
End Class
End Namespace
