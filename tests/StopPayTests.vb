' Drives the real form StopPay: fills its fields, presses its buttons and reads List1, Mess,
' the fields and the written file. File dialogs are accepted by a timer; no test reaches a MsgBox.
Public Class StopPayTests
    Const Row1 As String = "  0000001   1234569     A123456789   00001500"
    Const Row2 As String = "  0000001   1234569     B123456789   00000200"
    ''' <summary>
    ''' Converts the year to the Minguo count (Gregorian year minus 1911) and appends MMdd, giving
    ''' seven characters for any year from 2011 on. This matches the date layout that YMDcheck and
    ''' txtDate expect.
    ''' </summary>
    ReadOnly Today As String = CStr(DateTime.Today.Year - 1911) & DateTime.Today.ToString("MMdd")

    ''' <summary>
    ''' Showing the form first lets its load code run before the header is overwritten. Both header
    ''' values pass checkAcc, as the checkAcc test shows for 7 and 8 digits.
    ''' </summary>
    Function NewForm() As StopPay
        Dim f As New StopPay
        f.Show()
        f.txtStationNo.Text = "1234569"
        f.txtAccountNo.Text = "12345678"
        Return f
    End Function

    ''' <summary>
    ''' Fills the four row fields with values that pass the checks, then adds them through the real
    ''' button. Only the id and the amount vary between calls.
    ''' </summary>
    Sub AddRow(f As StopPay, id As String, amount As String)
        f.txtCol1.Text = "0000001"
        f.txtCol2.Text = "1234569"
        f.txtCol3.Text = id
        f.txtCol4.Text = amount
        f.Add_btn.PerformClick()
    End Sub

    ' Presses button and accepts the file dialog it opens.
    Sub ClickThroughDialog(f As StopPay, button As Button)
        ' A WinForms timer ticks through the message loop that the modal dialog runs, so the
        ' handler fires while PerformClick is still blocked inside the dialog.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   ' Picks the first open form other than f that has an
                                   ' AcceptButton. The timer is stopped before the click so that a
                                   ' later tick cannot press a second dialog.
                                   If d IsNot f AndAlso d.AcceptButton IsNot Nothing Then
                                       t.Stop()
                                       d.AcceptButton.PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        button.PerformClick()
        ' Reached only after the dialog closes and the button's handler returns.
        t.Dispose()
    End Sub

    ' Stores a setting for the test's body, then puts back what the user had.
    Sub WithSetting(section As String, key As String, value As String, body As Action)
        ' An empty default marks "no earlier value". A key that was unset, or that held an empty
        ' string, is therefore deleted instead of rewritten.
        Dim old As String = GetSetting("PRSB", section, key, "")
        SaveSetting("PRSB", section, key, value)
        Try
            body()
        Finally
            If old = "" Then DeleteSetting("PRSB", section, key) Else SaveSetting("PRSB", section, key, old)
        End Try
    End Sub

    Function LastMess(f As StopPay) As String
        ' The newest message is the last item. This throws if Mess is empty.
        Return CStr(f.Mess.Items(f.Mess.Items.Count - 1))
    End Function

    Function TempDir() As String
        ' A random name under the temp path gives each call a fresh, empty directory.
        Dim d As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Sub StartShowsTodayAndStoredHeader()
        ' The nested calls restore the two keys in reverse order, each after the form has been
        ' disposed.
        WithSetting("SFT", "BuNo", "7654321",
            Sub() WithSetting("SFT", "Account", "87654321",
                Sub()
                    ' Not NewForm, because NewForm would overwrite the header that this test
                    ' expects to come from the stored settings.
                    Using f As New StopPay
                        f.Show()
                        Assert.Equal(Today, f.txtDate.Text)
                        Assert.Equal("7654321", f.txtStationNo.Text)
                        Assert.Equal("87654321", f.txtAccountNo.Text)
                    End Using
                End Sub))
    End Sub

    <Fact>
    Sub AddPutsValidRowInListAndRefusesBadField()
        Using f = NewForm()
            AddRow(f, "A123456789", "1500")
            Assert.Equal(New Object() {Row1}, f.List1.Items.Cast(Of Object).ToArray())
            ' The duplicate key is col1, col2 and id joined without spaces. It sits at the same
            ' index as its row in List1.
            Assert.Equal("0000001" & "1234569" & "A123456789", CStr(f.L1check.Items(0)))
            Assert.Equal("", f.txtCol3.Text)
            ' "1234567" gets code 3 from checkAcc (a check-digit failure), so the add is refused
            ' and List1 keeps one row.
            f.txtCol1.Text = "1234567"
            f.txtCol2.Text = "1234569"
            f.txtCol3.Text = "B123456789"
            f.txtCol4.Text = "1"
            f.Add_btn.PerformClick()
            Assert.Equal("請重新輸入郵局局號(局號錯誤)", LastMess(f))
            Assert.Equal(1, f.List1.Items.Count)
        End Using
    End Sub

    <Fact>
    Sub SelectingRowFillsFields()
        Using f = NewForm()
            AddRow(f, "A123456789", "1500")
            ' Setting SelectedIndex raises the selection change that copies the row back into the
            ' fields, with the amount already zero-padded.
            f.List1.SelectedIndex = 0
            Assert.Equal({"0000001", "1234569", "A123456789", "00001500"},
                         {f.txtCol1.Text, f.txtCol2.Text, f.txtCol3.Text, f.txtCol4.Text})
        End Using
    End Sub

    <Fact>
    Sub UpdateReplacesSelectedRowAndMovesOn()
        Using f = NewForm()
            AddRow(f, "A123456789", "1500")
            AddRow(f, "B123456789", "200")
            f.List1.SelectedIndex = 0
            f.txtCol4.Text = "99"
            f.Upd_btn.PerformClick()
            Assert.Equal("  0000001   1234569     A123456789   00000099", CStr(f.List1.Items(0)))
            ' After the update the next row is selected, and its id is loaded into the fields.
            Assert.Equal(1, f.List1.SelectedIndex)
            Assert.Equal("B123456789", f.txtCol3.Text)
        End Using
    End Sub

    <Fact>
    Sub DeleteRemovesSelectedRowAndItsKey()
        Using f = NewForm()
            AddRow(f, "A123456789", "1500")
            AddRow(f, "B123456789", "200")
            f.List1.SelectedIndex = 0
            f.cmdDeleteOne.PerformClick()
            Assert.Equal(New Object() {Row2}, f.List1.Items.Cast(Of Object).ToArray())
            ' The key at the deleted index goes too, so B's key moves to index 0.
            Assert.Equal("0000001" & "1234569" & "B123456789", CStr(f.L1check.Items(0)))
        End Using
    End Sub

    <Fact>
    Sub CreateWritesOneLinePerRow()
        Using f = NewForm()
            AddRow(f, "A123456789", "1500")
            AddRow(f, "B123456789", "200")
            f.SaveFileDialog1.InitialDirectory = TempDir()
            ' A directory occupies the output file's path, so this first create fails. The message
            ' names the file, and the rows stay in List1.
            Directory.CreateDirectory(Path.Combine(f.SaveFileDialog1.InitialDirectory, "PRSB-STP"))
            ClickThroughDialog(f, f.cmdCreate)
            Assert.Contains("PRSB-STP", LastMess(f))
            Assert.Equal(2, f.List1.Items.Count)
            f.SaveFileDialog1.InitialDirectory = TempDir()
            ClickThroughDialog(f, f.cmdCreate)
            Dim lines = File.ReadAllLines(Path.Combine(f.SaveFileDialog1.InitialDirectory, "PRSB-STP"))
            ' The header is 3 + 7 + 6 + 8 + 7 = 31 characters and the row part is 7 + 7 + 10 + 8 =
            ' 32, which makes the 63 characters checked below.
            Dim head As String = "034" & "1234569" & "      " & "12345678" & Today
            Assert.Equal({head & "00000011234569A12345678900001500", head & "00000011234569B12345678900000200"}, lines)
            Assert.All(lines, Sub(l) Assert.Equal(63, l.Length))
            ' Only a successful write clears List1.
            Assert.Empty(f.List1.Items)
            Assert.Equal("資料已儲存!!", LastMess(f))
        End Using
    End Sub

    <Fact>
    Sub CreateStopsAtRowThatFailsItsCheck()
        Using f = NewForm()
            AddRow(f, "A123456789", "1500")
            ' Adding straight to List1 skips Add_btn and L1check. Create checks each row again on
            ' its own, stops at this one, loads its bad station into txtCol1 and writes nothing.
            f.List1.Items.Add("  1234567   1234569     B123456789   00000200")
            f.cmdCreate.PerformClick()
            Assert.Equal("請重新輸入郵局局號(局號錯誤)", LastMess(f))
            Assert.Equal("1234567", f.txtCol1.Text)
            Assert.Equal(2, f.List1.Items.Count)
        End Using
    End Sub

    <Fact>
    Sub OpenReadsFileBackAndStopsAtUnknownLine()
        Dim dir As String = TempDir()
        Dim file As String = Path.Combine(dir, "PSBP-STP")
        ' The stored directory is where the open dialog starts, so it finds the file written
        ' below.
        WithSetting("main", "dir", dir,
            Sub()
                Using f As New StopPay
                    f.Show()
                    ' Both lines are read even though their prefixes differ. The header fields end
                    ' with the values from the last line read, while the fields show the first
                    ' row.
                    IO.File.WriteAllLines(file, {"0331234569      123456781151215" & "00000011234569A12345678900001500",
                                                 "0340000001      123456781151216" & "00000011234569B12345678900000200"})
                    ClickThroughDialog(f, f.mnuOpen)
                    Assert.Equal({Row1, Row2}, f.List1.Items.Cast(Of String).ToArray())
                    Assert.Equal(2, f.L1check.Items.Count)
                    Assert.Equal({"0000001", "12345678", "1151216"}, {f.txtStationNo.Text, f.txtAccountNo.Text, f.txtDate.Text})
                    Assert.Equal("A123456789", f.txtCol3.Text)
                    ' The unreadable second line is reported with its position. The earlier two
                    ' rows are gone, so opening replaces List1, and the row read before the bad
                    ' line is kept.
                    IO.File.WriteAllLines(file, {"0341234569      123456781151215" & "00000011234569A12345678900001500", "old line"})
                    ClickThroughDialog(f, f.mnuOpen)
                    Assert.Equal("第2筆，存在(舊格式或格式不明)資料!!!", LastMess(f))
                    Assert.Equal(1, f.List1.Items.Count)
                End Using
            End Sub)
    End Sub

    <Fact>
    Sub NewWithNothingUnsavedResetsFields()
        Using f = NewForm()
            f.txtCol1.Text = "0000001"
            f.txtCol3.Text = "A1"
            ' List1 is empty, so nothing unsaved exists and no question is asked. The fields are
            ' cleared and the date is reset to today.
            f.mnuNew.PerformClick()
            Assert.Equal({"", "", Today}, {f.txtCol1.Text, f.txtCol3.Text, f.txtDate.Text})
            Assert.Empty(f.List1.Items)
        End Using
    End Sub

    ' The Yes answer to 開新檔案's question runs BeginNew: the old keys must go with the rows.
    <Fact>
    Sub BeginNewClearsKeysWithRows()
        Using f = NewForm()
            AddRow(f, "A123456789", "1500")
            ' Called directly, because going through the menu with rows present would reach a
            ' MsgBox.
            f.BeginNew()
            Assert.Empty(f.List1.Items)
            Assert.Empty(f.L1check.Items)
        End Using
    End Sub

    <Fact>
    Sub CheckAccTestsLengthDigitsAndCheckDigit()
        Using f As New StopPay
            ' The codes are 0 valid, 1 length differs from the second argument, 2 non-digit
            ' character, 3 failed last-digit check. "1234569" passes where "1234567" fails.
            Assert.Equal(0, f.checkAcc("1234569", 7))
            Assert.Equal(0, f.checkAcc("12345678", 8))
            Assert.Equal(1, f.checkAcc("123456", 7))
            Assert.Equal(1, f.checkAcc("1234569", 8))
            Assert.Equal(2, f.checkAcc("12345a9", 7))
            Assert.Equal(3, f.checkAcc("1234567", 7))
            Assert.Equal(3, f.checkAcc("12345670", 8))
        End Using
    End Sub

    <Fact>
    Sub YMDcheckTestsLengthDigitsYearMonthAndDay()
        Using f As New StopPay
            ' An empty string means valid. Year 106 is not a leap year, so 0228 passes and 0230
            ' fails. Years 098 and 200 are refused.
            Assert.Equal("", f.YMDcheck("1060228"))
            Assert.Equal("長度必須是7個數字  yyymmdd 例 1060125", f.YMDcheck("106022"))
            Assert.Equal("有非數值字元", f.YMDcheck("10602a8"))
            Assert.Equal("年度不存在", f.YMDcheck("0981231"))
            Assert.Equal("年度不存在", f.YMDcheck("2000101"))
            Assert.Equal("月份必須是01~12", f.YMDcheck("1061301"))
            Assert.Equal("日期不存在", f.YMDcheck("1060230"))
        End Using
    End Sub

    <Fact>
    Sub ChkFieldsTestsIdAmountAndDateNotBeforeToday()
        Using f = NewForm()
            ' The second argument picks the check: 3 is the id, 4 the amount, 7 the date. Each
            ' failure posts its reason to Mess.
            Assert.True(f.ChkFields("A123456789", 3))
            Assert.False(f.ChkFields("1123456789", 3))
            Assert.Equal("身分證號第一位必須為英文字!!", LastMess(f))
            Assert.False(f.ChkFields("A12", 3))
            Assert.Equal("身分證號後九位必須為數字", LastMess(f))
            Assert.False(f.ChkFields("A1234567X9", 3))
            Assert.False(f.ChkFields("", 4))
            Assert.Equal("存款金額必須為數字", LastMess(f))
            Assert.False(f.ChkFields("0", 4))
            Assert.Equal("存款金額不可小於等於零", LastMess(f))
            Assert.True(f.ChkFields(Today, 7))
            ' Focus is moved away first, so the last assertion shows that a failed date check puts
            ' focus on txtDate.
            f.txtCol1.Focus()
            Assert.False(f.ChkFields(CStr(CInt(Today) - 1), 7))
            Assert.Equal("轉存日期不得小於本日!!", LastMess(f))
            Assert.Same(f.txtDate, f.ActiveControl)
        End Using
    End Sub

    <Fact>
    Sub FixAmtAndFixStrPadAndCut()
        Using f As New StopPay
            ' FixAMT pads with leading zeros and keeps the rightmost digits, so "123456789" loses
            ' its 1. FixStr pads with trailing spaces and keeps the leftmost characters.
            Assert.Equal("00001500", f.FixAMT("1500", 8))
            Assert.Equal("23456789", f.FixAMT("123456789", 8))
            Assert.Equal("12     ", f.FixStr("12", 7))
            Assert.Equal("1234567", f.FixStr("123456789", 7))
        End Using
    End Sub
End Class
