<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a fresh drawing in the AutoCAD stand-in, connected as GetAcadApp connects it, the
''' user's answers to its prompts, and what it printed.
''' </summary>
Public Module Cad
    ''' <summary>
    ''' Loads the drawing (one entity per line) into a new stand-in instance and returns what it prints.
    ''' </summary>
    Public Function OpenDrawing(ParamArray lines() As String) As StringWriter
        Dim drawing As String = Path.GetTempFileName()
        File.WriteAllLines(drawing, lines)
        Environment.SetEnvironmentVariable("ACAD_DRAWING", drawing)
        AcadApp = CreateObject(AcAppNo)
        Thisdrawing = AcadApp.ActiveDocument
        AcadHwnd = AcadApp.HWND32
        Dim printed As New StringWriter
        Console.SetOut(printed)
        Return printed
    End Function

    ''' <summary>
    ''' The user's answers, one line each.
    ''' </summary>
    Public Sub Answer(ParamArray lines() As String)
        Console.SetIn(New StringReader(String.Join(vbLf, lines) & vbLf))
    End Sub

    ''' <summary>
    ''' Clicks the control as the user would: its Click handlers run (a link label: its first link is
    ''' clicked). Each message box the click shows is closed; returns how many there were.
    ''' </summary>
    Public Function Click(control As Control) As Integer
        Dim boxes As Integer
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                        box.Close()
                                        boxes += 1
                                    Next
                                End Sub
        closer.Start()
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        If TypeOf control Is LinkLabel Then
            GetType(LinkLabel).GetMethod("OnLinkClicked", flags).Invoke(control, {New LinkLabelLinkClickedEventArgs(CType(control, LinkLabel).Links(0))})
        Else
            GetType(Control).GetMethod("OnClick", flags).Invoke(control, {EventArgs.Empty})
        End If
        closer.Dispose()
        Return boxes
    End Function

    ''' <summary>
    ''' The entities in model space, in drawing order.
    ''' </summary>
    Public Function Entities() As List(Of AutoCAD.AcadEntity)
        Return Enumerable.Range(0, Thisdrawing.ModelSpace.Count).Select(Function(index) Thisdrawing.ModelSpace.Item(index)).ToList()
    End Function

    ''' <summary>
    ''' The texts in model space, in drawing order.
    ''' </summary>
    Public Function Texts() As List(Of AutoCAD.AcadText)
        Return Entities().Where(Function(ent) ent.ObjectName = "AcDbText").Cast(Of AutoCAD.AcadText)().ToList()
    End Function
End Module
