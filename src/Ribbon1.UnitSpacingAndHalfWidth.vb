' Cleans up text from a ribbon button, only for a logged-in user. The handler works on the
' selection, or on the whole document when only an insertion point is set, and runs wildcard
' replace-alls before calling 全角转半角. It asks the user to continue, then runs more replacements and
' a loop that checks each match. 全角转半角 rewrites the active document through its WordOpenXML, then
' sets half-width and font properties on every wildcard match. Both methods use _wordApp, which
' the handler assigns first.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class Ribbon1
    Inherits RibbonBase

    Private Sub RunCleanup(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 微克处理加空格.Click
        If WordToolkit.登录状态 = False Then
            ' If the user is not logged in, the handler shows a message and returns before
            ' touching the document.
            MsgBox(Resources2.StringTable.awr(23162), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' 全角转半角 reads _wordApp and does not assign it, so it relies on this assignment.
        _wordApp = AddInHost.AddInContext.ThisAddIn.Application
        ' 获取选择区域
        Dim rngThis As Range
        ' IIf evaluates both branches, so the selection range is read even when the whole document
        ' is chosen.
        rngThis = IIf(_wordApp.Selection.Type = WdSelectionType.wdSelectionIP, _wordApp.ActiveDocument.Content, _wordApp.Selection.Range)

        rngThis.Find.Execute(FindText:=Resources2.StringTable.awr(25492), MatchWildcards:=1, ReplaceWith:=Resources2.StringTable.awr(25500), Replace:=WdReplace.wdReplaceAll)
        rngThis.Find.Execute(FindText:=Resources2.StringTable.awr(25508), MatchWildcards:=1, ReplaceWith:=Resources2.StringTable.awr(25544), Replace:=WdReplace.wdReplaceAll)
        全角转半角(rngThis)

        ' Only Yes continues. No or Cancel shows a message and exits, but the replacements and
        ' conversion above have already changed the document.
        If (MsgBox(Resources2.StringTable.awr(25558), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Resources2.StringTable.awr(25588))) = _
    MsgBoxResult.Yes Then
        Else
            MsgBox(Resources2.StringTable.awr(25608), MsgBoxStyle.OkOnly)
            Exit Sub
        End If


        rngThis.Find.Execute(FindText:=Resources2.StringTable.awr(25642), MatchWildcards:=1, ReplaceWith:=Resources2.StringTable.awr(25680), Replace:=WdReplace.wdReplaceAll)
        rngThis.Find.Execute(FindText:=Resources2.StringTable.awr(25694), MatchWildcards:=1, ReplaceWith:=Resources2.StringTable.awr(25680), Replace:=WdReplace.wdReplaceAll)
        rngThis.Find.Execute(FindText:=Resources2.StringTable.awr(25694), MatchWildcards:=1, ReplaceWith:=Resources2.StringTable.awr(25680), Replace:=WdReplace.wdReplaceAll)
        rngThis.Find.Execute(FindText:=Resources2.StringTable.awr(25720), MatchWildcards:=1, ReplaceWith:=Resources2.StringTable.awr(25680), Replace:=WdReplace.wdReplaceAll)
        ' A duplicate is used because each successful Execute moves the searched range onto the
        ' match, which leaves rngThis unchanged.
        Dim SaveRange As Range = rngThis.Duplicate

        With SaveRange.Find
            .Text = Resources2.StringTable.awr(25752)
            .Font.NameAscii = Resources2.StringTable.awr(25768)
            .MatchWildcards = True
            Do While .Execute()
                ' A late-bound function is applied to the matched text. The inner check and call
                ' run only when the result is 63.
                If NewLateBinding.LateGet(Nothing, GetType(Strings), Resources2.StringTable.awr(25784), New Object() {.Parent}, Nothing, Nothing, Nothing) = 63 Then
                    Dim innerValue As Object = CallByName(CallByName(CallByName(.Parent, Resources2.StringTable.awr(12350), CallType.Get), Resources2.StringTable.awr(12314), CallType.Get), Resources2.StringTable.awr(25794), CallType.Get)
                    If NewLateBinding.LateGet(Nothing, GetType(Strings), Resources2.StringTable.awr(25784), New Object() {innerValue}, Nothing, Nothing, Nothing) <> 32 Then
                        ' This call runs only when the same function gives a value other than 32
                        ' on the value read through the property chain above.
                        CallByName(.Parent, Resources2.StringTable.awr(25806), CallType.Method, Resources2.StringTable.awr(2880))
                    End If
                End If
                ' This call runs after every match, whether or not the checks above passed.
                CallByName(.Parent, Resources2.StringTable.awr(10504), CallType.Method, 0)
            Loop
        End With

        MsgBox(Resources2.StringTable.awr(25834), MsgBoxStyle.OkOnly)

    End Sub

    Public Sub 全角转半角(ByVal target As System.Object)
        ' 转换为WordXML 字符串
        ' 替换所有全角字符 为 半角字符
        ' 重置格式 为 英文半角


        _wordApp.ActiveDocument.Content.InsertXML(Replace(_wordApp.ActiveDocument.Content.WordOpenXML, Resources2.StringTable.awr(25886), TextHelper.azf("")))

        With _wordApp.ActiveDocument.Range.Find
            ' The search covers the whole active document, and each match becomes .Parent for the
            ' property settings below.
            Do While .Execute(FindText:=Resources2.StringTable.awr(26014), MatchWildcards:=1)
                CallByName(.Parent, Resources2.StringTable.awr(25926), CallType.Let, WdCharacterWidth.wdWidthHalfWidth)
                CallByName(CallByName(.Parent, Resources2.StringTable.awr(12396), CallType.Get), Resources2.StringTable.awr(25958), CallType.Let, Resources2.StringTable.awr(25980))
                CallByName(CallByName(.Parent, Resources2.StringTable.awr(12396), CallType.Get), Resources2.StringTable.awr(5910), CallType.Let, Resources2.StringTable.awr(25980))
                Console.WriteLine(CallByName(.Parent, Resources2.StringTable.awr(4078), CallType.Get))
                CallByName(.Parent, Resources2.StringTable.awr(10504), CallType.Method, 0)
            Loop
        End With


    End Sub

End Class
