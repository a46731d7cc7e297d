''' <summary>
''' Builds a list of stop-pay rows that share one header (station number, account number, transfer
''' date), lets the user add, update and delete rows, and loads or saves them as fixed-width text
''' lines. Every add, update and save first runs checkALL, which calls ChkFields on each header and
''' row box in turn. List1 holds the display lines built by GroupALL or Grouptxt. L1check holds a
''' parallel key (office + account + ID) at the same index, so every add, replace and remove must
''' touch both lists at the same position. setLine turns a display line back into the row boxes, and
''' HaveNotSave decides whether exit, new and open ask before discarding edits.
''' </summary>
Public Class StopPay
    Dim HaveNotSave As Boolean
    Dim FTodate As Integer
    Dim L1str As String
    Dim BeginCheck As Boolean

    Private Sub StopPay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Today's date as yyyyMMdd minus 19110000 gives the seven-digit yyymmdd form that YMDcheck
        ' accepts; 20170125 becomes 1060125. It is computed once at load, and ChkFields case 7
        ' compares the transfer date against it.
        FTodate = CInt(DateTime.Today.ToString("yyyyMMdd")) - 19110000
        BeginNew()
    End Sub

    Public Sub BeginNew()
        ' The header boxes start from saved settings and fall back to "" when nothing is stored.
        txtStationNo.Text = GetSetting("PRSB", "SFT", "BuNo", "")
        txtAccountNo.Text = GetSetting("PRSB", "SFT", "Account", "")
        txtDate.Text = CStr(FTodate)
        txtCol1.Text = ""
        txtCol2.Text = ""
        txtCol3.Text = ""
        txtCol4.Text = ""
        List1.Items.Clear()
        L1check.Items.Clear()
        HaveNotSave = False
        ' Assigning txtStationNo.Text above raises TextChanged, which sets BeginCheck to True, so
        ' this reset must stay after those assignments for BeginCheck to end up False.
        BeginCheck = False
        txtStationNo.Focus()
    End Sub

    ''' <summary>
    ''' Returns "" when the date is valid, otherwise a message that ChkFields appends to its own
    ''' text. Year and month are compared as strings, which works only because the length and
    ''' all-digit checks run first. The day is checked by adding 1911 to the year and passing the
    ''' result to IsDate, so "1060229" fails because 2017/02/29 is not a date.
    ''' </summary>
    Function YMDcheck(inField As String) As String
        If inField.Trim.Length <> 7 Then
            YMDcheck = "長度必須是7個數字  yyymmdd 例 1060125"
            Exit Function
        End If
        If isNotNumber(inField) Then
            YMDcheck = "有非數值字元"
            Exit Function
        End If
        Dim pyyy As String = Mid(inField, 1, 3)
        Dim pmm As String = Mid(inField, 4, 2)
        Dim pdd As String = Mid(inField, 6, 2)
        If pyyy > "199" Or pyyy < "099" Then
            YMDcheck = "年度不存在"
            Exit Function
        End If
        If pmm < "01" Or pmm > "12" Then
            YMDcheck = "月份必須是01~12"
            Exit Function
        End If
        If IsDate(CInt(pyyy) + 1911 & "/" & pmm & "/" & pdd) Then
            YMDcheck = ""
        Else
            YMDcheck = "日期不存在"
        End If
    End Function

    ''' <summary>
    ''' Only ASCII codes 48–57 count as digits. An empty string returns False because the loop never
    ''' runs, so callers that must reject "" check for it separately.
    ''' </summary>
    Function isNotNumber(inField As String) As Boolean
        Dim ix As Integer
        Dim ac As Integer
        For ix = 1 To inField.Length
            ac = Asc(Mid(inField, ix, 1))
            If ac < 48 Or ac > 57 Then
                isNotNumber = True
                Exit Function
            End If
        Next
        isNotNumber = False
    End Function

    ''' <summary>
    ''' Returns 0 when valid, 1 for the wrong length, 2 for a non-digit and 3 for a checksum
    ''' mismatch. Digits 1 to ix-1 are weighted 2 to ix, and the check digit is (11 - sum Mod 11)
    ''' Mod 10. For "1234567" the sum is 2+6+12+20+30+42 = 112, and 112 Mod 11 = 2 gives 9, so 7
    ''' fails and "1234569" passes.
    ''' </summary>
    Function checkAcc(Acc As String, ix As Integer) As Integer
        If Acc.Length <> ix Then
            checkAcc = 1
            Exit Function
        End If
        If isNotNumber(Acc) Then
            checkAcc = 2
            Exit Function
        End If
        Dim Chksum As Integer = 0
        Dim ii As Integer
        For ii = 2 To ix
            Chksum += CInt(Mid(Acc, ii - 1, 1)) * ii
        Next
        Chksum = (11 - (Chksum Mod 11)) Mod 10
        If Chksum = CInt(Mid(Acc, ix, 1)) Then
            checkAcc = 0
        Else
            checkAcc = 3
        End If
    End Function

    Private Sub pgExit_Click(sender As Object, e As EventArgs) Handles pgExit.Click
        If HaveNotSave Then
            If MsgBox("有資料修正或新增，確定要(不儲存)結束程式？", MsgBoxStyle.YesNo, Text) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        End
    End Sub

    Private Sub mnuNew_Click(sender As Object, e As EventArgs) Handles mnuNew.Click
        If HaveNotSave Then
            If MsgBox("有資料修正或新增，確定要(不儲存)重新作業？", MsgBoxStyle.YesNo, Text) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        BeginNew()
    End Sub

    ''' <summary>
    ''' One handler filters the five numeric boxes. Digits, Backspace, Enter and ChrW(22) are
    ''' allowed through, and setting Handled drops every other key.
    ''' </summary>
    Private Sub txtStationNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCol1.KeyPress, txtCol4.KeyPress, txtAccountNo.KeyPress, txtStationNo.KeyPress, txtDate.KeyPress, txtCol2.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ChrW(22)
            Case Else
                e.Handled = True ' Keep all other chars from the text control
        End Select
    End Sub

    ''' <summary>
    ''' Uppercase letters are allowed here as well, because ChkFields case 3 requires the ID to
    ''' begin with A–Z.
    ''' </summary>
    Private Sub txtCol3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCol3.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, "A"c To "Z"c, ControlChars.Back, ControlChars.Cr, ChrW(22)
                Exit Sub
            Case Else
                e.Handled = True ' Keep all other chars from the text control
        End Select
    End Sub

    Private Sub Add_btn_Click(sender As Object, e As EventArgs) Handles Add_btn.Click
        If Not checkALL() Then Exit Sub
        Dim outLine As String
        ' GroupALL also sets L1str as a side effect, so it must run before the loop below compares
        ' keys. The amount is not part of the key.
        outLine = GroupALL()
        Dim iRow As Integer
        For iRow = 0 To L1check.Items.Count - 1 Step 1
            If L1check.Items(iRow) = L1str Then
                ' A duplicate key only asks for confirmation. Each match prompts once, and
                ' answering No on any prompt cancels the add.
                If MsgBox("本筆資料已存在，是否要確定新增?", MsgBoxStyle.YesNo, Text) = MsgBoxResult.No Then Exit Sub
            End If
        Next
        List1.Items.Add(outLine)
        L1check.Items.Add(L1str)
        txtCol1.Text = ""
        txtCol2.Text = ""
        txtCol3.Text = ""
        txtCol4.Text = ""
        List1.SelectedIndex = -1
        HaveNotSave = True
    End Sub

    Private Sub Upd_btn_Click(sender As Object, e As EventArgs) Handles Upd_btn.Click
        If List1.SelectedIndex <= -1 Then
            MsgBox("選擇項目已移動，無法修正！！", MsgBoxStyle.OkOnly, Text)
            Exit Sub
        End If
        If Not checkALL() Then Exit Sub
        Dim outLine As String
        outLine = GroupALL()
        Dim iRow As Integer
        For iRow = 0 To L1check.Items.Count - 1 Step 1
            ' The row being replaced is skipped so that it does not count as its own duplicate.
            If iRow <> List1.SelectedIndex Then
                If L1check.Items(iRow) = L1str Then
                    If MsgBox("本筆資料已存在(會有相同兩筆)，是否要確定修正?", MsgBoxStyle.YesNo, Text) = MsgBoxResult.No Then Exit Sub
                End If
            End If
        Next
        List1.Items.Item(List1.SelectedIndex) = outLine
        L1check.Items.Item(List1.SelectedIndex) = L1str
        ' Moving to the next row raises SelectedIndexChanged, which loads that row into the boxes,
        ' so the user can step through the list by repeated updates.
        If List1.SelectedIndex < List1.Items.Count - 1 Then
            List1.SelectedIndex = List1.SelectedIndex + 1
        End If
        HaveNotSave = True
    End Sub

    ''' <summary>
    ''' Offsets follow GroupALL's row layout: office at 3-9, account at 13-19, ID at 25-34, amount
    ''' at 38-45. ChkFields keeps the ID at exactly 10 characters, so they line up.
    ''' </summary>
    Sub setLine(inLine As String)
        txtCol1.Text = Mid(inLine, 3, 7)
        txtCol2.Text = Mid(inLine, 13, 7)
        txtCol3.Text = Mid(inLine, 25, 10)
        txtCol4.Text = Mid(inLine, 38, 8)
    End Sub

    Function GroupALL() As String
        L1str = txtCol1.Text & txtCol2.Text & txtCol3.Text
        ' Fixed display layout: 2 spaces, office (7), 3 spaces, account (7), 5 spaces, ID (10), 3
        ' spaces, then the amount padded to 8 by FixAMT.
        GroupALL = "  " & txtCol1.Text & "   " & txtCol2.Text & "     " & txtCol3.Text & "   " & FixAMT(txtCol4.Text, 8)
    End Function

    ''' <summary>
    ''' Left-pads with zeros or keeps the rightmost ix characters. With ix = 8, "1500" becomes
    ''' "00001500" and "123456789" becomes "23456789".
    ''' </summary>
    Function FixAMT(AMT As String, ix As Integer) As String
        If AMT.Length < ix Then
            FixAMT = StrDup(ix - AMT.Length, "0") & AMT
        ElseIf AMT.Length > ix Then
            FixAMT = Strings.Right(AMT, ix)
        Else
            FixAMT = AMT
        End If
    End Function

    ''' <summary>
    ''' Right-pads with spaces or keeps the leftmost ix characters, so header fields always take
    ''' their full width in the saved line.
    ''' </summary>
    Function FixStr(STR As String, ix As Integer) As String
        If STR.Length < ix Then
            FixStr = STR & StrDup(ix - STR.Length, " ")
        ElseIf STR.Length > ix Then
            FixStr = Strings.Left(STR, ix)
        Else
            FixStr = STR
        End If
    End Function

    Private Sub cmdDeleteOne_Click(sender As Object, e As EventArgs) Handles cmdDeleteOne.Click
        If List1.SelectedIndex = -1 Then
            MsgBox("尚未選擇要刪除項目！！", MsgBoxStyle.OkOnly, Text)
            Exit Sub
        End If
        ' The index is captured first because removing an item from List1 can change
        ' SelectedIndex.
        Dim iSelect As Integer = List1.SelectedIndex
        L1check.Items.RemoveAt(iSelect)
        List1.Items.RemoveAt(iSelect)
        ' Reselecting the same index selects the row that moved up, which loads it into the boxes.
        ' Deleting the last row leaves nothing selected.
        If iSelect < List1.Items.Count Then
            List1.SelectedIndex = iSelect
        End If
        HaveNotSave = True
    End Sub

    ''' <summary>
    ''' intPos picks the field: 1 and 2 are the row's office and account (seven digits with a
    ''' checksum), 3 is the ID, 4 the amount, 5 the station, 6 the account (eight digits with a
    ''' checksum) and 7 the date. On failure it appends a message to Mess, scrolls to it, focuses
    ''' the offending box and returns False. Any other intPos returns True.
    ''' </summary>
    Function ChkFields(strValue As String, intPos As Integer) As Boolean
        Dim RTN As Integer
        Dim RTN1 As String
        Select Case intPos
            Case 1
                RTN = checkAcc(strValue, 7)
                If RTN > 0 Then
                    Select Case RTN
                        Case 1, 2
                            Mess.Items.Add("請重新輸入郵局局號(7碼數字)")
                        Case 3
                            Mess.Items.Add("請重新輸入郵局局號(局號錯誤)")
                        Case Else
                            Mess.Items.Add("請重新輸入郵局局號")
                    End Select
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtCol1.Focus()
                    ChkFields = False
                    Exit Function
                End If
            Case 2
                RTN = checkAcc(strValue, 7)
                If RTN > 0 Then
                    Select Case RTN
                        Case 1, 2
                            Mess.Items.Add("請重新輸入存款帳號(7碼數字)")
                        Case 3
                            Mess.Items.Add("請重新輸入存款帳號(局號錯誤)")
                        Case Else
                            Mess.Items.Add("請重新輸入存款帳號")
                    End Select
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtCol2.Focus()
                    ChkFields = False
                    Exit Function
                End If
            Case 3
                If strValue = "" OrElse Asc(Mid(strValue, 1, 1)) < 65 OrElse Asc(Mid(strValue, 1, 1)) > 90 Then
                    Mess.Items.Add("身分證號第一位必須為英文字!!")
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtCol3.Focus()
                    ChkFields = False
                    Exit Function
                End If
                ' Mid from position 2 is the rest of the ID, which must be exactly nine digits, so
                ' a valid ID is one letter followed by nine digits (ten characters in total).
                If Mid(strValue, 2).Length <> 9 OrElse isNotNumber(Mid(strValue, 2)) Then
                    Mess.Items.Add("身分證號後九位必須為數字")
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtCol3.Focus()
                    ChkFields = False
                    Exit Function
                End If

            Case 4
                If strValue = "" OrElse isNotNumber(strValue) Then
                    Mess.Items.Add("存款金額必須為數字")
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtCol4.Focus()
                    ChkFields = False
                    Exit Function
                End If
                If CInt(strValue) <= 0 Then
                    Mess.Items.Add("存款金額不可小於等於零")
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtCol4.Focus()
                    ChkFields = False
                    Exit Function
                End If
            Case 5
                'StationNo
                RTN = checkAcc(strValue, 7)
                If RTN > 0 Then
                    Select Case RTN
                        Case 1, 2
                            Mess.Items.Add("請重新輸入受託郵局局號(7碼數字)")
                        Case 3
                            Mess.Items.Add("請重新輸入受託郵局局號(局號錯誤)")
                        Case Else
                            Mess.Items.Add("請重新輸入受託郵局局號")
                    End Select
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtStationNo.Focus()
                    ChkFields = False
                    Exit Function
                End If
            Case 6
                'AccountNo
                RTN = checkAcc(strValue, 8)
                If RTN > 0 Then
                    Select Case RTN
                        Case 1, 2
                            Mess.Items.Add("請重新輸入委託單位劃撥帳號(8碼數字)")
                        Case 3
                            Mess.Items.Add("請重新輸入委託單位劃撥帳號(局號錯誤)")
                        Case Else
                            Mess.Items.Add("請重新輸入委託單位劃撥帳號")
                    End Select
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtAccountNo.Focus()
                    ChkFields = False
                    Exit Function
                End If
            Case 7
                'Date
                RTN1 = YMDcheck(strValue)
                If RTN1 <> "" Then
                    'display message
                    Mess.Items.Add("轉存日期" & RTN1 & "!!")
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtDate.Focus()
                    ChkFields = False
                    Exit Function
                End If
                ' Both values use the yyymmdd form, so numeric order matches date order, and a
                ' transfer date equal to today passes.
                If CDbl(strValue) < FTodate Then
                    Mess.Items.Add("轉存日期不得小於本日!!")
                    Mess.SelectedIndex = Mess.Items.Count - 1
                    txtDate.Focus()
                    ChkFields = False
                    Exit Function
                End If
        End Select
        ChkFields = True
        Exit Function
    End Function

    ''' <summary>
    ''' Header fields are checked before row fields, and the first failure stops the check, so only
    ''' one message is added and focus lands on the first bad box.
    ''' </summary>
    Function checkALL() As Boolean
        If Not ChkFields(txtStationNo.Text, 5) Then
            checkALL = False
            Exit Function
        End If
        If Not ChkFields(txtAccountNo.Text, 6) Then
            checkALL = False
            Exit Function
        End If
        If Not ChkFields(txtDate.Text, 7) Then
            checkALL = False
            Exit Function
        End If
        If Not ChkFields(txtCol1.Text, 1) Then
            checkALL = False
            Exit Function
        End If
        If Not ChkFields(txtCol2.Text, 2) Then
            checkALL = False
            Exit Function
        End If
        If Not ChkFields(txtCol3.Text, 3) Then
            checkALL = False
            Exit Function
        End If
        If Not ChkFields(txtCol4.Text, 4) Then
            checkALL = False
            Exit Function
        End If

        checkALL = True
    End Function

    Private Sub txtCol4_LostFocus(sender As Object, e As EventArgs) Handles txtCol4.LostFocus
        If txtCol4.Text <> "" AndAlso Not isNotNumber(txtCol4.Text) Then
            ' Normalises a valid amount to eight digits; "1500" becomes "00001500", matching what
            ' FixAMT produces for the display line.
            txtCol4.Text = Format(CInt(txtCol4.Text), "00000000")
        End If
    End Sub

    Private Sub List1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List1.SelectedIndexChanged
        ' Also fires when code sets SelectedIndex, including -1 after an add, which this guard
        ' ignores.
        If List1.SelectedIndex <= -1 Then Exit Sub
        setLine(CStr(List1.Items(List1.SelectedIndex)))
    End Sub

    Private Sub mnuOpen_Click(sender As Object, e As EventArgs) Handles mnuOpen.Click
        If HaveNotSave Then
            If MsgBox("有資料修正或新增，確定要(不儲存)重新讀入資料？", MsgBoxStyle.YesNo, Text) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Dim Xfilename As String = ""
        Try
            OpenFileDialog1.FileName = Xfilename
            ' The saved directory is used only if it still exists. If the dialog setup throws, the
            ' saved directory is reset to the startup path.
            If Not System.IO.Directory.Exists(GetSetting("PRSB", "main", "dir", Application.StartupPath)) Then
                OpenFileDialog1.InitialDirectory = Application.StartupPath
            Else
                OpenFileDialog1.InitialDirectory = GetSetting("PRSB", "main", "dir", Application.StartupPath)
            End If
            OpenFileDialog1.Title = "開啟舊檔"
            OpenFileDialog1.FileName = "PSBP-STP"
            OpenFileDialog1.Filter = "文字檔 (*.*)|*.*"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Xfilename = System.IO.Path.GetFullPath(OpenFileDialog1.FileName)
            End If
        Catch ex As Exception
            Mess.Items.Add(ex.Message)
            Mess.SelectedIndex = Mess.Items.Count - 1
            SaveSetting("PRSB", "main", "dir", Application.StartupPath)
        End Try

        If Xfilename <> "" Then
            Try
                Dim MyFile As New System.IO.StreamReader(Xfilename)
                Dim OutLine As String
                Dim intLine As Integer = 0
                List1.Items.Clear()
                L1check.Items.Clear()
                HaveNotSave = False
                ' Each non-blank trimmed line must start with "033" or "034" and be at least 63
                ' characters long. Reading stops at the first line that does not, keeping the rows
                ' already loaded. intLine counts only non-blank lines, so the reported number
                ' skips blank lines.
                While Not MyFile.EndOfStream
                    OutLine = MyFile.ReadLine.Trim()
                    If OutLine <> "" Then
                        intLine += 1
                        If (Mid(OutLine, 1, 3) = "033" Or Mid(OutLine, 1, 3) = "034") And OutLine.Length >= 63 Then
                            List1.Items.Add(Grouptxt(OutLine))
                            L1check.Items.Add(L1str)
                        Else
                            Mess.Items.Add("第" & intLine & "筆，存在(舊格式或格式不明)資料!!!")
                            Mess.SelectedIndex = Mess.Items.Count - 1
                            MyFile.Close()
                            Exit Sub
                        End If
                    End If
                End While
                MyFile.Close()
                Mess.Items.Clear()
                Mess.Items.Add("已讀入-->" & Xfilename)
                Mess.SelectedIndex = Mess.Items.Count - 1
                If List1.Items.Count > 0 Then
                    List1.SelectedIndex = 0
                    setLine(CStr(List1.Items(0)))
                End If
            Catch ex As Exception
                Mess.Items.Add(ex.Message)
                Mess.SelectedIndex = Mess.Items.Count - 1
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reads the fixed file layout: station at 4–10, account at 17–24, date at 25–31, office at
    ''' 32–38, row account at 39–45, ID at 46–55 and amount at 56–63. Header boxes are overwritten
    ''' on every line, so the last line's header wins. It also sets L1str for the caller to add to
    ''' L1check.
    ''' </summary>
    Function Grouptxt(LineIn As String) As String
        txtStationNo.Text = Mid(LineIn, 4, 7)
        txtAccountNo.Text = Mid(LineIn, 17, 8)
        txtDate.Text = Mid(LineIn, 25, 7)
        L1str = Mid(LineIn, 32, 7) & Mid(LineIn, 39, 7) & Mid(LineIn, 46, 10)
        Grouptxt = "  " & Mid(LineIn, 32, 7) & "   " & Mid(LineIn, 39, 7) & "     " & Mid(LineIn, 46, 10) & "   " & Mid(LineIn, 56, 8)
    End Function

    Private Sub cmdCreate_Click(sender As Object, e As EventArgs) Handles cmdCreate.Click
        If List1.Items.Count <= 0 Then
            MsgBox("尚未建立資料，無法儲存!!", MsgBoxStyle.OkOnly, Text)
            Exit Sub
        End If
        Dim iRow As Integer
        ' Each row is validated by loading it into the row boxes and running checkALL. The first
        ' bad row stops the save and stays in the boxes, with focus on the bad field.
        For iRow = 0 To List1.Items.Count - 1 Step 1
            setLine(CStr(List1.Items(iRow)))
            If Not checkALL() Then
                Exit Sub
            End If
        Next
        Try
            SaveFileDialog1.Title = ""
            SaveFileDialog1.FileName = "PRSB-STP"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim fi As New System.IO.FileInfo(System.IO.Path.GetFullPath(SaveFileDialog1.FileName))
                Dim MyFile As System.IO.StreamWriter = fi.CreateText()
                For iRow = 0 To List1.Items.Count - 1 Step 1
                    ' Row fields are copied straight from the display line at the offsets setLine
                    ' uses. When txtCode holds three characters, the header plus 6 spaces lines up
                    ' with the positions Grouptxt reads, giving the 63-character line that loading
                    ' requires.
                    MyFile.WriteLine(txtCode.Text & FixStr(txtStationNo.Text, 7) & "      " & FixStr(txtAccountNo.Text, 8) & FixStr(txtDate.Text, 7) & Mid(CStr(List1.Items(iRow)), 3, 7) & Mid(CStr(List1.Items(iRow)), 13, 7) & Mid(CStr(List1.Items(iRow)), 25, 10) & Mid(CStr(List1.Items(iRow)), 38, 8))
                Next
                MyFile.Close()
                ' After a successful write the lists are cleared, so the saved rows are no longer
                ' on screen.
                List1.Items.Clear()
                L1check.Items.Clear()
                HaveNotSave = False
                Mess.Items.Add("儲存-->" & SaveFileDialog1.FileName)
                Mess.Items.Add("資料已儲存!!")

                Mess.SelectedIndex = Mess.Items.Count - 1
            End If
        Catch ex As Exception
            Mess.Items.Add(ex.Message)
            Mess.SelectedIndex = Mess.Items.Count - 1
        End Try
    End Sub

    ''' <summary>
    ''' Any later change to the station box, including Grouptxt loading a file, sets BeginCheck
    ''' again.
    ''' </summary>
    Private Sub txtStationNo_TextChanged(sender As Object, e As EventArgs) Handles txtStationNo.TextChanged
        BeginCheck = True
    End Sub
End Class
