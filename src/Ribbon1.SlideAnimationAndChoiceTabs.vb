' Two ribbon actions drive already-running application instances through late binding: most
' members are reached with CallByName and a name looked up by number in
' Resources2.StringTable.awr, so the compiler checks none of those names. The first walks the
' slides and shapes reached from pptApplication and asks the matcher object for matches in each
' qualifying shape's text. For each match it edits the text around the match, adds entries to a
' slide collection, prunes and adjusts the new entries, and writes the trimmed match text back.
' The second runs five FindAndReplace passes and then hands each paragraph holding a marker string
' to one of four layout helpers, chosen by comparing its length with a limit read from the
' document.
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    Public Sub PPT选定段落出现随机动画函数()
        Dim n, n2 As Integer
        Dim shapeIndex, animationIndex
        n2 = 1
        Dim objShape, objShapeRange
        Dim matcher
        ' The created object is configured by the three CallByName Let calls below before any
        ' shape is read, and it is then reused for every shape.
        matcher = CreateObject(Resources2.StringTable.awr(31472), TextHelper.azf(""))
        CallByName(matcher, Resources2.StringTable.awr(10112), CallType.Let, 1)
        CallByName(matcher, Resources2.StringTable.awr(17834), CallType.Let, 1)
        CallByName(matcher, Resources2.StringTable.awr(31094), CallType.Let, Resources2.StringTable.awr(31702))
        ' GetObject with an empty path attaches to an instance that is already running and raises
        ' an error if none is.
        Dim pptApplication = GetObject(, Resources2.StringTable.awr(27158))
        CallByName(pptApplication, Resources2.StringTable.awr(31728), CallType.Method)
        For Each objSlide As Object In CallByName(CallByName(pptApplication, Resources2.StringTable.awr(27596), CallType.Get), Resources2.StringTable.awr(31748), CallType.Get)
            CallByName(objSlide, Resources2.StringTable.awr(25378), CallType.Method)
            For Each objShape In CallByName(objSlide, Resources2.StringTable.awr(27734), CallType.Get)
                CallByName(objShape, Resources2.StringTable.awr(23624), CallType.Method)
                ' Only shapes for which this property converts to True are searched; the others
                ' are passed over untouched.
                If CBool(CallByName(objShape, Resources2.StringTable.awr(31764), CallType.Get)) Then
                    ' The matches are read once, before any text of this shape is changed
                    ' inside the loop, so each later match is moved by the text inserted so far.
                    Dim inserted As Integer = 0
                    Dim matches = CallByName(matcher, Resources2.StringTable.awr(29558), CallType.Get, CallByName(CallByName(CallByName(objShape, Resources2.StringTable.awr(27780), CallType.Get), Resources2.StringTable.awr(27802), CallType.Get), Resources2.StringTable.awr(4078), CallType.Get))
                    For Each objMatch As Object In matches
                        objShapeRange = CallByName(CallByName(objShape, Resources2.StringTable.awr(27780), CallType.Get), Resources2.StringTable.awr(27802), CallType.Get)
                        CallByName(CallByName(objShapeRange, Resources2.StringTable.awr(12314), CallType.Get, CallByName(objMatch, Resources2.StringTable.awr(17914), CallType.Get) + inserted + 1, CallByName(objMatch, Resources2.StringTable.awr(31792), CallType.Get)), Resources2.StringTable.awr(25378), CallType.Method)
                        Dim matchText As String = CStr(CallByName(CallByName(objShapeRange, Resources2.StringTable.awr(12314), CallType.Get, CallByName(objMatch, Resources2.StringTable.awr(17914), CallType.Get) + inserted, CallByName(objMatch, Resources2.StringTable.awr(31792), CallType.Get) + 1), Resources2.StringTable.awr(4078), CallType.Get))
                        CallByName(CallByName(CallByName(objShapeRange, Resources2.StringTable.awr(12314), CallType.Get, CallByName(objMatch, Resources2.StringTable.awr(17914), CallType.Get) + inserted, CallByName(objMatch, Resources2.StringTable.awr(31792), CallType.Get) + 2), Resources2.StringTable.awr(12314), CallType.Get, 2), Resources2.StringTable.awr(12370), CallType.Method, Resources2.StringTable.awr(31808))
                        Dim followText As String = CStr(CallByName(CallByName(objShapeRange, Resources2.StringTable.awr(12314), CallType.Get, CallByName(objMatch, Resources2.StringTable.awr(17914), CallType.Get) + inserted, CallByName(objMatch, Resources2.StringTable.awr(31792), CallType.Get) + 2 + 3), Resources2.StringTable.awr(4078), CallType.Get))
                        inserted += Len(Resources2.StringTable.awr(31808))
                        ' Assigning objSlide does not disturb the outer For Each, whose enumerator
                        ' keeps its own position. The rest of this iteration works on item 1 of
                        ' this collection, not on the slide being enumerated.
                        objSlide = CallByName(CallByName(CallByName(pptApplication, Resources2.StringTable.awr(31818), CallType.Get), Resources2.StringTable.awr(12160), CallType.Get), Resources2.StringTable.awr(31846), CallType.Get, 1)
                        Dim lastIndex As Integer = CInt(CallByName(CallByName(CallByName(objSlide, Resources2.StringTable.awr(31870), CallType.Get), Resources2.StringTable.awr(31890), CallType.Get), Resources2.StringTable.awr(5896), CallType.Get) + 1)
                        CallByName(CallByName(CallByName(objSlide, Resources2.StringTable.awr(31870), CallType.Get), Resources2.StringTable.awr(31890), CallType.Get), Resources2.StringTable.awr(31918), CallType.Method, CallByName(CallByName(CallByName(pptApplication, Resources2.StringTable.awr(31818), CallType.Get), Resources2.StringTable.awr(12160), CallType.Get), Resources2.StringTable.awr(31940), CallType.Get, 1), 24, 2, 1)
                        ' Walking downward keeps the indexes still to visit valid when an entry is
                        ' deleted; a count of 6 with lastIndex 4 visits 6, 5, 4, and the loop is
                        ' empty if nothing was added.
                        For shapeIndex = CallByName(CallByName(CallByName(objSlide, Resources2.StringTable.awr(31870), CallType.Get), Resources2.StringTable.awr(31890), CallType.Get), Resources2.StringTable.awr(5896), CallType.Get) To lastIndex Step -1
                            Dim shapeText As String = CStr(CallByName(CallByName(CallByName(objSlide, Resources2.StringTable.awr(31870), CallType.Get), Resources2.StringTable.awr(31890), CallType.Get, shapeIndex), Resources2.StringTable.awr(31964), CallType.Get))
                            ' An entry is deleted only when its trimmed text is not found in
                            ' followText; an entry whose trimmed text is empty makes InStr return
                            ' 1, so it is kept.
                            If InStr(Trim(followText), Trim(shapeText)) = 0 Then
                                CallByName(CallByName(CallByName(objSlide, Resources2.StringTable.awr(31870), CallType.Get), Resources2.StringTable.awr(31890), CallType.Get, shapeIndex), Resources2.StringTable.awr(5922), CallType.Method)
                            End If
                        Next
                        ' The upper bound is evaluated once, after the deletions, so this visits
                        ' only the new entries that survived.
                        For animationIndex = lastIndex To CallByName(CallByName(CallByName(objSlide, Resources2.StringTable.awr(31870), CallType.Get), Resources2.StringTable.awr(31890), CallType.Get), Resources2.StringTable.awr(5896), CallType.Get)
                            n = n + 1
                            If n > 1 Then
                                CallByName(CallByName(CallByName(CallByName(objSlide, Resources2.StringTable.awr(31870), CallType.Get), Resources2.StringTable.awr(31890), CallType.Get, animationIndex), Resources2.StringTable.awr(31990), CallType.Get), Resources2.StringTable.awr(32006), CallType.Let, n2)
                            End If
                        Next
                        CallByName(CallByName(CallByName(pptApplication, Resources2.StringTable.awr(31818), CallType.Get), Resources2.StringTable.awr(12160), CallType.Get), Resources2.StringTable.awr(27802), CallType.Let, Mid(matchText, 2))
                    Next
                End If
            Next
        Next
        MsgBox(Resources2.StringTable.awr(32032), MsgBoxStyle.OkOnly)
    End Sub


    ''' <summary>
    ''' Reads charLimit once, then classifies each marker paragraph in a fixed order: over twice the
    ''' limit, under the limit, both halves under the limit, otherwise the fallback.
    ''' </summary>
    Public Sub 选择题自动分行并加入制表符函数()
        Dim charLimit As Integer
        Dim wordApp = GetObject(, Resources2.StringTable.awr(10042))
        Dim insertText As String = Resources2.StringTable.awr(32080)
        ' When this property equals 1, only insertText is passed to the method and the sub
        ' returns; no replacement or paragraph pass runs.
        If CallByName(CallByName(wordApp, Resources2.StringTable.awr(12160), CallType.Get), Resources2.StringTable.awr(4706), CallType.Get) = 1 Then
            CallByName(CallByName(wordApp, Resources2.StringTable.awr(12160), CallType.Get), Resources2.StringTable.awr(12370), CallType.Method, insertText)
            MsgBox(Resources2.StringTable.awr(27522), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' These five calls finish before the loop below reads any paragraph, so the length checks
        ' see whatever they changed, in this order.
        FindAndReplace(Resources2.StringTable.awr(32376), Resources2.StringTable.awr(23780), 1)
        FindAndReplace(Resources2.StringTable.awr(32402), Resources2.StringTable.awr(31002), 1)
        FindAndReplace(Resources2.StringTable.awr(32446), Resources2.StringTable.awr(32502), 1)
        FindAndReplace(Resources2.StringTable.awr(32516), Resources2.StringTable.awr(32542), 1)
        FindAndReplace(Resources2.StringTable.awr(32552), Resources2.StringTable.awr(2880), 1)

        '选择题自动分行
        charLimit = CInt(CallByName(CallByName(CallByName(wordApp, Resources2.StringTable.awr(12182), CallType.Get), Resources2.StringTable.awr(5938), CallType.Get), Resources2.StringTable.awr(32576), CallType.Get))

        For Each objParagraph As Word.Paragraph In CallByName(CallByName(wordApp, Resources2.StringTable.awr(12182), CallType.Get), Resources2.StringTable.awr(10458), CallType.Get)

            If InStr(objParagraph.Range.Text, Resources2.StringTable.awr(32598)) <> 0 Then

                ' The helpers below take no paragraph argument, so selecting first makes this
                ' paragraph the current selection when they run.
                objParagraph.Range.Select()

                ' This raw length still counts the awr(2880) characters, unlike the checks below;
                ' with charLimit 40, a length of 81 goes to PrefixParagraphs.
                If Len(objParagraph.Range.Text) > 2 * charLimit Then
                    PrefixParagraphs()
                    GoTo NextParagraph      '结束该段，进入下一个循环
                End If

                If Len(Replace(objParagraph.Range.Text, Resources2.StringTable.awr(2880), TextHelper.azf(""))) < charLimit Then
                    ' The argument uses the raw length, including the removed characters;
                    ' charLimit 40 with a raw length of 35 passes 5.
                    AddTabStops(charLimit - Len(objParagraph.Range.Text))
                    GoTo NextParagraph      '结束该段，进入下一个循环
                End If

                ' Both the part before the marker and the remainder from it must fit the limit.
                If Len(Replace(Left(objParagraph.Range.Text, InStr(objParagraph.Range.Text, Resources2.StringTable.awr(32598))), Resources2.StringTable.awr(2880), TextHelper.azf(""))) < charLimit _
                    And Len(Replace(Mid(objParagraph.Range.Text, InStr(objParagraph.Range.Text, Resources2.StringTable.awr(32598))), Resources2.StringTable.awr(2880), TextHelper.azf(""))) < charLimit Then
                    分2行()
                    GoTo NextParagraph      '结束该段，进入下一个循环
                End If
                ' Reached only when no earlier case applied, for example charLimit 40 with one
                ' half at 40 or more. The marker's first character counts in both halves of the
                ' check above, because Left ends on it and Mid starts on it.
                FormatChoiceQuestions()
NextParagraph:
            End If
        Next
        ' Shown once after every paragraph has been visited, whichever helpers ran.
        MsgBox(Resources2.StringTable.awr(32606), MsgBoxStyle.OkOnly)
    End Sub
End Class
