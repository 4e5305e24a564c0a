' Drives a running AutoCAD instance through its COM object model for a construction-quantity
' toolbox: it switches and locks layers, writes area and volume labels inside polylines, splits
' polylines into segments, flattens 3D entities, patches text, groups text into blocks and builds
' CSV text of quantity formulas. All routines share module-level state: AcadApp and Thisdrawing,
' the selection set Sset, and "current object" fields such as PLineObj, TextObj and BlockRefObj
' that a caller sets before calling the labelling and reading routines. AcadApp must be set,
' normally by GetAcadApp, before anything else runs. Many routines start with On Error Resume
' Next, so a failing step is skipped and the routine carries on.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.IO.File
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports LitJson
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.Sql

Namespace ELROVEX
Module Module1
    ''' <summary>
    ''' One shared instance of each form, created when the module is first used; every caller
    ''' reaches the same object, so a form keeps its control values between showings. Form19 and
    ''' Form19xwmjs are two separate instances of the same form class.
    ''' </summary>
    Public FormReg As New FormRegister
    Public FormLog As New FormLogIn
    Public Form1 As New Form1ToolBox
    Public Form7 As New Form7图层工具
    Public Form7IsShow As Boolean = False
    Public Form8 As New Form8查找文字
    Public Form9 As New Form9修改公式
    Public Form10 As New Form10立方ToolBox
    Public Form18 As New Form18木工翻样下料工具
    Public Form19 As New Form19斜屋面布置高程点
    Public Form19xwmjs As New Form19斜屋面布置高程点
    Public Form20ercjs As New Form20二次结构计算
    Public AppFullName As String
    Public AppDisk As String
    Public Fname As String
    ''' <summary>
    ''' Window handles and sizes shared with the forms; AcadHwnd is filled by GetAcadApp or
    ''' GetAcadHwnd and passed to ForceForegroundWindow before every on-screen pick.
    ''' </summary>
    Public TooLBoxHand As Integer
    Public TooLBoxWidth As Integer
    Public TooLBoxHeight As Integer
    Public AcadHwnd As Integer

    ''' <summary>
    ''' COM ProgID handed to GetObject in GetAcadApp; it is a variable rather than a constant, so it
    ''' can be changed before attaching.
    ''' </summary>
    Public AcAppNo As String = "AutoCAD.Application.19"
    Public Const AcCmColorNo As String = "AutoCAD.AcCmColor.19"
    ''' <summary>
    ''' The application and active drawing used by every routine; most routines reload Thisdrawing
    ''' from AcadApp.ActiveDocument so they act on whichever drawing is current.
    ''' </summary>
    Public AcadApp As AutoCAD.AcadApplication
    Public Thisdrawing As AutoCAD.AcadDocument
    ''' <summary>
    ''' Untyped alias of Thisdrawing; the layer loops index Layers(i) through it, so those calls are
    ''' late-bound instead of going through the typed interface.
    ''' </summary>
    Public Thisdrawing1
    Public ReturnObj As AutoCAD.AcadEntity
    Public Entobj As AutoCAD.AcadEntity
    Public Cirobj As AutoCAD.AcadCircle
    Public Lineobj As AutoCAD.AcadLine
    ''' <summary>
    ''' Current polyline: PLine_Area, PLine_Cube, PLineIsRectangle and Pline_Explode read this field
    ''' rather than taking a parameter, so the caller must assign it first. Several routines also
    ''' reassign it to the last polyline they created.
    ''' </summary>
    Public PLineObj As AutoCAD.AcadLWPolyline
    ''' <summary>
    ''' Current block reference, read by GetTextBlock_LineTextStr after OutCsv sets it.
    ''' </summary>
    Public BlockRefObj As AutoCAD.AcadBlockReference
    Public TextObj As AutoCAD.AcadText
    Public Layerobj As AutoCAD.AcadLayer
    ''' <summary>
    ''' Untyped so it can hold the variant array that Explode returns.
    ''' </summary>
    Public ExplodedObjectS
    Public ArcObj As AutoCAD.AcadArc
    ''' <summary>
    ''' Shared selection set, cleared and refilled by each pick routine; Ladd_WXH reads whatever
    ''' LBJBZ left in it.
    ''' </summary>
    Public Sset As AutoCAD.AcadSelectionSet
    Public Sset1 As AutoCAD.AcadSelectionSet
    Public PL2dLine As AutoCAD.AcadPolyline
    Public PL3dLine As AutoCAD.Acad3DPolyline
    ''' <summary>
    ''' Untyped point holders; MinPoint and MaxPoint receive the variant arrays filled by
    ''' GetBoundingBox.
    ''' </summary>
    Public ReturnPnt
    Public basePnt
    Public MinPoint
    Public MaxPoint
    Public Const acAlignmentLeft As Integer = 0
    Public Const acAlignmentMiddle As Integer = 4
    Public Const acAlignmentCenter As Integer = 1
    Public Const acAlignmentBottomLeft As Integer = 12
    Public Const acSelectionSetAll As Integer = 5

    ''' <summary>
    ''' Scratch point for label placement; each labelling call overwrites it, so its value is valid
    ''' only until the next call.
    ''' </summary>
    Public TextPoint(2) As Double
    Public CenterPoint1(2) As Double
    ''' <summary>
    ''' Results of the latest PLine_Area or PLine_Cube call, left here for the caller to read.
    ''' </summary>
    Public AreaVal As Double = 0
    Public CubeVal As Double = 0
    Public TextStr As String = ""
    Public LayerNm_Line As String
    Public LayerNm_Text As String
    ''' <summary>
    ''' Shared loop counters. Routines that declare their own i or j shadow these; the others share
    ''' them, so one such routine must not be called from inside another's loop that uses the same
    ''' counter.
    ''' </summary>
    Public i As Long
    Public j As Long
    Public k As Long
    Public n As Long
    Public u As Long
    Public LayerNm1 As String
    Public LayerNm As String
    Public MyCadCommand As String
    Public EntCount1 As Long
    Public EntCount2 As Long
    ''' <summary>
    ''' Label height in drawing units; PLine_Cube resets it to 100 after each call, and PLineText
    ''' derives its offset from it.
    ''' </summary>
    Public TextHeight As Double = 100
    Public QianZhui As String
    Public JsLx As String
    Public ZjStr As String
    Public ZuoBanHou As String
    Public YouBanHou As String
    Public Plate_Thickness As Double = 0
    Public Sarry
    Public LenVal As Double
    Public WidthVal As Double
    Public PfLf As String = "平方"
    Public LastCadCommand As String = ""
    ''' <summary>
    ''' Calculation mode read by PLine_Cube; "对角板砼" and "扣除对角板砼" switch it to the length-by-width
    ''' formula.
    ''' </summary>
    Public BtJsLx As String = ""
    ''' <summary>
    ''' Counter appended to generated block names; SsetToBlock cycles it through 1 to 10.
    ''' </summary>
    Public Block_i As Long
    ''' <summary>
    ''' CSV text assembled by OutCsv: a header row, one numbered row per usable pick and a final
    ''' total row.
    ''' </summary>
    Public FileText As String = ""
    ''' <summary>
    ''' Running total of the values read by the two line-text functions; OutCsv resets it to 0
    ''' before a run.
    ''' </summary>
    Public Heji As Double = 0

    ''' <summary>
    ''' GetObject with an empty path attaches to an instance already running under the ProgID and
    ''' throws if there is none. HWND32 gives the application's main window handle.
    ''' </summary>
    Public Sub GetAcadApp()
        AcadApp = GetObject(, AcAppNo)
        Thisdrawing = AcadApp.ActiveDocument
        AcadHwnd = AcadApp.HWND32
    End Sub
    ''' <summary>
    ''' Alternative way to get the main window: the parent of the parent of the active document's
    ''' window.
    ''' </summary>
    Public Sub GetAcadHwnd()
        AcadHwnd = GetParent(GetParent(AcadApp.ActiveDocument.HWND))
    End Sub
    ''' <summary>
    ''' Turns every layer on; with errors ignored, a layer that refuses the change does not stop the
    ''' loop.
    ''' </summary>
    Public Sub LayerALLOpen()
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Thisdrawing1 = Thisdrawing
        For i = 0 To Thisdrawing.Layers.Count - 1
            Thisdrawing1.Layers(i).LayerOn = True
        Next
    End Sub
    ''' <summary>
    ''' Turns every layer off, ignoring per-layer errors.
    ''' </summary>
    Public Sub LayerALLCLose()
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        For i = 0 To Thisdrawing.Layers.Count - 1
            Thisdrawing.Layers(i).LayerOn = False
        Next
    End Sub
    ''' <summary>
    ''' Turns off the layer of each picked entity. Several picks on one layer just set the same
    ''' value again. The 0 converts to False.
    ''' </summary>
    Public Sub LayerClose_Select()
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Thisdrawing1 = Thisdrawing
        Cjxzj()
        Sset.SelectOnScreen()
        For i = 0 To Sset.Count - 1
            LayerNm1 = Sset.Item(i).Layer
            Thisdrawing1.Layers(LayerNm1).LayerOn = 0
        Next i
    End Sub
    ''' <summary>
    ''' Isolates the picked layers. The pick happens before LayerALLCLose because entities on layers
    ''' that are already off cannot be picked; after all layers are closed, only the layers of the
    ''' picked entities are turned back on. It loops with n, while LayerALLCLose drives the shared
    ''' i.
    ''' </summary>
    Public Sub LayerOpen_Select()
        On Error Resume Next
        Cjxzj()
        Thisdrawing = AcadApp.ActiveDocument
        Sset.SelectOnScreen()
        LayerALLCLose()
        For n = 0 To Sset.Count - 1
            LayerNm1 = Sset.Item(n).Layer
            Thisdrawing.Layers().Item(LayerNm1).LayerOn = True
            DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' Locks every layer whose name differs from the picked entity's layer. When all picks lie on
    ''' one layer, every other layer ends up locked. No layer is unlocked here, so locks set earlier
    ''' stay in place.
    ''' </summary>
    Public Sub LayerLock_Select()
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Thisdrawing1 = Thisdrawing
        ' Local counters shadow the shared i and j for the nested loops.
        Dim j As Long = 0
        Dim i As Long = 0
        Cjxzj()
        Sset.SelectOnScreen()
        For i = 0 To Sset.Count - 1
            LayerNm1 = Sset.Item(i).Layer
            For j = 0 To Thisdrawing.Layers.Count - 1
                If Thisdrawing.Layers().Item(j).Name <> LayerNm1 Then
                    Thisdrawing1.Layers(j).Lock = True
                End If
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Locks every layer; per-layer errors are ignored.
    ''' </summary>
    Public Sub LayerLockALL()
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Thisdrawing1 = Thisdrawing
        For i = 0 To Thisdrawing.Layers.Count - 1
            Thisdrawing1.Layers(i).Lock = True
        Next
    End Sub
    ''' <summary>
    ''' Unlocks every layer; per-layer errors are ignored.
    ''' </summary>
    Public Sub LayerUnLockALL()
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Thisdrawing1 = Thisdrawing
        For i = 0 To Thisdrawing.Layers.Count - 1
            Thisdrawing1.Layers(i).Lock = False
        Next
    End Sub
    ''' <summary>
    ''' Labels PLineObj with its area. The area in square drawing units is divided by 1,000,000 and
    ''' rounded to three places, then written as prefix, colon and value at the centre of the
    ''' bounding box. For example, prefix "扣洞口" with area 1,234,567 becomes 1.235, is negated, and
    ''' gives "扣洞口:-1.235". The text goes on LayerNm_Text and the polyline is moved to LayerNm_Line.
    ''' </summary>
    Public Sub PLine_Area(ByVal QianZhui As String)
        Dim Coor
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Coor = PLineObj.Coordinates
        AreaVal = PLineObj.Area
        AreaVal = AreaVal / 1000000
        AreaVal = Math.Round(AreaVal, 3)
        ' The negation test runs before the colon is added, so it matches the bare prefixes; a
        ' prefix passed already ending in ":" is not negated.
        If QianZhui = "节点截面" Or QianZhui = "扣洞口" Or QianZhui = "扣板洞" Then
            AreaVal = -AreaVal
        End If
        If Right(QianZhui, 1) <> ":" Then QianZhui = QianZhui & ":"
        TextStr = QianZhui & AreaVal
        PLineObj.GetBoundingBox(MinPoint, MaxPoint)
        CenterPoint1(0) = MinPoint(0) + (MaxPoint(0) - MinPoint(0)) / 2
        CenterPoint1(1) = MinPoint(1) + (MaxPoint(1) - MinPoint(1)) / 2
        ' The height 200 given to AddText is replaced by TextHeight below. TextAlignmentPoint is
        ' set after Alignment because a middle-aligned text is positioned by that point.
        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, CenterPoint1, 200)
        TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
        TextObj.TextAlignmentPoint = CenterPoint1

        TextObj.Height = TextHeight
        TextObj.Layer = LayerNm_Text
        PLineObj.Layer = LayerNm_Line
        ' Creates or refreshes the style so the StyleName assignment that follows has an existing
        ' style to refer to.
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        TextObj.StyleName = "dorrezo_宋体"
        ' By this point the colon has been appended, so the test matches calls made with "节点截面" or
        ' with "节点截面:".
        If QianZhui = "节点截面:" Then
            TextObj.color = AutoCAD.ACAD_COLOR.acWhite
        End If
    End Sub
    ''' <summary>
    ''' Labels PLineObj with area times thickness. Houdu arrives in millimetres and becomes metres
    ''' at three places; the area becomes square metres at three places, and the product is rounded
    ''' again. For example, area 3,000,000 and Houdu 120 give 3 × 0.12 = 0.36, so prefix "板"
    ''' produces "板:3X0.12=0.36". A prefix starting with "扣" negates both area and volume.
    ''' </summary>
    Public Sub PLine_Cube(ByVal QianZhui As String, ByVal Houdu As Double)
        Dim Coor
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Coor = PLineObj.Coordinates
        Houdu = Houdu / 1000 '毫米转为米。
        Houdu = Math.Round(Houdu, 3)
        AreaVal = PLineObj.Area
        AreaVal = AreaVal / 1000000
        AreaVal = Math.Round(AreaVal, 3)
        CubeVal = AreaVal * Houdu
        CubeVal = Math.Round(CubeVal, 3)
        If VB.Left(QianZhui, 1) = "扣" Then
            AreaVal = -AreaVal
            CubeVal = -CubeVal
        End If
        If Right(QianZhui, 1) <> ":" Then QianZhui = QianZhui & ":"
        TextStr = QianZhui & AreaVal & "X" & Houdu & "=" & CubeVal

        ' The diagonal-plate formula takes length from the x distance between the first two
        ' vertices and width from the y distance between the first and fourth, so it assumes an
        ' axis-aligned outline with at least four vertices. For vertices (0,0), (4000,0),
        ' (4000,2000), (0,2000) and a thickness of 0.15, the result is 4 × 2 × 0.15 = 1.2. It
        ' replaces the area-based CubeVal, which stays positive here; in the deduction form the
        ' minus signs are written only into the text.
        If BtJsLx = "对角板砼" Or BtJsLx = "扣除对角板砼" Then

            Dim X1 As Double = Coor(0)
            Dim X2 As Double
            Dim Y1 As Double = Coor(1)
            Dim Y2 As Double
            Dim X3 As Double = Coor(2)
            Dim X4 As Double
            Dim Y3 As Double = Coor(3)
            Dim Y4 As Double
            Dim X5 As Double = Coor(4)
            Dim Y5 As Double = Coor(5)
            Dim X6 As Double = Coor(6)
            Dim Y6 As Double = Coor(7)

            LenVal = Math.Abs(X1 - X3) / 1000
            WidthVal = Math.Abs(Y1 - Y6) / 1000

            LenVal = Math.Round(LenVal, 3)
            WidthVal = Math.Round(WidthVal, 3)

            CubeVal = LenVal * WidthVal * Houdu
            CubeVal = Math.Round(CubeVal, 3)
            If BtJsLx = "对角板砼" Then
                TextStr = QianZhui & LenVal & "X" & WidthVal & "X" & Houdu & "=" & CubeVal
            Else
                TextStr = QianZhui & "-" & LenVal & "X" & WidthVal & "X" & Houdu & "=" & "-" & CubeVal
            End If


        End If
        ' Places the label at the bounding-box centre, as PLine_Area does.
        PLineObj.GetBoundingBox(MinPoint, MaxPoint)
        CenterPoint1(0) = MinPoint(0) + (MaxPoint(0) - MinPoint(0)) / 2
        CenterPoint1(1) = MinPoint(1) + (MaxPoint(1) - MinPoint(1)) / 2
        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, CenterPoint1, 200)
        TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
        TextObj.TextAlignmentPoint = CenterPoint1

        TextObj.Height = TextHeight
        TextObj.Layer = LayerNm_Text
        PLineObj.Layer = LayerNm_Line
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        TextObj.StyleName = "dorrezo_宋体"
        ' Resets the height so a larger height set for one label does not carry over to the next.
        TextHeight = 100
    End Sub
    ''' <summary>
    ''' Tests the first four vertices of PLineObj by building temporary lines from v0 to v2 and from
    ''' v1 to v3 and comparing their lengths within 0.001 drawing units; angles are not checked.
    ''' With fewer than four vertices it exits and returns the default False. As side effects it
    ''' leaves WidthVal as the v0–v1 length and LenVal as the v1–v2 length in drawing units, and
    ''' sets the shared u.
    ''' </summary>
    Public Function PLineIsRectangle() As Boolean
        Dim Coor
        Dim X1 As Double
        Dim X2 As Double
        Dim Y1 As Double
        Dim Y2 As Double
        Dim X3 As Double
        Dim X4 As Double
        Dim Y3 As Double
        Dim Y4 As Double
        Dim Pnt1(2) As Double
        Dim Pnt2(2) As Double
        Dim MyLine1 As AutoCAD.AcadLine
        Dim MyLine2 As AutoCAD.AcadLine

        On Error Resume Next
        Coor = PLineObj.Coordinates
        u = UBound(Coor)
        If u < 7 Then
            Exit Function
        End If

        X1 = Coor(0)
        Y1 = Coor(1)
        X2 = Coor(2)
        Y2 = Coor(3)
        X3 = Coor(4)
        Y3 = Coor(5)
        X4 = Coor(6)
        Y4 = Coor(7)
        Pnt1(0) = X1
        Pnt1(1) = Y1
        Pnt2(0) = X2
        Pnt2(1) = Y2
        ' A temporary line is used only to read its Length and is deleted right away.
        MyLine1 = Thisdrawing.ModelSpace.AddLine(Pnt1, Pnt2)
        WidthVal = MyLine1.Length
        MyLine1.Delete()
        Pnt1(0) = X2
        Pnt1(1) = Y2
        Pnt2(0) = X3
        Pnt2(1) = Y3
        MyLine1 = Thisdrawing.ModelSpace.AddLine(Pnt1, Pnt2)
        LenVal = MyLine1.Length
        MyLine1.Delete()
        Pnt1(0) = X1
        Pnt1(1) = Y1
        Pnt2(0) = X3
        Pnt2(1) = Y3
        MyLine1 = Thisdrawing.ModelSpace.AddLine(Pnt1, Pnt2)
        Pnt1(0) = X2
        Pnt1(1) = Y2
        Pnt2(0) = X4
        Pnt2(1) = Y4
        MyLine2 = Thisdrawing.ModelSpace.AddLine(Pnt1, Pnt2)
        If Math.Abs(MyLine1.Length - MyLine2.Length) <= 0.001 Then
            PLineIsRectangle = True
        Else
            PLineIsRectangle = False
        End If
        MyLine1.Delete()
        MyLine2.Delete()

    End Function
    ''' <summary>
    ''' Centres caller-supplied text in the given polyline with the current TextHeight. The
    ''' parameter shadows the module field, so the polyline passed in is the one moved to
    ''' LayerNm_Line.
    ''' </summary>
    Public Sub PLineCenterText(ByVal PLineObj As AutoCAD.AcadLWPolyline, ByVal TextStr As String)
        PLineObj.GetBoundingBox(MinPoint, MaxPoint)
        CenterPoint1(0) = MinPoint(0) + (MaxPoint(0) - MinPoint(0)) / 2
        CenterPoint1(1) = MinPoint(1) + (MaxPoint(1) - MinPoint(1)) / 2
        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, CenterPoint1, TextHeight)
        TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
        TextObj.TextAlignmentPoint = CenterPoint1

        TextObj.Height = TextHeight
        TextObj.Layer = LayerNm_Text
        PLineObj.Layer = LayerNm_Line
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        TextObj.StyleName = "dorrezo_宋体"
    End Sub
    ''' <summary>
    ''' Replaces PLineObj with one two-vertex polyline per segment on the original layer. The
    ''' coordinates are flat x,y pairs; each pass takes the pair at i and the next one and stops
    ''' once no further pair remains. For three vertices (u = 5), i = 0 builds v0–v1, and i = 2
    ''' builds v1–v2 and exits because 5 &lt; 6; a closed outline adds v2–v0. Only vertex
    ''' coordinates are carried over, and PLineObj ends up referring to the last segment created.
    ''' </summary>
    Public Sub Pline_Explode()
        Dim Ra(3) As Double

        Dim Coor
        On Error Resume Next
        ' Layer, coordinates and closed flag are captured before the original is deleted, because
        ' after Delete they can no longer be read.
        Dim PLineLayer As String = PLineObj.Layer
        Coor = PLineObj.Coordinates
        u = UBound(Coor)
        Dim IsClosed As Boolean = PLineObj.Closed

        PLineObj.Delete()
        For i = 0 To u - 1 Step 2
            Ra(0) = Coor(i)
            Ra(1) = Coor(i + 1)
            Ra(2) = Coor(i + 2)
            Ra(3) = Coor(i + 3)
            PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Ra)
            PLineObj.Layer = PLineLayer
            If u < i + 4 Then Exit For
        Next i
        If IsClosed Then
            Ra(0) = Coor(u - 1)
            Ra(1) = Coor(u)
            Ra(2) = Coor(0)
            Ra(3) = Coor(1)
            PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Ra)
            PLineObj.Layer = PLineLayer
        End If

    End Sub
    ''' <summary>
    ''' Flattens the picked lines to Z = 0 and then sends PEDIT with multiple selection on the
    ''' previous selection set, joining with a fuzz distance of 1. Chr(13) and the spaces act as
    ''' Enter on the command line. When any line was picked, an extra "y" answers PEDIT's question
    ''' about converting non-polyline objects into polylines.
    ''' </summary>
    Public Sub JoinLine()
        Dim bzh As Boolean
        Dim objPoint1(2) As Double
        Dim objPoint2(2) As Double
        Cjxzj()
        Sset.Clear()
        Sset.SelectOnScreen()
        If Sset.Count = 0 Then Exit Sub
        bzh = 0
        For i = 0 To Sset.Count - 1
            DoEvents()
            If Sset.Item(i).ObjectName = "AcDbLine" Then
                bzh = 1 '判断是否有直线，，有直线为真，无直线为假
                Lineobj = Sset.Item(i)
                objPoint1 = Lineobj.StartPoint()
                objPoint2 = Lineobj.EndPoint()
                ' Both end Z values are zeroed so every picked line lies flat in the XY plane
                ' before the join.
                objPoint1(2) = 0
                objPoint2(2) = 0
                Lineobj.StartPoint = objPoint1
                Lineobj.EndPoint = objPoint2
                Lineobj.Update()
            End If
        Next i
        If bzh = 0 Then
            Thisdrawing.SendCommand("_pedit" + Chr(13) + "m" + Chr(13) + "p" + Chr(13) + Chr(10) + "j" + " " + "1" + " " + Chr(13))
            Exit Sub
        End If
        Thisdrawing.SendCommand("_pedit" + Chr(13) + "m" + Chr(13) + "p" + Chr(13) + Chr(10) + "y" + " " + "j" + " " + "1" + " " + Chr(13))
    End Sub
    ''' <summary>
    ''' Dispatches each picked entity by object name to the matching flattening routine; other
    ''' entity types are left unchanged.
    ''' </summary>
    Public Sub PLine3dTo2d()
        Dim i As Long
        Cjxzj()
        Sset.Clear()
        Sset.SelectOnScreen()
        If Sset.Count = 0 Then Exit Sub
        For i = 0 To Sset.Count - 1
            DoEvents()
            If Sset.Item(i).ObjectName = "AcDb2dPolyline" Then      '判断对象是否为AcDb2DPolyline
                PL2dLine = Sset.Item(i)
                PL2dLineToLwPLine(PL2dLine)
            ElseIf Sset.Item(i).ObjectName = "AcDb3dPolyline" Then   '判断对象是否为AcDb3DPolyline
                PL3dLine = Sset.Item(i)
                PL3dLineToLwPLine(PL3dLine)
            ElseIf Sset.Item(i).ObjectName = "AcDbArc" Then             '判断对象是否为AcArc
                ArcObj = Sset.Item(i)
                Arc3DTo2D(ArcObj)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Rebuilds a 2D polyline as a lightweight polyline. The source coordinates are x,y,z triples,
    ''' so only the x,y of each triple is copied. For four vertices UBound is 11, so h = 11 / 3 × 2
    ''' = 7.33, stored as 7, which sizes Rl to the eight doubles needed. Layer, colour, linetype and
    ''' lineweight are copied before the source is deleted.
    ''' </summary>
    Public Sub PL2dLineToLwPLine(ByVal PL2dLine As AutoCAD.AcadPolyline)
        Dim Ra
        Dim Rl() As Double
        Dim i, j As Long
        Ra = PL2dLine.Coordinates
        j = UBound(Ra)
        Dim h As Long = j / 3 * 2
        ReDim Rl(h)
        j = 0
        For i = 0 To UBound(Ra) - 2 Step 3
            Rl(j) = Ra(i)
            Rl(j + 1) = Ra(i + 1)
            j = j + 2
        Next i
        PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Rl)
        PLineObj.Layer = PL2dLine.Layer
        PLineObj.color = PL2dLine.color
        PLineObj.Linetype = PL2dLine.Linetype
        PLineObj.Lineweight = PL2dLine.Lineweight
        PL2dLine.Delete()
    End Sub
    ''' <summary>
    ''' Same conversion for a 3D polyline: each vertex's Z is dropped and the x,y pairs form the new
    ''' lightweight polyline, which takes over layer, colour, linetype and lineweight.
    ''' </summary>
    Public Sub PL3dLineToLwPLine(ByVal PL3dLine As AutoCAD.Acad3DPolyline)
        Dim Ra
        Dim Rl() As Double
        Dim i, j As Long
        Ra = PL3dLine.Coordinates
        j = UBound(Ra)
        Dim h As Long = j / 3 * 2
        ReDim Rl(h)
        j = 0
        For i = 0 To UBound(Ra) - 2 Step 3
            Rl(j) = Ra(i)
            Rl(j + 1) = Ra(i + 1)
            j = j + 2
        Next i
        PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Rl)
        PLineObj.Layer = PL3dLine.Layer
        PLineObj.color = PL3dLine.color
        PLineObj.Linetype = PL3dLine.Linetype
        PLineObj.Lineweight = PL3dLine.Lineweight
        PL3dLine.Delete()
    End Sub

    ''' <summary>
    ''' Redraws an arc whose start or end is off Z = 0 as an arc centred at the same x,y with Z = 0,
    ''' using the same radius and start and end angles; only layer and colour are carried over. An
    ''' arc with both ends already at Z = 0 is left untouched.
    ''' </summary>
    Public Sub Arc3DTo2D(ByVal ArcObj As AutoCAD.AcadArc)
        Dim Centerpt
        Dim Centerpnt(2) As Double
        Dim startPntAng(2) As Double
        Dim endPntAng(2) As Double
        startPntAng(0) = ArcObj.StartPoint(0)
        startPntAng(1) = ArcObj.StartPoint(1)
        startPntAng(2) = ArcObj.StartPoint(2)
        endPntAng(0) = ArcObj.EndPoint(0)
        endPntAng(1) = ArcObj.EndPoint(1)
        endPntAng(2) = ArcObj.EndPoint(2)
        If startPntAng(2) = 0 And endPntAng(2) = 0 Then Exit Sub

        Centerpt = ArcObj.Center
        Centerpnt(0) = Centerpt(0)
        Centerpnt(1) = Centerpt(1)
        startPntAng(2) = 0
        endPntAng(2) = 0

        Dim StartAg As Double = ArcObj.StartAngle
        Dim EndAg As Double = ArcObj.EndAngle
        Dim R As Double = ArcObj.Radius
        Dim objArc As AutoCAD.AcadArc = Thisdrawing.ModelSpace.AddArc(Centerpnt, R, StartAg, EndAg)
        objArc.Layer = ArcObj.Layer
        objArc.color = ArcObj.color
        ArcObj.Delete()
    End Sub
    ''' <summary>
    ''' Writes text parallel to the first segment of the polyline, offset to one side of its
    ''' midpoint by a distance that depends on TextHeight: up to 100 gives 60, up to 200 gives 120,
    ''' up to 300 gives 180, up to 400 gives 240, and anything larger keeps 60.
    ''' </summary>
    Public Sub PLineText(ByVal PLineObj As AutoCAD.AcadLWPolyline, ByVal TextStr As String)
        Dim Pnt1(2) As Double
        Dim Pnt2(2) As Double
        Dim Centerangle As Double = 0
        Dim MiddleText As Object
        Dim ZiGaoJuen As Double = 60
        If TextHeight <= 100 Then
            ZiGaoJuen = 60
        ElseIf TextHeight <= 200 Then
            ZiGaoJuen = 120
        ElseIf TextHeight <= 300 Then
            ZiGaoJuen = 180
        ElseIf TextHeight <= 400 Then
            ZiGaoJuen = 240
        End If
        Dim Coor As Object = PLineObj.Coordinates
        Pnt1(0) = Coor(0)
        Pnt1(1) = Coor(1)
        Pnt2(0) = Coor(2)
        Pnt2(1) = Coor(3)
        Centerangle = Thisdrawing.Utility.AngleFromXAxis(Pnt1, Pnt2)
        ' Angles strictly between π/2 and 3π/2 are turned by π so the text never reads upside
        ' down. A segment from (1000,0) to (0,0) has angle π, becomes 2π, and the text sits at
        ' (500,60) for height 100.
        If Centerangle > 3.1415926 / 2 And Centerangle < 3.1415926 * 3 / 2 Then
            Centerangle = Centerangle + 3.1415926
        End If
        MiddleText = GetPointAR(GetMidPt(Pnt1, Pnt2), Centerangle + 3.1415926 / 2, ZiGaoJuen)
        TextObj = Thisdrawing.ModelSpace.AddText(TextStr, MiddleText, 100)
        TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
        TextObj.TextAlignmentPoint = MiddleText
        TextObj.Rotation = Centerangle
        TextObj.Height = TextHeight
        TextObj.Layer = LayerNm_Text
        PLineObj.Layer = LayerNm_Line
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        TextObj.StyleName = "dorrezo_宋体"
    End Sub
    ''' <summary>
    ''' Same placement as PLineText, but based on the chord from the arc's start to its end, with a
    ''' fixed offset of 60 and height 100. Layer and style are left to the caller, which receives
    ''' the new text.
    ''' </summary>
    Public Function ArcText(ByVal ArcObj As AutoCAD.AcadArc, ByVal TextStr As String) As AutoCAD.AcadText
        Dim Pnt1(2) As Double
        Dim Pnt2(2) As Double
        Dim Centerangle As Double = 0
        Dim MiddleText As Object
        Dim ZiGaoJuen As Double = 60

        Pnt1(0) = ArcObj.StartPoint(0)
        Pnt1(1) = ArcObj.StartPoint(1)
        Pnt2(0) = ArcObj.EndPoint(0)
        Pnt2(1) = ArcObj.EndPoint(1)

        Centerangle = Thisdrawing.Utility.AngleFromXAxis(Pnt1, Pnt2)
        If Centerangle > 3.1415926 / 2 And Centerangle < 3.1415926 * 3 / 2 Then
            Centerangle = Centerangle + 3.1415926
        End If

        MiddleText = GetPointAR(GetMidPt(Pnt1, Pnt2), Centerangle + 3.1415926 / 2, ZiGaoJuen)
        Dim LTextObj As AutoCAD.AcadText
        LTextObj = Thisdrawing.ModelSpace.AddText(TextStr, MiddleText, 100)
        LTextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
        LTextObj.TextAlignmentPoint = MiddleText
        LTextObj.Rotation = Centerangle
        Return LTextObj
    End Function
    ''' <summary>
    ''' Same placement for a line: parallel to it, upright, 60 units off its midpoint, height 100;
    ''' the text is returned for the caller to style.
    ''' </summary>
    Public Function LineText(ByVal LineObj As AutoCAD.AcadLine, ByVal TextStr As String) As AutoCAD.AcadText
        Dim Pnt1(2) As Double
        Dim Pnt2(2) As Double
        Dim Centerangle As Double = 0
        Dim MiddleText As Object
        Dim ZiGaoJuen As Double = 60

        Pnt1(0) = LineObj.StartPoint(0)
        Pnt1(1) = LineObj.StartPoint(1)
        Pnt2(0) = LineObj.EndPoint(0)
        Pnt2(1) = LineObj.EndPoint(1)

        Centerangle = Thisdrawing.Utility.AngleFromXAxis(Pnt1, Pnt2)
        If Centerangle > 3.1415926 / 2 And Centerangle < 3.1415926 * 3 / 2 Then
            Centerangle = Centerangle + 3.1415926
        End If

        MiddleText = GetPointAR(GetMidPt(Pnt1, Pnt2), Centerangle + 3.1415926 / 2, ZiGaoJuen)
        Dim LTextObj As AutoCAD.AcadText
        LTextObj = Thisdrawing.ModelSpace.AddText(TextStr, MiddleText, 100)
        LTextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
        LTextObj.TextAlignmentPoint = MiddleText
        LTextObj.Rotation = Centerangle
        Return LTextObj
    End Function
    ''' <summary>
    ''' Puts middle-aligned text of height 100 at the circle's centre, keeping the centre's Z, and
    ''' returns it.
    ''' </summary>
    Public Function CirText(ByVal CirObj As AutoCAD.AcadCircle, ByVal TextStr As String) As AutoCAD.AcadText
        Dim Pnt(2) As Double
        Dim Coor
        Dim LTextObj As AutoCAD.AcadText

        Coor = CirObj.Center
        Pnt(0) = Coor(0)
        Pnt(1) = Coor(1)
        Pnt(2) = Coor(2)

        LTextObj = Thisdrawing.ModelSpace.AddText(TextStr, Pnt, 100)
        LTextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
        LTextObj.TextAlignmentPoint = Pnt
        Return LTextObj
    End Function

    ''' <summary>
    ''' Midpoint of the x,y parts of two points, with Z forced to 0.
    ''' </summary>
    Public Function GetMidPt(ByVal Pt1, ByVal Pt2)
        Dim RPt(2) As Double
        RPt(0) = (Pt1(0) + Pt2(0)) / 2
        RPt(1) = (Pt1(1) + Pt2(1)) / 2
        RPt(2) = 0
        GetMidPt = RPt
    End Function

    ''' <summary>
    ''' Point at the given distance from ptBase in the direction of angle, in radians; Z is taken
    ''' from the base point.
    ''' </summary>
    Public Function GetPointAR(ByVal ptBase As Object, ByVal angle As Double, ByVal Length As Double)
        Dim aryPt(2) As Double
        aryPt(0) = ptBase(0) + Length * Math.Cos(angle)
        aryPt(1) = ptBase(1) + Length * Math.Sin(angle)
        aryPt(2) = ptBase(2)
        GetPointAR = aryPt
    End Function

    ''' <summary>
    ''' Adds the tool's line and text layers. Errors are ignored, so running it on a drawing that
    ''' already has these layers does not stop it.
    ''' </summary>
    Public Sub AddDorrezoLayer()
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Layerobj = Thisdrawing.Layers.Add("syvarix-板面积-线")
        Layerobj = Thisdrawing.Layers.Add("syvarix-板面积-文字")
        Layerobj = Thisdrawing.Layers.Add("syvarix-梁面积-线")
        Layerobj = Thisdrawing.Layers.Add("syvarix-梁面积-文字")
        Layerobj = Thisdrawing.Layers.Add("syvarix-墙面积-线")
        Layerobj = Thisdrawing.Layers.Add("syvarix-墙面积-文字")
        Layerobj = Thisdrawing.Layers.Add("syvarix-节点面积-线")
        Layerobj = Thisdrawing.Layers.Add("syvarix-节点面积-文字")
        Layerobj = Thisdrawing.Layers.Add("syvarix-汇总图层")
    End Sub
    ''' <summary>
    ''' Ensures both text styles used by the tool exist.
    ''' </summary>
    Public Sub AddDorrezoTextStyle()
        Cjwzys("dorrezo_宋体", "宋体", 1, 0)
        Cjwzys("dorrezo_GBCBIG", "tssdeng.shx GBCBIG.SHX", 1, 0)
    End Sub
    ''' <summary>
    ''' Creates or takes the style named YangShi, gives it typeface ZiTi and keeps the bold, italic,
    ''' character-set and pitch settings read from the active style's font. Jiaodu is in degrees and
    ''' is stored in radians; for example 15 becomes about 0.2618.
    ''' </summary>
    Public Sub Cjwzys(ByVal YangShi As String, ByVal ZiTi As String, ByVal KuanDuBiLi As Double, ByVal Jiaodu As Double)
        Dim TextStyleobj As AutoCAD.AcadTextStyle
        Dim Aname As String = ""
        Dim Abold, Aitalic As Boolean
        Dim CharSet, PitchAndFamily As Integer
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        TextStyleobj = Thisdrawing.TextStyles.Add(YangShi)
        Thisdrawing.ActiveTextStyle.GetFont(Aname, Abold, Aitalic, CharSet, PitchAndFamily)
        TextStyleobj.SetFont(ZiTi, Abold, Aitalic, CharSet, PitchAndFamily)  '设置字体
        TextStyleobj.Width = KuanDuBiLi  '设置宽度因子
        TextStyleobj.ObliqueAngle = Jiaodu / 180 * Math.PI
    End Sub
    ''' <summary>
    ''' Repeats the on-screen pick until nothing is picked. Text not in dorrezo_宋体 is switched to
    ''' style 宋体 with height 249; that style is created first so the assignment can succeed.
    ''' </summary>
    Public Sub Select_TextStyle()
        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        On Error Resume Next
        Thisdrawing = AcadApp.ActiveDocument
        Cjwzys("宋体", "宋体", 1, 0)
