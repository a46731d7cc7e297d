<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StopPay
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StopPay))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtStationNo = New System.Windows.Forms.TextBox()
        Me.txtAccountNo = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.pgExit = New System.Windows.Forms.Button()
        Me.txtCol1 = New System.Windows.Forms.TextBox()
        Me.txtCol2 = New System.Windows.Forms.TextBox()
        Me.txtCol3 = New System.Windows.Forms.TextBox()
        Me.txtCol4 = New System.Windows.Forms.TextBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.mnuOpen = New System.Windows.Forms.Button()
        Me.mnuNew = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdCreate = New System.Windows.Forms.Button()
        Me.cmdDeleteOne = New System.Windows.Forms.Button()
        Me.Upd_btn = New System.Windows.Forms.Button()
        Me.Add_btn = New System.Windows.Forms.Button()
        Me.Mess = New System.Windows.Forms.ListBox()
        Me.L1check = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "資料代號"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(106, 59)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ReadOnly = True
        Me.txtCode.Size = New System.Drawing.Size(48, 34)
        Me.txtCode.TabIndex = 1
        Me.txtCode.Text = "034"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(163, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 25)
        Me.Label4.TabIndex = 147
        Me.Label4.Text = "委託郵局局號"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(411, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 25)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "劃撥帳號"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(628, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 25)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "轉存日期"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtStationNo
        '
        Me.txtStationNo.BackColor = System.Drawing.Color.White
        Me.txtStationNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtStationNo.Location = New System.Drawing.Point(297, 59)
        Me.txtStationNo.MaxLength = 7
        Me.txtStationNo.Name = "txtStationNo"
        Me.txtStationNo.Size = New System.Drawing.Size(104, 34)
        Me.txtStationNo.TabIndex = 0
        Me.txtStationNo.Text = "1234567"
        '
        'txtAccountNo
        '
        Me.txtAccountNo.BackColor = System.Drawing.Color.White
        Me.txtAccountNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAccountNo.Location = New System.Drawing.Point(505, 59)
        Me.txtAccountNo.MaxLength = 8
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.Size = New System.Drawing.Size(104, 34)
        Me.txtAccountNo.TabIndex = 1
        Me.txtAccountNo.Text = "12345678"
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.Color.White
        Me.txtDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate.Location = New System.Drawing.Point(722, 59)
        Me.txtDate.MaxLength = 7
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(104, 34)
        Me.txtDate.TabIndex = 2
        Me.txtDate.Text = "1060317"
        '
        'pgExit
        '
        Me.pgExit.Location = New System.Drawing.Point(815, 4)
        Me.pgExit.Name = "pgExit"
        Me.pgExit.Size = New System.Drawing.Size(106, 36)
        Me.pgExit.TabIndex = 14
        Me.pgExit.Text = "離開"
        Me.pgExit.UseVisualStyleBackColor = True
        '
        'txtCol1
        '
        Me.txtCol1.BackColor = System.Drawing.Color.White
        Me.txtCol1.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtCol1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCol1.Location = New System.Drawing.Point(38, 146)
        Me.txtCol1.MaxLength = 7
        Me.txtCol1.Name = "txtCol1"
        Me.txtCol1.Size = New System.Drawing.Size(82, 31)
        Me.txtCol1.TabIndex = 3
        Me.txtCol1.Text = "1234567"
        '
        'txtCol2
        '
        Me.txtCol2.BackColor = System.Drawing.Color.White
        Me.txtCol2.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtCol2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCol2.Location = New System.Drawing.Point(140, 146)
        Me.txtCol2.MaxLength = 7
        Me.txtCol2.Name = "txtCol2"
        Me.txtCol2.Size = New System.Drawing.Size(91, 31)
        Me.txtCol2.TabIndex = 4
        Me.txtCol2.Text = "1234567"
        '
        'txtCol3
        '
        Me.txtCol3.BackColor = System.Drawing.Color.White
        Me.txtCol3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCol3.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtCol3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCol3.Location = New System.Drawing.Point(251, 146)
        Me.txtCol3.MaxLength = 10
        Me.txtCol3.Name = "txtCol3"
        Me.txtCol3.Size = New System.Drawing.Size(112, 31)
        Me.txtCol3.TabIndex = 5
        Me.txtCol3.Text = "A123456789"
        '
        'txtCol4
        '
        Me.txtCol4.BackColor = System.Drawing.Color.White
        Me.txtCol4.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtCol4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCol4.Location = New System.Drawing.Point(381, 146)
        Me.txtCol4.MaxLength = 8
        Me.txtCol4.Name = "txtCol4"
        Me.txtCol4.Size = New System.Drawing.Size(89, 31)
        Me.txtCol4.TabIndex = 6
        Me.txtCol4.Text = "12345678"
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.List1.FormattingEnabled = True
        Me.List1.ItemHeight = 20
        Me.List1.Items.AddRange(New Object() {"  1234567   1234567     A123456789   12345678", "  1234567   1234567     A123456789   12345678"})
        Me.List1.Location = New System.Drawing.Point(17, 218)
        Me.List1.Name = "List1"
        Me.List1.ScrollAlwaysVisible = True
        Me.List1.Size = New System.Drawing.Size(486, 264)
        Me.List1.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 25)
        Me.Label5.TabIndex = 163
        Me.Label5.Text = "立帳局號"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(140, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 25)
        Me.Label6.TabIndex = 164
        Me.Label6.Text = "存款帳號"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(256, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 25)
        Me.Label7.TabIndex = 165
        Me.Label7.Text = "身分證號"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(378, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 25)
        Me.Label8.TabIndex = 166
        Me.Label8.Text = "存款金額"
        '
        'mnuOpen
        '
        Me.mnuOpen.Location = New System.Drawing.Point(7, 4)
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(106, 36)
        Me.mnuOpen.TabIndex = 11
        Me.mnuOpen.Text = "開啟舊檔"
        Me.mnuOpen.UseVisualStyleBackColor = True
        '
        'mnuNew
        '
        Me.mnuNew.Location = New System.Drawing.Point(125, 4)
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(106, 36)
        Me.mnuNew.TabIndex = 12
        Me.mnuNew.Text = "開新檔案"
        Me.mnuNew.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 25)
        Me.Label9.TabIndex = 169
        Me.Label9.Text = "輸入資料"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(12, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(491, 89)
        Me.Label10.TabIndex = 170
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(527, 194)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 25)
        Me.Label11.TabIndex = 171
        Me.Label11.Text = "處理訊息"
        '
        'cmdCreate
        '
        Me.cmdCreate.Location = New System.Drawing.Point(787, 108)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(134, 36)
        Me.cmdCreate.TabIndex = 10
        Me.cmdCreate.Text = "產生止付檔"
        Me.cmdCreate.UseVisualStyleBackColor = True
        '
        'cmdDeleteOne
        '
        Me.cmdDeleteOne.BackColor = System.Drawing.Color.LavenderBlush
        Me.cmdDeleteOne.Location = New System.Drawing.Point(699, 154)
        Me.cmdDeleteOne.Name = "cmdDeleteOne"
        Me.cmdDeleteOne.Size = New System.Drawing.Size(127, 36)
        Me.cmdDeleteOne.TabIndex = 9
        Me.cmdDeleteOne.Text = "刪除所選"
        Me.cmdDeleteOne.UseVisualStyleBackColor = False
        '
        'Upd_btn
        '
        Me.Upd_btn.BackColor = System.Drawing.Color.Honeydew
        Me.Upd_btn.Location = New System.Drawing.Point(613, 154)
        Me.Upd_btn.Name = "Upd_btn"
        Me.Upd_btn.Size = New System.Drawing.Size(80, 36)
        Me.Upd_btn.TabIndex = 8
        Me.Upd_btn.Text = "修正"
        Me.Upd_btn.UseVisualStyleBackColor = False
        '
        'Add_btn
        '
        Me.Add_btn.BackColor = System.Drawing.Color.Honeydew
        Me.Add_btn.Location = New System.Drawing.Point(521, 154)
        Me.Add_btn.Name = "Add_btn"
        Me.Add_btn.Size = New System.Drawing.Size(76, 36)
        Me.Add_btn.TabIndex = 7
        Me.Add_btn.Text = "新增"
        Me.Add_btn.UseVisualStyleBackColor = False
        '
        'Mess
        '
        Me.Mess.FormattingEnabled = True
        Me.Mess.ItemHeight = 25
        Me.Mess.Location = New System.Drawing.Point(521, 218)
        Me.Mess.Name = "Mess"
        Me.Mess.Size = New System.Drawing.Size(400, 254)
        Me.Mess.TabIndex = 172
        '
        'L1check
        '
        Me.L1check.FormattingEnabled = True
        Me.L1check.ItemHeight = 25
        Me.L1check.Location = New System.Drawing.Point(278, 369)
        Me.L1check.Name = "L1check"
        Me.L1check.Size = New System.Drawing.Size(37, 29)
        Me.L1check.TabIndex = 173
        Me.L1check.Visible = False
        '
        'StopPay
        '
        Me.AcceptButton = Me.Add_btn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(928, 491)
        Me.ControlBox = False
        Me.Controls.Add(Me.L1check)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Add_btn)
        Me.Controls.Add(Me.Upd_btn)
        Me.Controls.Add(Me.cmdDeleteOne)
        Me.Controls.Add(Me.cmdCreate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.mnuNew)
        Me.Controls.Add(Me.mnuOpen)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.txtCol4)
        Me.Controls.Add(Me.txtCol3)
        Me.Controls.Add(Me.txtCol2)
        Me.Controls.Add(Me.txtCol1)
        Me.Controls.Add(Me.pgExit)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.txtAccountNo)
        Me.Controls.Add(Me.txtStationNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Mess)
        Me.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "StopPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "StopPay-止付資料輸入作業"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtStationNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents pgExit As System.Windows.Forms.Button
    Friend WithEvents txtCol1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCol2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCol3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCol4 As System.Windows.Forms.TextBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mnuOpen As System.Windows.Forms.Button
    Friend WithEvents mnuNew As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdCreate As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteOne As System.Windows.Forms.Button
    Friend WithEvents Upd_btn As System.Windows.Forms.Button
    Friend WithEvents Add_btn As System.Windows.Forms.Button
    Friend WithEvents Mess As System.Windows.Forms.ListBox
    Friend WithEvents L1check As System.Windows.Forms.ListBox

End Class
