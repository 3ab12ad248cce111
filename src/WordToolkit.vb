Imports System.Text
Imports Word = Microsoft.Office.Interop.Word
Imports System.IO
Imports System.Security.Cryptography
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports WordAddIn.Support

Public Class WordToolkit
    ''' <summary>
    ''' Maps numeric codes to message texts. Only 查找替换 fills it, and it rebuilds the entries on
    ''' every call.
    ''' </summary>
    Private errorDictionary As New Dictionary(Of Integer, String)  '错误字典
    Public Shared 登录状态 As Boolean  '表示用户是否已经登陆
    Public Shared 剩余天数 As Integer
    Public Shared MyCpuID As String  '记录本机CPU信息

    ''' <summary>
    ''' The A-suffixed kernel32 profile functions marshal strings in the ANSI code page. The two
    ''' GetPrivateProfileString overloads differ only in the buffer type; INIRead passes a String,
    ''' so the String overload is bound.
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function GetPrivateProfileSection Lib "kernel32" Alias "GetPrivateProfileSectionA" (ByVal lpAppName As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Long

    Public Shared DefaultLength As Integer = 16
    ' The parts of the progress text, as programBarShow.进度条 builds it: "进度:  42%  message".
    Private Const 百分比格式 As String = "{0:0}"
    Private Const 百分号分隔 As String = "%  "
    Private Const 进度标题前缀 As String = "进度:  "

    ''' <summary>
    ''' Returns every entry of one INI section as a list of "key=value" strings, in file order.
    ''' </summary>
    Public Shared Function GetvalueFromSection(ByVal section As String, ByVal iniFile As String) As List(Of String)
        Dim buffer As String = Space(32766)
        Dim result As New List(Of String)
        ' The API writes the entries separated by NUL and ends the block with a double NUL. The
        ' next statement keeps the text before the double NUL, turns each NUL into CR, drops LF
        ' and splits on CR. For example, "a=1\0b=2\0\0" becomes the list "a=1", "b=2". The
        ' 32766-character buffer caps how much of a section can be read.
        GetPrivateProfileSection(section, buffer, 32766, iniFile)
        '以下句子简洁语法
        result = Replace(Replace(Left(buffer, InStr(buffer, Chr(0) & Chr(0)) - 1), Chr(0), Chr(13), 1, -1, vbBinaryCompare), Chr(10), "", 1, -1, vbBinaryCompare).Split(Chr(13)).ToList()
        Return result
    End Function

    ''' <summary>
    ''' Thin wrapper: the API parses the stored value as an integer and returns defaultValue when
    ''' the key is absent.
    ''' </summary>
    Public Shared Function GetIntFromINI(ByVal section As String, ByVal key As String, ByVal defaultValue As Integer, ByVal iniFile As String) As Integer
        Return GetPrivateProfileInt(section, key, defaultValue, iniFile)
    End Function

    ''' <summary>
    ''' Reads one value into a 256-character buffer. The API truncates longer values to fit the
    ''' buffer, and the result is cut at the first NUL.
    ''' </summary>
    Public Shared Function INIRead(ByVal section As String, ByVal key As String, ByVal iniFile As String) As String
        Dim buffer As String = Space(256), length As Integer
        ' The integer 1 is converted implicitly to the string "1", so a missing key or section
        ' yields "1".
        Dim defaultValue As String = 1

        length = GetPrivateProfileString(section, key, defaultValue, buffer, buffer.Length, iniFile)
        Return Left(buffer, InStr(buffer, Chr(0)) - 1)
    End Function

    ''' <summary>
    ''' Normalises the API result: 0 stays 0 to signal failure, and any nonzero success code becomes
    ''' 1.
    ''' </summary>
    Public Shared Function INIWrite(ByVal section As String, ByVal key As String, ByVal value As String, ByVal iniFile As String) As Integer
        Dim result As Integer
        result = WritePrivateProfileString(section, key, value, iniFile)
        Select Case result
            Case 0
                Return 0
        End Select

        Return 1
    End Function


    ''' <summary>
    ''' Counts calls in GlobalState.FindReplaceCalls and shows a message with the running count and
    ''' the text stored under key 2.
    ''' </summary>
    Sub 查找替换() '写分析器的时候用到

        GlobalState.FindReplaceCalls = GlobalState.FindReplaceCalls + 1
        ' Dictionary.Add throws on a duplicate key, so clearing first lets the same four keys be
        ' added again on every call.
        errorDictionary.Clear()
        errorDictionary.Add(1, "word版本不对")
        errorDictionary.Add(2, "gyZZZ发现啦")
        errorDictionary.Add(3, "gyZZZ发现啦")

        errorDictionary.Add(4, "gyZZZ发现啦")


        MsgBox("gyZZZ发现啦" & GlobalState.FindReplaceCalls & errorDictionary.Item(2))

    End Sub

    Public Function ZL时间获取() '没有仁学号，只是写了一个时间获取函数
        Return GetBaiDuTime()
    End Function

    ''' <summary>
    ''' Returns the Date header of an HTTP response as the current time, falling back to the local
    ''' clock. The return type is Object, and the result is Nothing if the response carries no Date
    ''' header and nothing throws.
    ''' </summary>
    Public Function GetBaiDuTime()
        Dim dtdate As Object ' 返回时间
        Dim Wreq As WebRequest = Nothing
        Dim Wres As WebResponse = Nothing
        Dim Whead As WebHeaderCollection = Nothing
        Dim StrServiceDate As String = String.Empty
        Try
            Wreq = WebRequest.Create("http://www.baidu.com")
            ' Timeout is in milliseconds, so an unreachable server fails after 2 seconds and the
            ' Catch supplies DateTime.Now.
            Wreq.Timeout = 2000
            Wreq.Credentials = CredentialCache.DefaultCredentials
            Wres = Wreq.GetResponse()
            Whead = Wres.Headers()
            For Each BaiduIndex As Object In Whead.AllKeys
                If BaiduIndex = "Date" Then
                    StrServiceDate = Whead(BaiduIndex)
                    ' The header uses the HTTP RFC 1123 form ending in "GMT". That designator
                    ' makes the parsed DateTime local time.
                    dtdate = Convert.ToDateTime(StrServiceDate)
                    Exit For
                End If
            Next
        Catch ex As Exception
            dtdate = DateTime.Now
        Finally
            ' Runs on both paths, releasing the request, response and header collection whether
            ' the lookup succeeded or not.
            If Wreq IsNot Nothing Then
                Wreq.Abort()
            End If
            If Wres IsNot Nothing Then
                Wres.Close()
            End If
            If Whead IsNot Nothing Then
                Whead.Clear()
            End If
        End Try
        Return dtdate
    End Function

    ''' <summary>
    ''' Queries daytime-protocol servers on TCP port 13 in list order, and the first server whose
    ''' read succeeds ends the loop. The reply is split on spaces: word 1 holds the date and word 2
    ''' the UTC time. If every server fails, bytesRead stays 0, the split yields one element, and
    ''' words(1) throws IndexOutOfRangeException to the caller.
    ''' </summary>
    Public Function DataStandardTime() As DateTime
        Dim bytes As Byte() = New Byte(1023) {}
        Dim bytesRead As Integer = 0
        ' One client object serves every attempt. A failed attempt only writes a debug line and
        ' moves on to the next host.
        Dim tcpClient As New TcpClient()
        '授时服务器地址列表
        Dim timeServerList As String() = New String() {"time-nw.nist.gov", "time.nist.gov", "time-a.nist.gov", "time-b.nist.gov", "time-a.timefreq.bldrdoc.gov", "time-b.timefreq.bldrdoc.gov", "time-nw.nist.gov", "utcnist.colorado.edu", "nist1.symmetricom.com", "nist1-dc.WiTime.net"}
        For Each timeServer As String In timeServerList
            Try
                '连接授时服务器
                tcpClient.Connect(timeServer, 13)
                '读取其返回的Utc时间
                bytesRead = tcpClient.GetStream().Read(bytes, 0, bytes.Length)
                tcpClient.Close()
                Exit For
            Catch e As Exception
                System.Diagnostics.Debug.WriteLine("尝试连接-读取时出错:")
            End Try
        Next
        Dim Separator As Char() = New Char(0) {" "c}
        ' Only the bytes actually read are decoded, so leftover zeros in the 1024-byte buffer
        ' never reach the parser.
        Dim serverResponse As String = System.Text.Encoding.ASCII.GetString(bytes, 0, bytesRead)
        Dim words As String() = serverResponse.Split(Separator)
        '将取得的时间从格林尼治时区转换到东八区
        Dim serverTime As New DateTime()
        serverTime = DateTime.Parse(words(1) & " " & words(2))
        ' A fixed +8 hours with no daylight-saving handling, so 08:00:00 UTC becomes 16:00:00
        ' whatever the machine's time zone.
        serverTime = serverTime.AddHours(8)
        Return serverTime
    End Function

    ''' <summary>
    ''' DES-encrypts text and returns Base64. The key and IV are taken as UTF-8 bytes, and DES
    ''' rejects anything other than 8 bytes with a CryptographicException.
    ''' </summary>
    Public Function EncryptDes(ByVal plainText As String, Optional key As String = "YOUR_KEY", Optional ByVal iv As String = "YOUR__IV") As String
        '加密
        Dim des As New DESCryptoServiceProvider()
        Dim plainBytes As Byte() = System.Text.Encoding.[Default].GetBytes(plainText)
        des.Key = System.Text.Encoding.UTF8.GetBytes(key)
        des.IV = System.Text.Encoding.UTF8.GetBytes(iv)
        Dim memory As New System.IO.MemoryStream()
        Dim cryptoStream As New CryptoStream(memory, des.CreateEncryptor(), CryptoStreamMode.Write)
        ' StreamWriter encodes in UTF-8 by default, which matches the StreamReader in DecryptDes.
        ' The encrypted bytes therefore come from the writer, not from plainBytes.
        Dim writer As New StreamWriter(cryptoStream)
        writer.Write(plainText)
        writer.Flush()
        ' The writer's Flush only pushes whole blocks. FlushFinalBlock pads and emits the last
        ' block, and without it the ciphertext would be cut short.
        cryptoStream.FlushFinalBlock()
        memory.Flush()
        ' GetBuffer returns the whole internal array, which can be longer than the data, so the
        ' encoding is limited to memory.Length.
        Return Convert.ToBase64String(memory.GetBuffer(), 0, CInt(memory.Length))
    End Function

    ''' <summary>
    ''' Reverses EncryptDes: Base64 decoding, DES decryption and UTF-8 reading, with the same key
    ''' and IV. Bad Base64 raises FormatException, and a wrong key or damaged data raises
    ''' CryptographicException.
    ''' </summary>
    Public Function DecryptDes(ByVal cipherText As String, Optional key As String = "YOUR_KEY", Optional ByVal iv As String = "YOUR__IV") As String
        Dim des As New DESCryptoServiceProvider()
        des.Key = System.Text.Encoding.UTF8.GetBytes(key)
        des.IV = System.Text.Encoding.UTF8.GetBytes(iv)

        ' The key and IV are assigned before this check, so an invalid key still throws even for
        ' empty input.
        If cipherText = "" Then
            Return ("")
        End If
        Dim cipherBytes As Byte() = System.Convert.FromBase64String(cipherText)

        '转化为内存流
        Dim memory As New System.IO.MemoryStream(cipherBytes)
        Dim cryptoStream As New CryptoStream(memory, des.CreateDecryptor(), CryptoStreamMode.Read)
        Dim reader As New System.IO.StreamReader(cryptoStream)
        Dim plainText As String = reader.ReadToEnd()

        Return plainText
    End Function

    ''' <summary>
    ''' The hive is chosen by code "10" to "14" or by the matching Registry property name. The
    ''' method returns the value as a string, or "" when the subkey or value is absent.
    ''' </summary>
    Public Function 注册表读取值(ByVal hive As String, ByVal subKeyPath As String, ByVal valueName As String)
        Dim rootKey As RegistryKey
        If hive = "10" Or hive = "ClassesRoot" Then '设置
            rootKey = Registry.ClassesRoot
        ElseIf hive = "11" Or hive = "CurrentUser" Then '设置
            rootKey = Registry.CurrentUser
        ElseIf hive = "12" Or hive = "LocalMachine" Then '设置
            rootKey = Registry.LocalMachine
        ElseIf hive = "13" Or hive = "Users" Then '设置
            rootKey = Registry.Users
        ElseIf hive = "14" Or hive = "CurrentConfig" Then '设置
            rootKey = Registry.CurrentConfig
        End If

        If rootKey.OpenSubKey(subKeyPath) IsNot Nothing Then '如果有这个文件
            ' A missing value comes back as Nothing, and VB treats Nothing as equal to "", so that
            ' case takes the empty-string branch.
            If rootKey.OpenSubKey(subKeyPath).GetValue(valueName) <> "" Then '如果有默认值

                Return rootKey.OpenSubKey(subKeyPath).GetValue(valueName).ToString

            Else
                Return "" '没有这个值，那么返回空

            End If
        Else
            Return "" '没有这个文件，那么返回空
        End If

    End Function

    ''' <summary>
    ''' CreateSubKey opens the path or creates it, with any missing levels. The String argument
    ''' makes SetValue store a string value.
    ''' </summary>
    Public Sub 注册表写入(ByVal hive As String, ByVal subKeyPath As String, ByVal valueName As String, ByVal value As String)
        Dim rootKey As RegistryKey
        If hive = "10" Or hive = "ClassesRoot" Then '设置
            rootKey = Registry.ClassesRoot
        ElseIf hive = "11" Or hive = "CurrentUser" Then '设置
            rootKey = Registry.CurrentUser
        ElseIf hive = "12" Or hive = "LocalMachine" Then '设置
            rootKey = Registry.LocalMachine
        ElseIf hive = "13" Or hive = "Users" Then '设置
            rootKey = Registry.Users
        ElseIf hive = "14" Or hive = "CurrentConfig" Then '设置
            rootKey = Registry.CurrentConfig
        End If

        rootKey.CreateSubKey(subKeyPath).SetValue(valueName, value)
        rootKey.Close()
    End Sub

    ''' <summary>
    ''' An empty valueName removes the subkey with all its children. Otherwise only the named value
    ''' is removed. The function returns nothing meaningful.
    ''' </summary>
    Public Function 注册表删除(ByVal hive As String, ByVal subKeyPath As String, Optional ByVal valueName As String = "")
        Dim rootKey As RegistryKey
        If hive = "10" Or hive = "ClassesRoot" Then '设置
            rootKey = Registry.ClassesRoot
        ElseIf hive = "11" Or hive = "CurrentUser" Then '设置
            rootKey = Registry.CurrentUser
        ElseIf hive = "12" Or hive = "LocalMachine" Then '设置
            rootKey = Registry.LocalMachine
        ElseIf hive = "13" Or hive = "Users" Then '设置
            rootKey = Registry.Users
        ElseIf hive = "14" Or hive = "CurrentConfig" Then '设置
            rootKey = Registry.CurrentConfig
        End If

        If valueName = "" Then '如果没有指定值就删除这个文件
            ' DeleteSubKeyTree with True throws when the key is absent, which this existence check
            ' avoids.
            If rootKey.OpenSubKey(subKeyPath, True) IsNot Nothing Then
                rootKey.DeleteSubKeyTree(subKeyPath, True) '连同文件下的所有子项一起删除
            End If
        Else

            If rootKey.OpenSubKey(subKeyPath, True) IsNot Nothing Then '如果有这个文件
                Dim subKey As RegistryKey = rootKey.OpenSubKey(subKeyPath, True)
                Try
                    ' With True, a missing value throws ArgumentException. The empty Catch
                    ' swallows that and any other deletion error.
                    subKey.DeleteValue(valueName, True) '删除值
                Catch ex As Exception
                End Try
            End If

        End If


        rootKey.Close()


    End Function

    ''' <summary>
    ''' Draws a bar whose fill is the overall fraction done. The offset, portion and totalPortion
    ''' parameters let several phases share one bar. Example: in the second of two equal phases
    ''' (offset 1, portion 1, totalPortion 2) at step 3 of 6, the ratio is 3/6/2 + 1/2 = 0.75,
    ''' giving a 75% fill.
    ''' </summary>
    Public Sub 进度条(ByVal progressForm As programBarShow, ByVal message As String, ByVal total As Integer, ByVal current As Integer, Optional ByVal offset As Double = 0, Optional ByVal portion As Double = 1, Optional ByVal totalPortion As Double = 1)
        ' Lets the form process pending messages so the bar repaints while the caller's loop keeps
        ' the thread busy.
        Application.DoEvents()
        Dim fullWidth As Double, oldTitle As String, ratio As Double
        fullWidth = progressForm.tmp_lab.Width
        oldTitle = progressForm.Text
        progressForm.Text = "正在处理该功能"

        If progressForm.Visible = False Then
            progressForm.Show()
        End If

        ' A total of 0 makes the ratio infinite or NaN, and the CInt below then throws
        ' OverflowException.
        ratio = (current * portion / total / totalPortion) + offset / totalPortion
        progressForm.lblProgress.Width = CInt(fullWidth * ratio)
        progressForm.lblProgress.BackColor = Color.FromArgb(176, 255, 98)
        progressForm.lblProgress.Visible = True
        progressForm.Label1.Text = String.Format(百分比格式, ratio * 100) & 百分号分隔 & message
        progressForm.Label1.BringToFront()
        progressForm.Text = 进度标题前缀 & String.Format(百分比格式, ratio * 100) & 百分号分隔 & message
        progressForm.Refresh()

        ' The form hides only after the last step of the final phase, when the phases add up to
        ' totalPortion, as with 1 + 1 = 2 above.
        If (current = total) And (offset + portion = totalPortion) Then
            progressForm.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Sets the table text to size five (10.5 pt), removes indents and paragraph spacing, justifies
    ''' the text and centres cells vertically. GlobalState.WordApplication must already be set for
    ''' the row-height conversion.
    ''' </summary>
    Public Sub 选定表格5号居中固定行宽(ByVal table As Word.Table)
        ' 1 设置表格的字体为五号：五号对应的磅数：10.5

        table.Range.Font.Size = 10.5

        table.Range.ParagraphFormat.FirstLineIndent = 0  ' 8 设置首行缩进为：0
        table.Range.ParagraphFormat.CharacterUnitFirstLineIndent = 0  ' 14 设置首行缩进为0字符
        table.Rows.HeightRule = Word.WdRowHeightRule.wdRowHeightExactly  ' 17：设置行高为固定值
        table.Range.ParagraphFormat.SpaceAfter = 0  ' 19.1 ：设置段后间距为0
        table.Range.ParagraphFormat.SpaceBefore = 0  ' 19.2 ：设置段前间距为0
        table.Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphJustify  ' 22：设置对齐方式为：两端对齐
        table.Range.ParagraphFormat.LineUnitBefore = 0  ' 27：设置默认段前行数为0行
        table.Range.ParagraphFormat.LineUnitAfter = 0  ' 29：设置默认段后行数为0行
        table.Rows.Height = GlobalState.WordApplication.CentimetersToPoints(0.65)  '19：设置内容的行高为0.65厘米，要求五号字上下相加在0.6到0.7之间
        ' This overrides the Exactly rule set above: rows end with a minimum of 0.65 cm (about
        ' 18.4 pt) and can grow with their content.
        table.Rows.HeightRule = Word.WdRowHeightRule.wdRowHeightAtLeast  ' 20：设置行高规则为最小值
        table.Range.Cells.VerticalAlignment = Word.WdCellVerticalAlignment.wdCellAlignVerticalCenter  ' 21：设置内容文字垂直居中对齐
        table.Range.ParagraphFormat.LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle  ' 28：设置默认间距：单倍行距

    End Sub

    '只处理选定的表格为三线表
    Public Sub 处理选定表格为三线表()
        ' count and pageList grow only for tables whose cell total shows merged cells.
        Dim count As Int32
        Dim pageList As String

        ' Binds the shared application first, because 选定表格5号居中固定行宽 reads
        ' GlobalState.WordApplication.
        GlobalState.WordApplication = AddInHost.AddInContext.ThisAddIn.Application

        For Each table As Word.Table In GlobalState.WordApplication.Selection.Tables
            table.AutoFitBehavior(Word.WdAutoFitBehavior.wdAutoFitWindow)

            选定表格5号居中固定行宽(table)

            ' Word's COM True is -1. Setting 0 makes a floating, text-wrapped table sit inline.
            If table.Rows.WrapAroundText = -1 Then  '去除文字环绕
                table.Rows.WrapAroundText = 0
            End If

            Dim rowCount As Int32, columnCount As Int32

            table.Borders(Word.WdBorderType.wdBorderVertical).LineStyle = Word.WdLineStyle.wdLineStyleNone  '设置除去表格内部的所有竖线


            table.Range.HighlightColorIndex = Word.WdColorIndex.wdAuto  '删除表格内部的所有高亮

            table.Shading.Texture = Word.WdTextureIndex.wdTextureNone
            table.Shading.ForegroundPatternColor = Word.WdColor.wdColorAutomatic
            table.Shading.BackgroundPatternColor = Word.WdColor.wdColorAutomatic  '除去单元格的背景文字首先应用这个命令

            去除所有框线(table)
            表添加上下框线(table)

            ' All borders were cleared and then the outer top and bottom set to 1.5 pt. A full
            ' grid of r rows by c columns has r×c cells, so 3×4 with two cells merged gives 11 <
            ' 12, and the first row is then reached through the Selection. Word refuses indexed
            ' row access on tables with vertically merged cells, which is why Rows(1) is not used
            ' in that case.
            rowCount = table.Rows.Count : columnCount = table.Columns.Count
            With table
                If table.Range.Cells.Count < rowCount * columnCount Then
                    ' This moves the user's selection to the table's first row.
                    table.Cell(1, 1).Select() '选中第一行第一列单元格，默认第一行为标题
                    GlobalState.WordApplication.Selection.SelectRow() '选中第一行
                    count = count + 1 '计录当前表格
                    pageList = pageList & "第" & count & "个、"
                    ' The 0.75 pt rule under the header is thinner than the 1.5 pt outer rules,
                    ' completing the three-line style.
                    GlobalState.WordApplication.Selection.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle '添加下框线
                    GlobalState.WordApplication.Selection.Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Word.WdLineWidth.wdLineWidth075pt
                Else
                    table.Rows(1).Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle '添加下框线
                    table.Rows(1).Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Word.WdLineWidth.wdLineWidth075pt
                End If
            End With

        Next

    End Sub

    ''' <summary>
    ''' 去除表格的所有边框
    ''' </summary>
    Public Sub 去除所有框线(ByVal table As Word.Table)
        ' Clears all eight border kinds, including both diagonals, so no earlier line survives.
        table.Borders(Word.WdBorderType.wdBorderVertical).LineStyle = Word.WdLineStyle.wdLineStyleNone
        table.Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleNone
        table.Borders(Word.WdBorderType.wdBorderLeft).LineStyle = Word.WdLineStyle.wdLineStyleNone
        table.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleNone
        table.Borders(Word.WdBorderType.wdBorderRight).LineStyle = Word.WdLineStyle.wdLineStyleNone
        table.Borders(Word.WdBorderType.wdBorderHorizontal).LineStyle = Word.WdLineStyle.wdLineStyleNone
        table.Borders(Word.WdBorderType.wdBorderDiagonalDown).LineStyle = Word.WdLineStyle.wdLineStyleNone
        table.Borders(Word.WdBorderType.wdBorderDiagonalUp).LineStyle = Word.WdLineStyle.wdLineStyleNone

    End Sub

    ''' <summary>
    ''' A 1.5 pt rule above the row and a 0.75 pt rule below it.
    ''' </summary>
    Public Sub 添加上下框线(ByVal row As Word.Row)
        row.Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        row.Borders(Word.WdBorderType.wdBorderTop).LineWidth = Word.WdLineWidth.wdLineWidth150pt
        row.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        row.Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Word.WdLineWidth.wdLineWidth075pt
    End Sub

    ''' <summary>
    ''' Both outer rules are 1.5 pt. The header rule is added separately by the callers.
    ''' </summary>
    Public Sub 表添加上下框线(ByVal table As Word.Table)
        table.Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        table.Borders(Word.WdBorderType.wdBorderTop).LineWidth = Word.WdLineWidth.wdLineWidth150pt
        table.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        table.Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Word.WdLineWidth.wdLineWidth150pt
    End Sub

    Public Sub 添加上框线(ByVal row As Word.Row)
        row.Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleSingle  '添加上框线
        row.Borders(Word.WdBorderType.wdBorderTop).LineWidth = Word.WdLineWidth.wdLineWidth150pt  '设置线宽
    End Sub

    Public Sub 添加下框线(ByVal row As Word.Row)
        row.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle  '添加下框线
        row.Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Word.WdLineWidth.wdLineWidth150pt  '设置线宽
    End Sub

    ''' <summary>
    ''' Selects the first row and compares its cell count with the table's column count. Fewer cells
    ''' means merged cells in that row. Returns a Boolean as Object and leaves the selection on that
    ''' row.
    ''' </summary>
    Public Function 第一行有合并单元格(ByVal table As Word.Table)
        table.Cell(1, 1).Select() '选中第一行第一列单元格，默认第一行为标题
        GlobalState.WordApplication.Selection.SelectRow() '选中第一行

        If GlobalState.WordApplication.Selection.Cells.Count < table.Columns.Count Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Applies to the whole active document: white paragraph shading, no highlight, and font
    ''' shading with a black foreground on a white background.
    ''' </summary>
    Public Sub 全文字体清除底色()

        GlobalState.WordApplication = AddInHost.AddInContext.ThisAddIn.Application
        GlobalState.WordApplication.ActiveDocument.Content.Shading.BackgroundPatternColor = Word.WdColor.wdColorWhite
        GlobalState.WordApplication.ActiveDocument.Range().HighlightColorIndex = Word.WdColorIndex.wdAuto

        GlobalState.WordApplication.ActiveDocument.Content.Font.Shading.ForegroundPatternColor = Word.WdColor.wdColorBlack
        GlobalState.WordApplication.ActiveDocument.Content.Font.Shading.BackgroundPatternColor = Word.WdColor.wdColorWhite


    End Sub

    ''' <summary>
    ''' Applies the same three-line formatting as 处理选定表格为三线表, but to every table from the cursor to
    ''' the end of the document. It then reports a count and puts the cursor back at its starting
    ''' point.
    ''' </summary>
    Public Sub 处理全文表格为三线表()
        Dim count As Int32
        Dim pageList As String
        GlobalState.WordApplication = AddInHost.AddInContext.ThisAddIn.Application

        Dim ZL开始 As Integer, ZL结束 As Integer

        ZL开始 = GlobalState.WordApplication.Selection.Start
        ' Content.End - 1 stops the range before the document's final paragraph mark.
        ZL结束 = GlobalState.WordApplication.ActiveDocument.Content.End - 1
        With GlobalState.WordApplication.ActiveDocument.Range(Start:=ZL开始, End:=ZL结束)

            For Each table As Word.Table In .Tables
                table.AutoFitBehavior(Word.WdAutoFitBehavior.wdAutoFitWindow)

                选定表格5号居中固定行宽(table)


                If table.Rows.WrapAroundText = -1 Then  '去除文字环绕
                    table.Rows.WrapAroundText = 0
                End If

                Dim rowCount As Int32, columnCount As Int32

                table.Borders(Word.WdBorderType.wdBorderVertical).LineStyle = Word.WdLineStyle.wdLineStyleNone  '设置除去表格内部的所有竖线


                table.Range.HighlightColorIndex = Word.WdColorIndex.wdAuto  '删除表格内部的所有高亮

                table.Shading.Texture = Word.WdTextureIndex.wdTextureNone
                table.Shading.ForegroundPatternColor = Word.WdColor.wdColorAutomatic
                table.Shading.BackgroundPatternColor = Word.WdColor.wdColorAutomatic  '除去单元格的背景文字首先应用这个命令

                去除所有框线(table)
                表添加上下框线(table)

                rowCount = table.Rows.Count : columnCount = table.Columns.Count
                With table
                    If table.Range.Cells.Count < rowCount * columnCount Then
                        table.Cell(1, 1).Select() '选中第一行第一列单元格，默认第一行为标题
                        GlobalState.WordApplication.Selection.SelectRow() '选中第一行
                        count = count + 1 '计录当前表格
                        pageList = pageList & "第" & count & "个、"
                        GlobalState.WordApplication.Selection.Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle '添加下框线
                        GlobalState.WordApplication.Selection.Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Word.WdLineWidth.wdLineWidth075pt
                    Else
                        table.Rows(1).Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle '添加下框线
                        table.Rows(1).Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Word.WdLineWidth.wdLineWidth075pt
                    End If
                End With

            Next

            ' The summary depends on count, which only tables with merged cells raise. Tables
            ' without merged cells are formatted but not counted.
            If count > 0 Then
                MsgBox("已将前 " & count & " 个表格更改为三线表格，包含有表格的页码为：" & vbCr & pageList)
            Else
                MsgBox("文档中未发现有效表格！")
            End If

            ' 回到原来的的位置
            GlobalState.WordApplication.ActiveDocument.Range(Start:=ZL开始, End:=ZL开始).Select()
        End With
    End Sub

End Class