' Loop target: after each batch it returns here for another pick, and an empty pick ends the
' routine.
Loop1:
        ForceForegroundWindow(AcadHwnd)
        Cjxzj()
        Sset.Clear()
        ' Filter group code 0 is the entity type, so only single-line Text entities can be picked.
        FilterType(0) = 0
        FilterData(0) = "Text"
        Sset.SelectOnScreen(FilterType, FilterData)
        If Sset.Count = 0 Then Exit Sub
        For i = 0 To Sset.Count - 1
            TextObj = Sset.Item(i)
            If TextObj.StyleName <> "dorrezo_宋体" Then
                TextObj.StyleName = "宋体"
                TextObj.Height = 249
            End If
            DoEvents()
        Next
        GoTo Loop1
    End Sub
    ''' <summary>
    ''' Pulls a width-by-height size such as "300X600" out of a label. The input is upper-cased and
    ''' trimmed, and X, × or * is accepted as the separator; with none present the result is "". The
    ''' digits just before and just after the separator are kept and rejoined with "X". For example,
    ''' "L1 300X600 N4" gives "300X600".
    ''' </summary>
    Public Function GetXstr(ByVal aXb As String) As String
        Dim bXb As String
        bXb = VB.UCase(aXb).Trim()
        Dim XPos As Integer = 0
        Dim cXb As String = ""
        Dim dXb As String = ""
        If VB.InStr(bXb, "X") = 0 And VB.InStr(bXb, "×") = 0 And VB.InStr(bXb, "*") = 0 Then
            GetXstr = ""
        Else
            ' When another X follows the first one, everything up to the first X is dropped, so
            ' "KLX 250X500" is cut to "250X500" before parsing.
            If VB.InStr(bXb, "X") > 0 Then
                XPos = VB.InStr(bXb, "X")
                dXb = VB.Mid(bXb, XPos + 1).Trim()
                If VB.InStr(dXb, "X") > 0 Then bXb = dXb
            End If
            If VB.InStr(bXb, "X") > 0 Then
                XPos = VB.InStr(bXb, "X")
            ElseIf VB.InStr(bXb, "×") > 0 Then
                XPos = VB.InStr(bXb, "×")
            ElseIf VB.InStr(bXb, "*") > 0 Then
                XPos = VB.InStr(bXb, "*")
            End If
            cXb = VB.Left(bXb, XPos - 1).Trim()
            dXb = VB.Mid(bXb, XPos + 1).Trim()
            Dim i As Integer
            Dim cd As Integer = VB.Len(cXb)
            Dim cXbStr As String
            ' Grows a suffix of the left part one character at a time until it stops being numeric
            ' or takes in a space, then drops that extra character: " 300" contains a space, so
            ' "300" is kept. If the whole left part is numeric it stays unchanged.
            For i = 0 To cd - 1
                cXbStr = VB.Mid(cXb, cd - i)
                If Not (IsNumeric(cXbStr)) Or VB.InStr(cXbStr, " ") > 0 Then
                    cXb = VB.Mid(cXbStr, 2)
                    Exit For
                End If
            Next i
            cd = VB.Len(dXb)
            Dim dXbStr As String
            ' Grows a prefix of the right part the same way, so "600 N4" stops at "600 " and is
            ' cut back to "600".
            For i = 1 To cd
                dXbStr = VB.Mid(dXb, 1, i)
                If Not (IsNumeric(dXbStr)) Or VB.InStr(dXbStr, " ") > 0 Then
                    dXb = VB.Mid(dXbStr, 1, VB.Len(dXbStr) - 1)
                    Exit For
                End If
            Next i
            GetXstr = cXb & "X" & dXb
        End If
    End Function
    ''' <summary>
    ''' Deletes picked text outside syvarix layers that contains none of X, x, *, × or L, and
    ''' reports how many were deleted. L is matched in upper case only.
    ''' </summary>
    Public Sub DELGJFH()
        Dim IsText As Boolean
        Dim i As Long = 0
        Dim j As Long = 0
        Dim TextStr As String = ""
        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        FilterType(0) = 0
        FilterData(0) = "Text"
        On Error Resume Next
        ForceForegroundWindow(AcadHwnd)
        Cjxzj()
        Sset.SelectOnScreen(FilterType, FilterData)
        Thisdrawing.Utility.Prompt("正在执行删除钢筋符号，请稍后……" & vbCrLf)
        For i = 0 To Sset.Count - 1
            Entobj = Sset.Item(i)
            If InStr(Entobj.Layer, "syvarix") = 0 Then
                TextObj = Entobj
                TextStr = TextObj.TextString
                IsText = False
                If InStr(TextStr, "X") > 0 Or InStr(TextStr, "x") > 0 Then
                    IsText = True
                End If
                If InStr(TextStr, "*") > 0 Or InStr(TextStr, "×") > 0 Or InStr(TextStr, "L") > 0 Then
                    IsText = True
                End If

                If IsText = False Then
                    Entobj.Delete()
                    j = j + 1
                End If
            End If
            DoEvents()
        Next
        Thisdrawing.Utility.Prompt("已完成：删除钢筋符号，删除了" & j & "个" & vbCrLf)
    End Sub
    ''' <summary>
    ''' For each picked text outside syvarix layers that holds a size longer than four characters,
    ''' takes the part before the size and lets Ladd_WXH add the size to every picked text that
    ''' equals that part. A plain "L1" elsewhere in the pick becomes "L1 300X600".
    ''' </summary>
    Public Sub LBJBZ()
        Dim XStr As String = ""
        Dim i As Long = 0
        Dim TextStr As String = ""
        Dim PreStr As String
        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        FilterType(0) = 0
        FilterData(0) = "Text"
        On Error Resume Next
        ForceForegroundWindow(AcadHwnd)
        Cjxzj()
        Sset.SelectOnScreen(FilterType, FilterData)
        Thisdrawing.Utility.Prompt("正在执行梁标注补缀，请稍后……" & vbCrLf)
        For i = 0 To Sset.Count - 1
            Entobj = Sset.Item(i)
            If InStr(Entobj.Layer, "syvarix") = 0 Then
                TextObj = Entobj
                XStr = GetXstr(TextObj.TextString)
                If Len(XStr) > 4 Then
                    TextStr = TextObj.TextString
                    ' Keeps what stands before the size, which ends where its height ends:
                    ' "L1 300X600 N4" leaves "L1 ".
                    PreStr = Left(TextStr, InStrRev(TextStr, Split(XStr, "X")(1)) + Len(Split(XStr, "X")(1)) - 1 - Len(XStr))
                    Ladd_WXH(PreStr, XStr)
                End If
            End If
            DoEvents()
        Next
        Thisdrawing.Utility.Prompt("已完成：梁标注补缀" & vbCrLf)
    End Sub
    ''' <summary>
    ''' Scans the whole selection set left by LBJBZ, using its own local j, and appends a space and
    ''' the size to each non-syvarix text whose trimmed string equals the trimmed prefix.
    ''' </summary>
    Public Sub Ladd_WXH(ByVal Lqz As String, ByVal WXH As String)
        Dim j As Long = 0
        For j = 0 To Sset.Count - 1
            Entobj = Sset.Item(j)
            If InStr(Entobj.Layer, "syvarix") = 0 Then
                TextObj = Entobj
                If Trim(TextObj.TextString) = Trim(Lqz) Then
                    TextObj.TextString = Trim(Lqz) & Chr(32) & WXH

                End If
            End If
            DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' Labels each segment of each picked lightweight polyline with its rounded length. Each
    ''' segment is rebuilt as a temporary two-vertex polyline on layer "分段长度" and handed to
    ''' Pline_LenText, which leaves only the text behind; a closed outline also labels its closing
    ''' segment. The picked polylines themselves are kept.
    ''' </summary>
    Public Sub CKFDCD()
        ForceForegroundWindow(AcadHwnd)
        Cjxzj()

        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        FilterType(0) = 0
        FilterData(0) = "LWPolyline"
        Dim Ra
        Dim Rd(3) As Double
        Dim plinelayer As String = "分段长度"
        Dim ClosedPLine As Boolean
        Dim i, j, k As Long
        On Error Resume Next
        Thisdrawing.Layers.Add(plinelayer)
        Sset.SelectOnScreen(FilterType, FilterData)
        For j = 0 To Sset.Count - 1
            PLineObj = Sset(j)
            ClosedPLine = PLineObj.Closed

            Ra = PLineObj.Coordinates
            k = UBound(Ra)
            For i = 0 To k - 1 Step 2
                Rd(0) = Ra(i)
                Rd(1) = Ra(i + 1)
                Rd(2) = Ra(i + 2)
                Rd(3) = Ra(i + 3)
                PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Rd)
                PLineObj.Layer = plinelayer
                Pline_LenText(PLineObj)
                If k < i + 4 Then Exit For
            Next i
            If ClosedPLine Then
                Rd(0) = Ra(k - 1)
                Rd(1) = Ra(k)
                Rd(2) = Ra(0)
                Rd(3) = Ra(1)
                PLineObj = Thisdrawing.ModelSpace.AddLightWeightPolyline(Rd)
                PLineObj.Layer = plinelayer
                Pline_LenText(PLineObj)
            End If
            DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Writes the segment length, rounded to whole units, 60 units to one side of its midpoint on
    ''' the segment's layer, then deletes the segment. Str puts a leading space before a positive
    ''' number, so 2999.6 becomes " 3000". Segments of length 1 or less get no text but are still
    ''' deleted; the text is not rotated.
    ''' </summary>
    Public Sub Pline_LenText(ByVal PLineObj As AutoCAD.AcadLWPolyline)
        Dim Pnt1(2) As Double
        Dim Pnt2(2) As Double
        Dim Centerangle As Double = 0
        Dim MiddleText As Object
        Dim ZiGaoJuen As Double = 60
        Dim Coor As Object = PLineObj.Coordinates
        Pnt1(0) = Coor(0)
        Pnt1(1) = Coor(1)
        Pnt2(0) = Coor(2)
        Pnt2(1) = Coor(3)
        Centerangle = Thisdrawing.Utility.AngleFromXAxis(Pnt1, Pnt2)
        If Centerangle > 3.1415926 / 2 And Centerangle < 3.1415926 * 3 / 2 Then
            Centerangle = Centerangle + 3.1415926
        End If
        MiddleText = GetPointAR(GetMidPt(Pnt1, Pnt2), Centerangle + 3.1415926 / 2, ZiGaoJuen)
        If PLineObj.Length > 1 Then
            TextStr = Str(Round(PLineObj.Length, 0))
            TextObj = Thisdrawing.ModelSpace.AddText(TextStr, MiddleText, 100)
            TextObj.Alignment = AutoCAD.AcAlignment.acAlignmentMiddle
            TextObj.TextAlignmentPoint = MiddleText
            TextObj.Layer = PLineObj.Layer
            Cjwzys("dorrezo_分段长度", "宋体", 1, 0)
            TextObj.StyleName = "dorrezo_分段长度"
        End If
        PLineObj.Delete()
    End Sub
    Public Sub FJWZPWHY()
    End Sub

    ''' <summary>
    ''' Returns the colour for colour numbers 1 to 255 as an "R,G,B" string; for example 8 gives
    ''' "128,128,128". Any other number, such as 0 or 256, gives "255,255,255".
    ''' </summary>
    Public Function GetRGBstr(ByVal cadColorNo As Integer) As String
        Select Case cadColorNo
            Case 1 : GetRGBstr = "255,0,0"
            Case 2 : GetRGBstr = "255,255,0"
            Case 3 : GetRGBstr = "0,255,0"
            Case 4 : GetRGBstr = "0,255,255"
            Case 5 : GetRGBstr = "0,0,255"
            Case 6 : GetRGBstr = "255,0,255"
            Case 7 : GetRGBstr = "255,255,255"
            Case 8 : GetRGBstr = "128,128,128"
            Case 9 : GetRGBstr = "192,192,192"
            Case 10 : GetRGBstr = "255,0,0"
            Case 11 : GetRGBstr = "255,127,127"
            Case 12 : GetRGBstr = "204,0,0"
            Case 13 : GetRGBstr = "204,102,102"
            Case 14 : GetRGBstr = "153,0,0"
            Case 15 : GetRGBstr = "153,76,76"
            Case 16 : GetRGBstr = "127,0,0"
            Case 17 : GetRGBstr = "127,63,63"
            Case 18 : GetRGBstr = "76,0,0"
            Case 19 : GetRGBstr = "76,38,38"
            Case 20 : GetRGBstr = "255,63,0"
            Case 21 : GetRGBstr = "255,159,127"
            Case 22 : GetRGBstr = "204,51,0"
            Case 23 : GetRGBstr = "204,127,102"
            Case 24 : GetRGBstr = "153,38,0"
            Case 25 : GetRGBstr = "153,95,76"
            Case 26 : GetRGBstr = "127,31,0"
            Case 27 : GetRGBstr = "127,79,63"
            Case 28 : GetRGBstr = "76,19,0"
            Case 29 : GetRGBstr = "76,47,38"
            Case 30 : GetRGBstr = "255,127,0"
            Case 31 : GetRGBstr = "255,191,127"
            Case 32 : GetRGBstr = "204,102,0"
            Case 33 : GetRGBstr = "204,153,102"
            Case 34 : GetRGBstr = "153,76,0"
            Case 35 : GetRGBstr = "153,114,76"
            Case 36 : GetRGBstr = "127,63,0"
            Case 37 : GetRGBstr = "127,95,63"
            Case 38 : GetRGBstr = "76,38,0"
            Case 39 : GetRGBstr = "76,57,38"
            Case 40 : GetRGBstr = "255,191,0"
            Case 41 : GetRGBstr = "255,223,127"
            Case 42 : GetRGBstr = "204,153,0"
            Case 43 : GetRGBstr = "204,178,102"
            Case 44 : GetRGBstr = "153,114,0"
            Case 45 : GetRGBstr = "153,133,76"
            Case 46 : GetRGBstr = "127,95,0"
            Case 47 : GetRGBstr = "127,111,63"
            Case 48 : GetRGBstr = "76,57,0"
            Case 49 : GetRGBstr = "76,66,38"
            Case 50 : GetRGBstr = "255,255,0"
            Case 51 : GetRGBstr = "255,255,127"
            Case 52 : GetRGBstr = "204,204,0"
            Case 53 : GetRGBstr = "204,204,102"
            Case 54 : GetRGBstr = "153,153,0"
            Case 55 : GetRGBstr = "153,153,76"
            Case 56 : GetRGBstr = "127,127,0"
            Case 57 : GetRGBstr = "127,127,63"
            Case 58 : GetRGBstr = "76,76,0"
            Case 59 : GetRGBstr = "76,76,38"
            Case 60 : GetRGBstr = "191,255,0"
            Case 61 : GetRGBstr = "223,255,127"
            Case 62 : GetRGBstr = "153,204,0"
            Case 63 : GetRGBstr = "178,204,102"
            Case 64 : GetRGBstr = "114,153,0"
            Case 65 : GetRGBstr = "133,153,76"
            Case 66 : GetRGBstr = "95,127,0"
            Case 67 : GetRGBstr = "111,127,63"
            Case 68 : GetRGBstr = "57,76,0"
            Case 69 : GetRGBstr = "66,76,38"
            Case 70 : GetRGBstr = "127,255,0"
            Case 71 : GetRGBstr = "191,255,127"
            Case 72 : GetRGBstr = "102,204,0"
            Case 73 : GetRGBstr = "153,204,102"
            Case 74 : GetRGBstr = "76,153,0"
            Case 75 : GetRGBstr = "114,153,76"
            Case 76 : GetRGBstr = "63,127,0"
            Case 77 : GetRGBstr = "95,127,63"
            Case 78 : GetRGBstr = "38,76,0"
            Case 79 : GetRGBstr = "57,76,38"
            Case 80 : GetRGBstr = "63,255,0"
            Case 81 : GetRGBstr = "159,255,127"
            Case 82 : GetRGBstr = "51,204,0"
            Case 83 : GetRGBstr = "127,204,102"
            Case 84 : GetRGBstr = "38,153,0"
            Case 85 : GetRGBstr = "95,153,76"
            Case 86 : GetRGBstr = "31,127,0"
            Case 87 : GetRGBstr = "79,127,63"
            Case 88 : GetRGBstr = "19,76,0"
            Case 89 : GetRGBstr = "47,76,38"
            Case 90 : GetRGBstr = "0,255,0"
            Case 91 : GetRGBstr = "127,255,127"
            Case 92 : GetRGBstr = "0,204,0"
            Case 93 : GetRGBstr = "102,204,102"
            Case 94 : GetRGBstr = "0,153,0"
            Case 95 : GetRGBstr = "76,153,76"
            Case 96 : GetRGBstr = "0,127,0"
            Case 97 : GetRGBstr = "63,127,63"
            Case 98 : GetRGBstr = "0,76,0"
            Case 99 : GetRGBstr = "38,76,38"
            Case 100 : GetRGBstr = "0,255,63"
            Case 101 : GetRGBstr = "127,255,159"
            Case 102 : GetRGBstr = "0,204,51"
            Case 103 : GetRGBstr = "102,204,127"
            Case 104 : GetRGBstr = "0,153,38"
            Case 105 : GetRGBstr = "76,153,95"
            Case 106 : GetRGBstr = "0,127,31"
            Case 107 : GetRGBstr = "63,127,79"
            Case 108 : GetRGBstr = "0,76,19"
            Case 109 : GetRGBstr = "38,76,47"
            Case 110 : GetRGBstr = "0,255,127"
            Case 111 : GetRGBstr = "127,255,191"
            Case 112 : GetRGBstr = "0,204,102"
            Case 113 : GetRGBstr = "102,204,153"
            Case 114 : GetRGBstr = "0,153,76"
            Case 115 : GetRGBstr = "76,153,114"
            Case 116 : GetRGBstr = "0,127,63"
            Case 117 : GetRGBstr = "63,127,95"
            Case 118 : GetRGBstr = "0,76,38"
            Case 119 : GetRGBstr = "38,76,57"
            Case 120 : GetRGBstr = "0,255,191"
            Case 121 : GetRGBstr = "127,255,223"
            Case 122 : GetRGBstr = "0,204,153"
            Case 123 : GetRGBstr = "102,204,178"
            Case 124 : GetRGBstr = "0,153,114"
            Case 125 : GetRGBstr = "76,153,133"
            Case 126 : GetRGBstr = "0,127,95"
            Case 127 : GetRGBstr = "63,127,111"
            Case 128 : GetRGBstr = "0,76,57"
            Case 129 : GetRGBstr = "38,76,66"
            Case 130 : GetRGBstr = "0,255,255"
            Case 131 : GetRGBstr = "127,255,255"
            Case 132 : GetRGBstr = "0,204,204"
            Case 133 : GetRGBstr = "102,204,204"
            Case 134 : GetRGBstr = "0,153,153"
            Case 135 : GetRGBstr = "76,153,153"
            Case 136 : GetRGBstr = "0,127,127"
            Case 137 : GetRGBstr = "63,127,127"
            Case 138 : GetRGBstr = "0,76,76"
            Case 139 : GetRGBstr = "38,76,76"
            Case 140 : GetRGBstr = "0,191,255"
            Case 141 : GetRGBstr = "127,223,255"
            Case 142 : GetRGBstr = "0,153,204"
            Case 143 : GetRGBstr = "102,178,204"
            Case 144 : GetRGBstr = "0,114,153"
            Case 145 : GetRGBstr = "76,133,153"
            Case 146 : GetRGBstr = "0,95,127"
            Case 147 : GetRGBstr = "63,111,127"
            Case 148 : GetRGBstr = "0,57,76"
            Case 149 : GetRGBstr = "38,66,76"
            Case 150 : GetRGBstr = "0,127,255"
            Case 151 : GetRGBstr = "127,191,255"
            Case 152 : GetRGBstr = "0,102,204"
            Case 153 : GetRGBstr = "102,153,204"
            Case 154 : GetRGBstr = "0,76,153"
            Case 155 : GetRGBstr = "76,114,153"
            Case 156 : GetRGBstr = "0,63,127"
            Case 157 : GetRGBstr = "63,95,127"
            Case 158 : GetRGBstr = "0,38,76"
            Case 159 : GetRGBstr = "38,57,76"
            Case 160 : GetRGBstr = "0,63,255"
            Case 161 : GetRGBstr = "127,159,255"
            Case 162 : GetRGBstr = "0,51,204"
            Case 163 : GetRGBstr = "102,127,204"
            Case 164 : GetRGBstr = "0,38,153"
            Case 165 : GetRGBstr = "76,95,153"
            Case 166 : GetRGBstr = "0,31,127"
            Case 167 : GetRGBstr = "63,79,127"
            Case 168 : GetRGBstr = "0,19,76"
            Case 169 : GetRGBstr = "38,47,76"
            Case 170 : GetRGBstr = "0,0,255"
            Case 171 : GetRGBstr = "127,127,255"
            Case 172 : GetRGBstr = "0,0,204"
            Case 173 : GetRGBstr = "102,102,204"
            Case 174 : GetRGBstr = "0,0,153"
            Case 175 : GetRGBstr = "76,76,153"
            Case 176 : GetRGBstr = "0,0,127"
            Case 177 : GetRGBstr = "63,63,127"
            Case 178 : GetRGBstr = "0,0,76"
            Case 179 : GetRGBstr = "38,38,76"
            Case 180 : GetRGBstr = "63,0,255"
            Case 181 : GetRGBstr = "159,127,255"
            Case 182 : GetRGBstr = "51,0,204"
            Case 183 : GetRGBstr = "127,102,204"
            Case 184 : GetRGBstr = "38,0,153"
            Case 185 : GetRGBstr = "95,76,153"
            Case 186 : GetRGBstr = "31,0,127"
            Case 187 : GetRGBstr = "79,63,127"
            Case 188 : GetRGBstr = "19,0,76"
            Case 189 : GetRGBstr = "47,38,76"
            Case 190 : GetRGBstr = "127,0,255"
            Case 191 : GetRGBstr = "191,127,255"
            Case 192 : GetRGBstr = "102,0,204"
            Case 193 : GetRGBstr = "153,102,204"
            Case 194 : GetRGBstr = "76,0,153"
            Case 195 : GetRGBstr = "114,76,153"
            Case 196 : GetRGBstr = "63,0,127"
            Case 197 : GetRGBstr = "95,63,127"
            Case 198 : GetRGBstr = "38,0,76"
            Case 199 : GetRGBstr = "57,38,76"
            Case 200 : GetRGBstr = "191,0,255"
            Case 201 : GetRGBstr = "223,127,255"
            Case 202 : GetRGBstr = "153,0,204"
            Case 203 : GetRGBstr = "178,102,204"
            Case 204 : GetRGBstr = "114,0,153"
            Case 205 : GetRGBstr = "133,76,153"
            Case 206 : GetRGBstr = "95,0,127"
            Case 207 : GetRGBstr = "111,63,127"
            Case 208 : GetRGBstr = "57,0,76"
            Case 209 : GetRGBstr = "66,38,76"
            Case 210 : GetRGBstr = "255,0,255"
            Case 211 : GetRGBstr = "255,127,255"
            Case 212 : GetRGBstr = "204,0,204"
            Case 213 : GetRGBstr = "204,102,204"
            Case 214 : GetRGBstr = "153,0,153"
            Case 215 : GetRGBstr = "153,76,153"
            Case 216 : GetRGBstr = "127,0,127"
            Case 217 : GetRGBstr = "127,63,127"
            Case 218 : GetRGBstr = "76,0,76"
            Case 219 : GetRGBstr = "76,38,76"
            Case 220 : GetRGBstr = "255,0,191"
            Case 221 : GetRGBstr = "255,127,223"
            Case 222 : GetRGBstr = "204,0,153"
            Case 223 : GetRGBstr = "204,102,178"
            Case 224 : GetRGBstr = "153,0,114"
            Case 225 : GetRGBstr = "153,76,133"
            Case 226 : GetRGBstr = "127,0,95"
            Case 227 : GetRGBstr = "127,63,111"
            Case 228 : GetRGBstr = "76,0,57"
            Case 229 : GetRGBstr = "76,38,66"
            Case 230 : GetRGBstr = "255,0,127"
            Case 231 : GetRGBstr = "255,127,191"
            Case 232 : GetRGBstr = "204,0,102"
            Case 233 : GetRGBstr = "204,102,153"
            Case 234 : GetRGBstr = "153,0,76"
            Case 235 : GetRGBstr = "153,76,114"
            Case 236 : GetRGBstr = "127,0,63"
            Case 237 : GetRGBstr = "127,63,95"
            Case 238 : GetRGBstr = "76,0,38"
            Case 239 : GetRGBstr = "76,38,57"
            Case 240 : GetRGBstr = "255,0,63"
            Case 241 : GetRGBstr = "255,127,159"
            Case 242 : GetRGBstr = "204,0,51"
            Case 243 : GetRGBstr = "204,102,127"
            Case 244 : GetRGBstr = "153,0,38"
            Case 245 : GetRGBstr = "153,76,95"
            Case 246 : GetRGBstr = "127,0,31"
            Case 247 : GetRGBstr = "127,63,79"
            Case 248 : GetRGBstr = "76,0,19"
            Case 249 : GetRGBstr = "76,38,47"
            Case 250 : GetRGBstr = "51,51,51"
            Case 251 : GetRGBstr = "91,91,91"
            Case 252 : GetRGBstr = "132,132,132"
            Case 253 : GetRGBstr = "173,173,173"
            Case 254 : GetRGBstr = "214,214,214"
            Case 255 : GetRGBstr = "255,255,255"
            Case Else : GetRGBstr = "255,255,255"
        End Select
    End Function
    ''' <summary>
    ''' Adds the combo box's typed text as an item unless an equal item already exists, so repeated
    ''' calls add no duplicates; an empty text is added once like any other value.
    ''' </summary>
    Public Sub ComboBox_AddItem(ByVal ComboBoxNm As System.Windows.Forms.ComboBox)
        If ComboBox_HasItem(ComboBoxNm, ComboBoxNm.Text) = False Then
            ComboBoxNm.Items.Add(ComboBoxNm.Text)
        End If
    End Sub
    Public Function ComboBox_HasItem(ByVal ComboBoxNm As System.Windows.Forms.ComboBox, ByVal ItemStr As String) As Boolean
        Dim i As Long = 0
        Dim IsHas As Boolean = False
        For i = 0 To ComboBoxNm.Items.Count - 1
            If ComboBoxNm.Items(i) = ItemStr Then
                IsHas = True
                Exit For
            End If
        Next
        Return IsHas
    End Function
    ''' <summary>
    ''' Repeats until an empty pick. Of the picked text, only items on layers whose names start with
    ''' "syvarix" are coloured yellow and copied into a new block, which is inserted at the origin
    ''' at scale 1; then the picked text is erased.
    ''' </summary>
    Public Sub SsetToBlock() '选择集转换成图块
        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        Dim PreTextStr As String
        Dim i, j As Long
        Dim InsertBlock As AutoCAD.AcadBlock
        Dim InsertPoint(2) As Double

        On Error Resume Next
        ForceForegroundWindow(AcadHwnd)
        Cjxzj()
        Thisdrawing.Utility.Prompt("框选生成块" & vbCrLf)
