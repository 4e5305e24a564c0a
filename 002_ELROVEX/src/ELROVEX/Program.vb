Namespace ELROVEX
''' <summary>
''' 程序入口：显示登录窗口，然后运行消息循环。登录窗口关闭时只隐藏，程序随 AutoCAD 一直运行。
''' </summary>
Module Program
    Sub Main()
        FormLog.Show()
        Application.Run()
    End Sub
End Module
End Namespace
