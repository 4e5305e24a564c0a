Namespace ELROVEX
Module Module3CADmenu
	Sub XiaoChuiMenu()
		AddMenu("小锤蓝图", "模板、铝模平方计算", "xcltPAL")
		AddMenu("小锤蓝图", "切换到平方", "xcltPf")
		AddMenu("小锤蓝图", "切换到立方", "xcltLf")
		AddMenu("小锤蓝图", "图层工具", "LayerTool")
		AddMenu("小锤蓝图", "钢筋符号一键删除", "DelGjfh")
		AddMenu("小锤蓝图", "梁标注一键补缀", "Lbjbz")
		AddMenu("小锤蓝图", "三维转二维", "zhuanerwei")
		AddMenu("小锤蓝图", "框图炸块", "Ktzk")
		AddMenu("小锤蓝图", "？号文字处理", "whz")
		AddMenu("小锤蓝图", "分解文字跑位还原", "Fjwzpwhy")
		AddMenu("小锤蓝图", "大图清理瘦身", "Purge")
		AddMenu("小锤蓝图", "查看分段长度", "ckfdcd")
		AddMenu("小锤蓝图", "文字查找", "FindText")
		AddMenu("小锤蓝图", "CAD图纸分隔导出", "wblock")
		AddMenu("小锤蓝图", "公式修改工具", "Gsxg")
		AddMenu("小锤蓝图", "斜屋面计算", "xwmjs")
		AddMenu("小锤蓝图", "二次结构计算", "ecjgjs")
		AddMenu("小锤蓝图", "木工翻样下料工具", "Mgfyxl")
	End Sub
	Public Function AddMenu(TopName As String, ItemName As String, Command As String)
		On Error Resume Next
		Dim cadMenuBar As Object
		Dim cadMenuGroup As Object
		Dim cadMenu As Object
		Dim cadMenuItem As Object
		'In this project, I will update cad menu of current session only
		'get session menu group
		cadMenuGroup = Thisdrawing.Application.MenuGroups.Item("acad")
		'create a new top menu if it is not exist 
		cadMenu = cadMenuGroup.Menus.Add(TopName)
		'CAD menu bar object is a little different with Excel, it has not 'items' group
		'So, if the top menu already exist, you only can get it by 'Add' function even don't understand it.
		cadMenu = cadMenuGroup.Menus.Item(TopName)
		'create a sub menu
		Dim MacroString As String : MacroString = String.Concat(ChrW(3), ChrW(3), "_", Command, " ")
		cadMenuItem = cadMenu.AddMenuItem(cadMenu.Count + 1, ItemName, MacroString)

		'load this new menu update to CAD current session
		Call cadMenu.InsertInMenuBar(Thisdrawing.Application.MenuBar.Count + 1)
		Err.Clear()

	End Function
End Module
End Namespace