BigLoop:
        Sset.Clear()
        FilterType(0) = 0
        FilterData(0) = "Text"
        Sset.SelectOnScreen(FilterType, FilterData)
        If Sset.Count = 0 Then Exit Sub

        ' Keeps the counter in 1 to 10, so up to ten blocks made within the same second still get
        ' different names.
        If Block_i > 9 Then
            Block_i = 0
        End If
        Block_i = Block_i + 1
        ' The name is "DORREZO", a 14-digit timestamp and the counter.
        PreTextStr = "DORREZO" & MyNowStr() & Block_i
        InsertBlock = Thisdrawing.Blocks.Add(InsertPoint, PreTextStr)

        Dim objs(0) As AutoCAD.AcadEntity    '定义对象数组，用来存储第i个实体
        Dim Entityp As AutoCAD.AcadEntity
        j = -1
        For i = 0 To Sset.Count - 1   '循环选择集
            Entityp = Sset.Item(i)
            If VB.Left(Entityp.Layer, 7) = "syvarix" Then
                j = j + 1
                ReDim Preserve objs(j)      '更新存储第i个实体
                objs(j) = Sset.Item(i)      '把第i个实体放在 objs(j)数组中
                ' The colour is set on the originals before copying so that the copies inside the
                ' block come out yellow.
                objs(j).color = AutoCAD.ACAD_COLOR.acYellow
            End If
        Next
        Thisdrawing.CopyObjects(objs, InsertBlock)

        Thisdrawing.ModelSpace.InsertBlock(InsertPoint, PreTextStr, 1, 1, 1, 0)
        Sset.Erase()    '删除原图中被组成块的实体
        GoTo BigLoop

    End Sub
    ''' <summary>
    ''' Returns the current time as 14 digits: a four-digit year followed by two-digit month, day,
    ''' hour, minute and second.
    ''' </summary>
    Public Function MyNowStr() As String
        Dim RString As String
        RString = Year(Now) & Format(Month(Now), "00") & Format(Now.Day, "00") & Format(Hour(Now), "00") & Format(Minute(Now), "00") & Format(Second(Now), "00")
        Return RString
    End Function

    ''' <summary>
    ''' Builds FileText from the pick: a header row, then one numbered row per generated block or
    ''' syvarix text whose result is longer than four characters, then a total row with Heji.
    ''' Skipped entities do not use up a row number, and entities of other types are ignored.
    ''' </summary>
    Public Sub OutCsv()
        Dim CsvStr As String = ""
        Dim j As Long = 0
        Dim Xh As Long = 0
        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        Dim MyLineTextStr As String = ""
        On Error Resume Next
        FileText = "序号,工程量计算式,小计" & vbCrLf
        ForceForegroundWindow(AcadHwnd)
        Thisdrawing = AcadApp.ActiveDocument
        Cjxzj()
        Sset.Clear()
        Sset.SelectOnScreen()
        Heji = 0

        Xh = 1
        For j = 0 To Sset.Count - 1
            Entobj = Sset.Item(j)
            If Entobj.ObjectName = "AcDbBlockReference" Then
                BlockRefObj = Entobj
                MyLineTextStr = GetTextBlock_LineTextStr()
                MyLineTextStr = Trim(MyLineTextStr)
                If Len(MyLineTextStr) > 4 Then
                    CsvStr = Xh & "," & MyLineTextStr
                    Xh = Xh + 1
                    FileText = FileText & CsvStr & vbCrLf
                End If
            ElseIf Entobj.ObjectName = "AcDbText" Then
                TextObj = Entobj
                MyLineTextStr = GetTextObj_LineTextStr()
                MyLineTextStr = Trim(MyLineTextStr)
                If Len(MyLineTextStr) > 4 Then
                    CsvStr = Xh & "," & MyLineTextStr
                    Xh = Xh + 1
                    FileText = FileText & CsvStr & vbCrLf
                End If
            End If
            DoEvents()
        Next
        CsvStr = ",合计," & Heji
        FileText = FileText & CsvStr & vbCrLf
    End Sub
    ''' <summary>
    ''' Turns one generated block into "formula,total". A name not starting with "DORREZO", or
    ''' shorter than the 22 characters of a name with a one-digit counter, returns "". Explode
    ''' returns new copies of the block's contents while the reference stays in place, and each copy
    ''' is deleted at Loop1 whether it was used or not.
    ''' </summary>
    Public Function GetTextBlock_LineTextStr() As String
        Dim TextStr As String = ""
        Dim MyLineTextStr As String = ""
        Dim ii As Long
        Dim CurVal As Double = 0
        Dim LineTxtVal As Double = 0
        Dim EqualCharPos As Long = 0
        Dim TmpStr As String = ""

        On Error Resume Next
        If VB.Left(BlockRefObj.Name, 7) <> "DORREZO" Or Len(BlockRefObj.Name) < Len("DORREZO202208222243195") Then
            Exit Function
        End If

        CurVal = 0
        LineTxtVal = 0
        MyLineTextStr = ""
        ExplodedObjectS = BlockRefObj.Explode
        For ii = 0 To UBound(ExplodedObjectS)
            Entobj = ExplodedObjectS(ii)
            If Entobj.ObjectName = "AcDbText" Then
                TextObj = Entobj
                TextStr = TextObj.TextString
                ' Only text in style dorrezo_宋体 on a syvarix layer counts; text containing "平方米"
                ' or "立方米" is skipped as well.
                If TextObj.StyleName <> "dorrezo_宋体" Or VB.Left(TextObj.Layer, 7) <> "syvarix" Then GoTo Loop1 '文字样式不是小锤工具的文字样式，，跳过
                If InStr(TextStr, "平方米") > 0 Or InStr(TextStr, "立方米") > 0 Then GoTo Loop1

                If InStr(TextStr, "=") > 0 Then
                    EqualCharPos = InStr(TextStr, "=") '得到工程量计算式值的“=”号的位置。

                    TmpStr = Mid(TextStr, EqualCharPos + 1) '得到等号后的字符串，即工程量计算值的字符串，如在文字"板:1.6"中得到"1.6"。
                ElseIf InStr(TextStr, ":") > 0 Then
                    EqualCharPos = InStr(TextStr, ":") '得到工程量计算式值的“:”号的位置。

                    TmpStr = Mid(TextStr, EqualCharPos + 1) '得到冒号后的字符串，即工程量计算值的字符串，如在文字"板:1.6"中得到"1.6"。
                Else
                    TmpStr = ""
                End If
                CurVal = 0
                ' If the tail is not a number, the conversion fails and is skipped, so CurVal
                ' stays 0 and that text adds nothing to the total.
                If TmpStr <> "" Then CurVal = TmpStr '将字符串TmpStr转为数值放入CurVal。

                LineTxtVal = LineTxtVal + CurVal
                ' Text starting with 板, 梁, 墙 or 柱 is moved to the front; other text is appended
                ' with "+". For "板:2X0.25=0.5" and "扣板洞:-0.25" the result is
                ' "板:2X0.25=0.5+扣板洞:-0.25,0.25".
                If VB.Left(TextStr, 1) = "板" Or VB.Left(TextStr, 1) = "梁" Or VB.Left(TextStr, 1) = "墙" Or VB.Left(TextStr, 1) = "柱" Then
                    MyLineTextStr = TextStr & "+" & MyLineTextStr
                    TextStr = ""
                End If
                If MyLineTextStr = "" Then
                    MyLineTextStr = TextStr
                Else
                    If TextStr <> "" Then
                        If VB.Right(MyLineTextStr, 1) = "+" Then
                            MyLineTextStr = VB.Left(MyLineTextStr, Len(MyLineTextStr) - 1)
                        End If
                        MyLineTextStr = MyLineTextStr & "+" & TextStr
                    End If
                End If
            End If
Loop1:
            Entobj.Delete()
        Next
        If VB.Right(MyLineTextStr, 1) = "+" Then
            MyLineTextStr = VB.Left(MyLineTextStr, Len(MyLineTextStr) - 1)
        End If
        MyLineTextStr = MyLineTextStr & "," & LineTxtVal
        Heji = Heji + LineTxtVal
        GetTextBlock_LineTextStr = MyLineTextStr
    End Function
    ''' <summary>
    ''' Turns TextObj into "text,value" and adds the value to Heji. Text outside the dorrezo_宋体
    ''' style or off syvarix layers, or containing a total, returns "" and OutCsv then skips it. For
    ''' example "梁:0.75" gives "梁:0.75,0.75".
    ''' </summary>
    Public Function GetTextObj_LineTextStr() As String
        Dim TextStr As String = ""
        Dim MyLineTextStr As String = ""
        Dim CurVal As Double = 0
        Dim LineTxtVal As Double = 0
        Dim EqualCharPos As Long = 0
        Dim TmpStr As String = ""
        On Error Resume Next
        CurVal = 0
        LineTxtVal = 0
        MyLineTextStr = ""
        TextStr = TextObj.TextString
        If TextObj.StyleName <> "dorrezo_宋体" Or VB.Left(TextObj.Layer, 7) <> "syvarix" Then Exit Function
        If InStr(TextStr, "平方米") > 0 Or InStr(TextStr, "立方米") > 0 Then Exit Function

        If InStr(TextStr, "=") > 0 Then
            EqualCharPos = InStr(TextStr, "=") '得到工程量计算式值的“=”号的位置。
            TmpStr = Mid(TextStr, EqualCharPos + 1) '得到等号后的字符串，即工程量计算值的字符串，如在文字"板:1.6"中得到"1.6"。
        ElseIf InStr(TextStr, ":") > 0 Then
            EqualCharPos = InStr(TextStr, ":") '得到工程量计算式值的“:”号的位置。
            TmpStr = Mid(TextStr, EqualCharPos + 1) '得到冒号后的字符串，即工程量计算值的字符串，如在文字"板:1.6"中得到"1.6"。
        Else
            TmpStr = ""
        End If
        ' An empty or non-numeric TmpStr makes this conversion fail; the step is skipped and
        ' CurVal stays 0.
        CurVal = TmpStr '将字符串TmpStr转为数值放入CurVal。
        LineTxtVal = LineTxtVal + CurVal
        Heji = Heji + LineTxtVal
        GetTextObj_LineTextStr = TextStr & "," & TmpStr
    End Function

    ''' <summary>
    ''' Sets the colour number of every picked entity to ColorNumber and asks again until an empty
    ''' pick. Any error jumps to MyErrHandler and ends the routine.
    ''' </summary>
    Public Sub Select_Color1to7(ByVal ColorNumber As Long)
        On Error GoTo MyErrHandler '出错将转移到标号为MyErrHandler的标号位置上。
        Thisdrawing = AcadApp.ActiveDocument  '定义AutoCAD当前图形文件对象
