' Searches every single-line text entity in the active AutoCAD drawing for a substring and lists
' the matching strings. The form is parented to the AutoCAD window, looking up the handle first if
' it is still zero. A search fills the shared selection set Sset, scans it while showing progress,
' and reports the number of hits. Choosing a listed string copies it into the second text box.
Namespace ELROVEX
Public Class Form8查找文字

    Private Sub Form8查找文字_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub Form8查找文字_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If AcadHwnd = 0 Then Call GetAcadApp()
        VBAPI.SetParent(Me.Handle.ToInt32, AcadHwnd)
        LabJd.Text = ""
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim s1 As String = TextBox1.Text.Trim
        Dim i As Long = 0
        Dim SsetCount As Long = 0
        Dim j As Long = 0
        Dim xArray(0) As Short
        Dim fArray(0) As Object
        ' From here on, any failing statement is skipped and execution goes on, so a failed
        ' selection just yields an empty or partial list.
        On Error Resume Next
        Call ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Call Module2选择集.Cjxzj()
        Sset.Clear()
        ' Filter group code 0 is the DXF entity type, so only "Text" entities are selected from
        ' the whole drawing.
        xArray(0) = 0
        fArray(0) = "Text"
        Sset.Select(AutoCAD.AcSelect.acSelectionSetAll, , , xArray, fArray)
        SsetCount = Sset.Count
        ' The button stays disabled during the scan because DoEvents lets further clicks arrive
        ' mid-loop.
        Button1.Enabled = False
        ListBox1.Items.Clear()
        For i = 0 To Sset.Count - 1
            TextObj = Sset.Item(i)
            ' InStr returns 0 when there is no match; an empty search string matches every text.
            If InStr(TextObj.TextString, s1) > 0 Then
                ListBox1.Items.Add(TextObj.TextString)
                j += 1
            End If
            VBAPI.DoEvents()
            ' The progress count is zero-based, so it ends at Count-1 of Count before the final
            ' total replaces it.
            LabJd.Text = CStr(i) & "/" & CStr(SsetCount)
        Next
        Button1.Enabled = True
        LabJd.Text = "找到" & CStr(j) & "个"
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        TextBox2.Text = ListBox1.Text
    End Sub
End Class
End Namespace
