Namespace ELROVEX
Public Class Form10立方ToolBox
    Inherits System.Windows.Forms.Form
End Class
End Namespace