Loop1:
        ForceForegroundWindow(AcadHwnd)
        Cjxzj()
        Sset.Clear()
        Sset.SelectOnScreen()
        If Sset.Count = 0 Then Exit Sub
        For i = 0 To Sset.Count - 1
            Entobj = Sset(i)
            Entobj.color = ColorNumber
            DoEvents()
        Next
        GoTo Loop1
MyErrHandler:
    End Sub
    ''' <summary>
    ''' Gets a 3D polyline's area through the LISP interface: it loads vl-load-com, turns the entity
    ''' handle into an entity name with handent and passes that to vlax-curve-getArea. The result is
    ''' in square drawing units, without the division by 1,000,000 used for the labels.
    ''' </summary>
    Public Function GetPLine3dArea(ByVal Pline3d As AutoCAD.Acad3DPolyline) As Double
        Dim AreaFn
        Dim PLine3DHandleCode
        Dim CadEnt As AutoCAD.AcadEntity
        With AcadApp.Application.GetInterfaceObject("VL.Application.16").ActiveDocument.Functions
            .Item("vl-load-com").funcall
            PLine3DHandleCode = .Item("handent")
            AreaFn = .Item("vlax-curve-getArea")
        End With
        CadEnt = Pline3d
        GetPLine3dArea = AreaFn.funcall(PLine3DHandleCode.funcall(CadEnt.Handle))
    End Function

End Module
End Namespace
