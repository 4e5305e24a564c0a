''' <summary>
''' Shows the login window after clearing AcadHwnd, then checks that it is visible, that AcadHwnd
''' now holds the AutoCAD application's HWND32, that Thisdrawing is its active document, and the
''' application's ProgId.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheLoginWindowConnectedToAutoCAD()
        AcadHwnd = 0
        Dim login As New FormLogIn
        login.Show()
        Assert.True(login.Visible)
        Assert.NotEqual(0, AcadHwnd)
        Assert.Equal(AcadApp.HWND32, AcadHwnd)
        Assert.Same(AcadApp.ActiveDocument, Thisdrawing)
        Assert.Equal("AutoCAD.Application.19", CType(AcadApp.GetType().GetCustomAttributes(GetType(System.Runtime.InteropServices.ProgIdAttribute), False)(0), System.Runtime.InteropServices.ProgIdAttribute).Value)
        login.Dispose()
    End Sub
End Class
