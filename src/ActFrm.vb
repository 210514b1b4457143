''' <summary>
''' Activation dialog that checks a login and activation code against keys derived from the
''' machine's drives, then writes a license file. Button1_Click calls DevEngine.GetAllHDDs and walks
''' the dev array. For each entry not rejected by DevEngine.CheckBan, it asks GetMySN for four
''' candidate keys built from the upper-cased entry and the login. A match sets Act, possibly sets
''' BetaTester, saves the license and closes the form. The GetMySN functions hash both inputs with
''' TICore.GenerateMD5, strip some characters and interleave the two results.
''' </summary>
Public Class ActFrm

    Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Setting the wait cursor and pumping messages lets the form repaint before the drive
        ' query blocks the UI thread.
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        ' Both fields must hold at least three characters; otherwise the handler returns before
        ' any device lookup.
        If LoginText.Text.Length < 3 Then
            MsgBox("Введите логин!", MsgBoxStyle.Exclamation)                      'Wrong login
            Exit Sub
        End If
        If PassText.Text.Length < 3 Then
            MsgBox("Введите код активации!", MsgBoxStyle.Exclamation)                      'Wrong acttivation code
            Exit Sub
        End If
        DevEngine.GetAllHDDs()
        System.Windows.Forms.Application.DoEvents()
        Threading.Thread.Sleep(77)

        Dim Act As Boolean = False
        Dim i, z As Integer
        Dim SN() As String
        Dim ActKey As String
        ' The handler reads dev right after calling DevEngine.GetAllHDDs, and each entry that
        ' CheckBan does not reject gets its own four candidate keys.
        For i = 0 To dev.Length - 1
            If Not DevEngine.CheckBan(dev(i)) Then
                SN = GetMySN(dev(i).ToUpper, LoginText.Text)

                ' Only surrounding spaces are trimmed, and the comparison is exact and
                ' case-sensitive.
                ActKey = PassText.Text.Trim(" ")             'попробуем найти по нашей хеш-карте наш ключ активации
                For z = 0 To SN.Length - 1
                    If SN(z) = ActKey Then
                        ' The login test upper-cases the text, so any casing of BETATESTER sets
                        ' the BetaTester flag.
                        If LoginText.Text.ToUpper = "BETATESTER" Then
                            BetaTester = True
                            MsgBox("Программа активирована для Бета-теста!", MsgBoxStyle.Information)
                            MsgBox("Внимание! Версии программы для Бета-теста не сохраняют результат своей работы!" & vbNewLine & "(при каждом запуске придётся конфигурировать снова)", MsgBoxStyle.Information)
                        Else
                            MsgBox("Активация прошла успешно!", MsgBoxStyle.Information)  'Successful activation
                        End If
                        ' Act becomes True only on a match, and it alone decides whether the
                        ' failure message appears at the end.
                        Act = True
                        Try
                            ' The license goes to a fixed folder under the all-users profile as
                            ' one line, login|key|Sys.AgentCode, through file number 4. On an
                            ' error the message is shown and the form stays open.
                            Dim currentPath As String = Environ("allusersprofile") & "\TI speed Director"
                            FileOpen(4, currentPath & "\key.lic", OpenMode.Output)       'write license file
                            Print(4, LoginText.Text.Trim(" ") & "|" & ActKey & "|" & Sys.AgentCode)
                            FileClose(4)
                            DevEngine.GetAllHDDs()
                            Me.Close()
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End Try
                    End If
                Next
            End If
        Next

        Me.Cursor = Cursors.Default

        If Act = False Then
            MsgBox("Неверный код активации или логин", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Function GetMySN(ByVal HashCode1 As String, ByVal HashCode2 As String) As String()
        Return GetMySN_(HashCode1, HashCode2)
    End Function
    ''' <summary>
    ''' Produces one key per suffix in prefix, in order "0", "1", "2", "". Each key interleaves two
    ''' stripped hashes: one of HashCode1 plus the suffix, and one of the salted HashCode2 plus the
    ''' same suffix. Errors are silently skipped by On Error Resume Next.
    ''' </summary>
    Protected Function GetMySN_(ByVal HashCode1 As String, ByVal HashCode2 As String) As String()
        On Error Resume Next

        Dim pfx, md5 As String
        Dim ArrHashCode2, AllHashCodes, Code2 As String
        Dim i, i2, i3 As Integer, tmp As Boolean

        Dim prefix() As String = {"0", "1", "2", ""}
        Dim AllHashCodesPlus(prefix.Length - 1) As String


        For i = 0 To prefix.Length - 1
            'Delta 1
            pfx = (HashCode1.Trim(" ") & prefix(i))
            md5 = TICore.GenerateMD5(pfx)
            pfx = md5.Replace("=", "").Replace("+", "").Replace("/", "").Replace("/", "").Replace("\", "").Replace("|", "").Replace("A", "")
            'Delta 2
            ArrHashCode2 = "Qualatec"
            Code2 = HashCode2
            ' For an n-character login, letter i2 lands at index n-1-i2 of the growing string, so
            ' "abcdefgh" becomes "caebtcadleafugQh".
            For i2 = 0 To 7
                Code2 = Code2.Insert(Code2.Length - 1 - (i2 * 2), ArrHashCode2(i2))
            Next
            md5 = TICore.GenerateMD5(Code2.Trim(" ") & prefix(i))
            Code2 = md5.Replace("=", "").Replace("+", "").Replace("/", "").Replace("/", "").Replace("\", "").Replace("|", "").Replace("A", "")
            AllHashCodes = ""

            tmp = False
            ' Even positions come from Code2 and odd ones from pfx at the same index, so Code2
            ' "1234" with pfx "WXYZ" gives "1X3Z".
            i2 = pfx.Length - 1
            If i2 > Code2.Length - 1 Then i2 = Code2.Length
            For i3 = 0 To i2
                If tmp = True Then
                    AllHashCodes = AllHashCodes & pfx.Chars(i3)
                Else
                    AllHashCodes = AllHashCodes & Code2.Chars(i3)
                End If
                tmp = Not tmp
            Next 'i3

            AllHashCodesPlus(i) = AllHashCodes
        Next 'i
        Return AllHashCodesPlus
    End Function
    Function GetMySN2(ByVal HashCode1 As String, ByVal HashCode2 As String) As String
        Return GetMySN2_(HashCode1, HashCode2)
    End Function
    ''' <summary>
    ''' Returns a single string instead of an array, with no suffixes. It strips "Z" rather than "A"
    ''' from the hashes, and interleaves the hash of the salted HashCode2 (even positions) with the
    ''' hash of the thinned HashCode1 (odd positions).
    ''' </summary>
    Protected Function GetMySN2_(ByVal HashCode1 As String, ByVal HashCode2 As String) As String
        On Error Resume Next

        Dim HashCode3 As String = HashCode1
        Dim i As Integer, i2 As Integer, i3 As Integer, tmp As Boolean, AllHashCodes As String
        ' The string shrinks as the loop advances, so indexes 0, 2, 4 apply to the current text:
        ' "abcd" loses "a", then "d", leaving "bc".
        For i = 0 To HashCode3.Length - 1 Step 2
            HashCode3 = HashCode3.Remove(i, 1)
        Next
        HashCode1 = TICore.GenerateMD5(HashCode3.Trim(" ")).Replace("=", "").Replace("+", "").Replace("/", "").Replace("/", "").Replace("\", "").Replace("|", "").Replace("Z", "")

        Dim ArrHashCode2 As String = "Agent"  '65 103 101 110 116
        For i2 = 0 To 5
            HashCode2 = HashCode2.Insert(HashCode2.Length - 1 - (i2 * 2), ArrHashCode2(i2))
        Next
        HashCode2 = TICore.GenerateMD5(HashCode2.Trim(" ")).Replace("=", "").Replace("+", "").Replace("/", "").Replace("/", "").Replace("\", "").Replace("|", "").Replace("Z", "")

        AllHashCodes = ""
        tmp = False
        i2 = HashCode1.Length - 1
        If i2 > HashCode2.Length - 1 Then i2 = HashCode2.Length
        For i3 = 0 To i2
            If tmp = True Then
                AllHashCodes = AllHashCodes & HashCode1.Chars(i3)
            Else
                AllHashCodes = AllHashCodes & HashCode2.Chars(i3)
            End If
            tmp = Not tmp
        Next 'i3
        Return AllHashCodes
    End Function

    Function GetMySN3(ByVal HashCode1 As String, ByVal HashCode2 As String) As String()
        Return GetMySN3_(HashCode1, HashCode2)
    End Function
    ''' <summary>
    ''' Same scheme as GetMySN_, but the suffixes are "_0", "_1", "_2", "_" and a different word is
    ''' inserted into HashCode2, so its keys differ from GetMySN_'s for the same inputs.
    ''' </summary>
    Protected Function GetMySN3_(ByVal HashCode1 As String, ByVal HashCode2 As String) As String()
        On Error Resume Next

        Dim pfx, md5 As String
        Dim ArrHashCode2, AllHashCodes, Code2 As String
        Dim i, i2, i3 As Integer, tmp As Boolean

        Dim prefix() As String = {"_0", "_1", "_2", "_"}
        Dim AllHashCodesPlus(prefix.Length - 1) As String


        For i = 0 To prefix.Length - 1
            'Delta 1
            pfx = (HashCode1.Trim(" ") & prefix(i))
            md5 = TICore.GenerateMD5(pfx)
            pfx = md5.Replace("=", "").Replace("+", "").Replace("/", "").Replace("/", "").Replace("\", "").Replace("|", "").Replace("A", "")
            'Delta 2
            ArrHashCode2 = "MTcfF"   '{77 84 99 102 70} 
            Code2 = HashCode2
            For i2 = 0 To 7
                Code2 = Code2.Insert(Code2.Length - 1 - (i2 * 2), ArrHashCode2(i2))
            Next
            md5 = TICore.GenerateMD5(Code2.Trim(" ") & prefix(i))
            Code2 = md5.Replace("=", "").Replace("+", "").Replace("/", "").Replace("/", "").Replace("\", "").Replace("|", "").Replace("A", "")
            AllHashCodes = ""

            tmp = False
            i2 = pfx.Length - 1
            If i2 > Code2.Length - 1 Then i2 = Code2.Length
            For i3 = 0 To i2
                If tmp = True Then
                    AllHashCodes = AllHashCodes & pfx.Chars(i3)
                Else
                    AllHashCodes = AllHashCodes & Code2.Chars(i3)
                End If
                tmp = Not tmp
            Next 'i3

            AllHashCodesPlus(i) = AllHashCodes
        Next 'i
        Return AllHashCodesPlus
    End Function

    ''' <summary>
    ''' Closes the dialog without writing a license or changing BetaTester.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ActFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
