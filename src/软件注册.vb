Imports System.Security.Cryptography
Imports System.Text
Imports System.Management
Imports System.Windows

''' <summary>
''' Builds a machine code from the CPU ID in WordToolkit.MyCpuID and an expiry date, shows it for
''' copying, and checks an entered registration code against a key derived from the same inputs. The
''' expiry is the time from toolkit.ZL时间获取 plus 99, 399 or 3650 days, chosen by the radio buttons.
''' changshi recomputes the display on load and on each option change, and 注册_Click repeats the same
''' date calculation, so a code only matches under the same option and calendar date. A match sets
''' the shared WordToolkit.登录状态 and 剩余天数, relabels the ribbon button and stores the key in the
''' registry.
''' </summary>
Public Class 软件注册

    Private toolkit As New WordToolkit

    Private Sub 软件注册_Load(sender As Object, e As EventArgs) Handles Me.Load
        changshi()
    End Sub


    Private Sub changshi()
        Dim mycpuid As String = WordToolkit.MyCpuID
        机器码.Text = ""

        Dim 当前时间 As String = CStr(toolkit.ZL时间获取())
        Dim 几年的时间 As Integer
        If RadioButton1.Checked Then
            几年的时间 = 99
        ElseIf RadioButton2.Checked Then
            几年的时间 = 399
        Else
            几年的时间 = 3650
        End If
        ' Only the yyyy-MM-dd part of this date goes into the text, so choosing 399 days gives the
        ' CPU ID, "&&&" and the date 399 days from today.
        Dim 到期时间 As DateTime = Convert.ToDateTime(当前时间).AddDays(几年的时间)

        机器码.Text = AES_Encrypt(mycpuid + "&&&" + 到期时间.ToString("yyyy-MM-dd"), "Word工具箱QQ10000001")

        If WordToolkit.登录状态 = True Then
            Label4.ForeColor = Color.Green
            ' Both branches show the same text; a single remaining day only changes the color to
            ' red.
            If WordToolkit.剩余天数 = 1 Then
                Label4.Text = "已激活（剩余天数：" & WordToolkit.剩余天数 & "天）"
                Label4.ForeColor = Color.Red
            Else
                Label4.Text = "已激活（剩余天数：" & WordToolkit.剩余天数 & "天）"
            End If

        Else
            ' When not registered, Label4 keeps its designer text and only turns red.
            Label4.ForeColor = Color.Red
        End If

    End Sub

    Private Sub 注册_Click(sender As Object, e As EventArgs) Handles 注册.Click
        Dim 当前时间 As String = CStr(toolkit.ZL时间获取())
        Dim 几年的时间 As Integer

        If RadioButton1.Checked Then
            几年的时间 = 99
        ElseIf RadioButton2.Checked Then
            几年的时间 = 399
        Else
            几年的时间 = 3650
        End If

        Dim 到期时间 As DateTime = Convert.ToDateTime(当前时间).AddDays(几年的时间)
        ' Stays Nothing if EncryptDes throws a CryptographicException, and the check below then
        ' treats that as a wrong code.
        Dim 密钥 As String = Nothing
        Try
            密钥 = toolkit.EncryptDes(WordToolkit.MyCpuID + "&&&" + 到期时间.ToString("yyyy-MM-dd"), "asdfklje", "Word工具箱QQ10000001")
        Catch ex As CryptographicException
        End Try

        ' The expected key comes from EncryptDes, not from the AES machine code shown, so the two
        ' strings differ even for the same input.
        If 密钥 IsNot Nothing AndAlso 注册码.Text = 密钥 Then
            WordToolkit.登录状态 = True
            AddInHost.AddInContext.RibbonWrapper.Ribbon1.软件注册.Label = "已激活"
            toolkit.注册表写入("软件信息", "VIP身份", "密钥", 密钥)
            ' Set to the full period length rather than counted from a stored expiry date.
            WordToolkit.剩余天数 = 几年的时间
            MsgBox("软件注册成功，当前剩余天数：" & 几年的时间 & "天")
        Else
            MsgBox("密钥不正确，请重新输入")
        End If
        ' Closes the form whether registration succeeded or failed.
        Me.Close()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        System.Windows.Forms.Clipboard.SetText(机器码.Text)
        System.Windows.MessageBox.Show("复制机器码成功，请詹老师发给詹老师！")

    End Sub

    Public Function AES_Encrypt(ByVal str As String, ByVal password As String) As String
        Dim result As String = Nothing

        Dim cryptoService As New RijndaelManaged()
        Dim hashMD5 As New MD5CryptoServiceProvider()
        Dim encryptString As String = ""

        ' Any exception is swallowed, so the function returns Nothing instead of throwing.
        Try
            Dim Key(31) As Byte
            Dim hash() As Byte = hashMD5.ComputeHash(Encoding.ASCII.GetBytes(password))
            Array.Copy(hash, 0, Key, 0, 16)
            ' The 16-byte MD5 hash fills bytes 0 to 15, then a second copy fills bytes 15 to 30,
            ' so byte 15 becomes hash byte 0 and byte 31 stays zero in the 256-bit key.
            Array.Copy(hash, 0, Key, 15, 16)
            cryptoService.Key = Key
            ' ECB uses no IV, so equal input and password always give the same Base64 text.
            cryptoService.Mode = CipherMode.ECB

            Dim ct As ICryptoTransform = cryptoService.CreateEncryptor
            ' ASCII turns any non-ASCII character into a question mark before encryption.
            Dim plainText As Byte() = Encoding.ASCII.GetBytes(str)
            encryptString = Convert.ToBase64String(ct.TransformFinalBlock(plainText, 0, plainText.Length))
            result = encryptString

        Catch ex As Exception
        End Try

        Return result
    End Function

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so one switch can run changshi
    ''' twice with the same final result.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        changshi()

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        changshi()

    End Sub


    Private Sub 终身版_CheckedChanged(sender As Object, e As EventArgs) Handles 终身版.CheckedChanged
        changshi()

    End Sub

    ''' <summary>
    ''' No Handles clause is attached here; each call opens a new Mytest window.
    ''' </summary>
    Private Sub 软件注册_MouseClick(sender As Object, e As EventArgs)
        Dim f2 As New Mytest()
        f2.Show()
    End Sub



End Class
