Namespace ELROVEX
''' <summary>
''' Module1 creates this window; no part of the program shows it.
''' </summary>
Public Class Form18木工翻样下料工具
    Inherits System.Windows.Forms.Form
End Class
End Namespace
