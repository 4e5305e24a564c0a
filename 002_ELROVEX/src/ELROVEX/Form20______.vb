Namespace ELROVEX
''' <summary>
''' Module1 creates this window; no part of the program shows it.
''' </summary>
Public Class Form20二次结构计算
    Inherits System.Windows.Forms.Form
End Class
End Namespace
