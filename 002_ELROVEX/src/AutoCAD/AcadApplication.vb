Imports System.Runtime.InteropServices

Namespace AutoCAD
''' <summary>
''' AutoCAD 应用程序. CoClass lets New create it; AcadApplicationClass stands for the registered class.
''' </summary>
<CoClass(GetType(AcadApplicationClass))> _
Public Interface AcadApplication
    Inherits IAcadApplication
End Interface

''' <summary>
''' The application class that AutoCAD registers; only AutoCAD creates it, the program attaches to it.
''' </summary>
Public Class AcadApplicationClass
End Class
End Namespace
