Namespace ELROVEX
Public Class Form1ToolBox
    Inherits System.Windows.Forms.Form
End Class
End Namespace
