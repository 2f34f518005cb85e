<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPowerControl = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.numMin = New System.Windows.Forms.NumericUpDown()
        Me.numHour = New System.Windows.Forms.NumericUpDown()
        Me.lblYotei = New System.Windows.Forms.Label()
        Me.lblSyori1 = New System.Windows.Forms.Label()
        Me.lblNow = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblYotei2 = New System.Windows.Forms.Label()
        Me.lblSyori4 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.numFun = New System.Windows.Forms.NumericUpDown()
        Me.numZi = New System.Windows.Forms.NumericUpDown()
        Me.lblNow2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblSyori2 = New System.Windows.Forms.Label()
        Me.numClosed_Time_Span = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbSelectSoft = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblBatt = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.numBatt = New System.Windows.Forms.NumericUpDown()
        Me.lblSyori3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkVoice_Flg = New System.Windows.Forms.CheckBox()
        Me.chkhybrid_flg = New System.Windows.Forms.CheckBox()
        Me.chkfrom_Command_Prompt_Run_Flg = New System.Windows.Forms.CheckBox()
        Me.txtMoved_Log = New System.Windows.Forms.TextBox()
        Me.txtOpenCommandLine = New System.Windows.Forms.TextBox()
        Me.txtOpenFileName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlOpenFile = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.pnlPostMessage = New System.Windows.Forms.Panel()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.cmbSend_Key3 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbSend_Key2 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbSend_Key1 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbList_for_SendMessage = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.numMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.numFun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.numClosed_Time_Span, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.numBatt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.pnlOpenFile.SuspendLayout()
        Me.pnlPostMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "指定の時が来た際の動作方法："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPowerControl
        '
        Me.cmbPowerControl.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPowerControl.FormattingEnabled = True
        Me.cmbPowerControl.Items.AddRange(New Object() {"電源を切る(Shutdown)", "指定のファイルを開く(FileOpen)", "指定のソフトにキーを送る(SendKeys)"})
        Me.cmbPowerControl.Location = New System.Drawing.Point(257, 19)
        Me.cmbPowerControl.Name = "cmbPowerControl"
        Me.cmbPowerControl.Size = New System.Drawing.Size(312, 27)
        Me.cmbPowerControl.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(38, 142)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(537, 244)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Honeydew
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.numMin)
        Me.TabPage1.Controls.Add(Me.numHour)
        Me.TabPage1.Controls.Add(Me.lblYotei)
        Me.TabPage1.Controls.Add(Me.lblSyori1)
        Me.TabPage1.Controls.Add(Me.lblNow)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(529, 211)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "カウントダウン"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(328, 88)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(57, 45)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "▼"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(328, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(57, 45)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "▲"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(117, 88)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(57, 45)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "▼"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(116, 40)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(58, 45)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "▲"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'numMin
        '
        Me.numMin.Font = New System.Drawing.Font("MS UI Gothic", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numMin.Location = New System.Drawing.Point(239, 64)
        Me.numMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMin.Name = "numMin"
        Me.numMin.Size = New System.Drawing.Size(83, 42)
        Me.numMin.TabIndex = 0
        Me.numMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numMin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numHour
        '
        Me.numHour.Font = New System.Drawing.Font("MS UI Gothic", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numHour.Location = New System.Drawing.Point(28, 64)
        Me.numHour.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numHour.Name = "numHour"
        Me.numHour.Size = New System.Drawing.Size(83, 42)
        Me.numHour.TabIndex = 0
        Me.numHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblYotei
        '
        Me.lblYotei.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYotei.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblYotei.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYotei.Location = New System.Drawing.Point(24, 159)
        Me.lblYotei.Name = "lblYotei"
        Me.lblYotei.Size = New System.Drawing.Size(487, 33)
        Me.lblYotei.TabIndex = 0
        Me.lblYotei.Text = "指定の時が来た際の処理方法："
        Me.lblYotei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyori1
        '
        Me.lblSyori1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyori1.Location = New System.Drawing.Point(78, 136)
        Me.lblSyori1.Name = "lblSyori1"
        Me.lblSyori1.Size = New System.Drawing.Size(433, 23)
        Me.lblSyori1.TabIndex = 0
        Me.lblSyori1.Text = "指定の時が来た際の処理方法："
        Me.lblSyori1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNow
        '
        Me.lblNow.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNow.Location = New System.Drawing.Point(24, 15)
        Me.lblNow.Name = "lblNow"
        Me.lblNow.Size = New System.Drawing.Size(416, 23)
        Me.lblNow.TabIndex = 0
        Me.lblNow.Text = "指定の時が来た際の処理方法："
        Me.lblNow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(391, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "分後に"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(182, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "時間"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.lblYotei2)
        Me.TabPage5.Controls.Add(Me.lblSyori4)
        Me.TabPage5.Controls.Add(Me.Button11)
        Me.TabPage5.Controls.Add(Me.Button12)
        Me.TabPage5.Controls.Add(Me.Button13)
        Me.TabPage5.Controls.Add(Me.Button14)
        Me.TabPage5.Controls.Add(Me.numFun)
        Me.TabPage5.Controls.Add(Me.numZi)
        Me.TabPage5.Controls.Add(Me.lblNow2)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(529, 211)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "時間指定"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(391, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 23)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "分に"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblYotei2
        '
        Me.lblYotei2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYotei2.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblYotei2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYotei2.Location = New System.Drawing.Point(24, 159)
        Me.lblYotei2.Name = "lblYotei2"
        Me.lblYotei2.Size = New System.Drawing.Size(487, 33)
        Me.lblYotei2.TabIndex = 10
        Me.lblYotei2.Text = "指定の時が来た際の処理方法："
        Me.lblYotei2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyori4
        '
        Me.lblSyori4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyori4.Location = New System.Drawing.Point(78, 136)
        Me.lblSyori4.Name = "lblSyori4"
        Me.lblSyori4.Size = New System.Drawing.Size(433, 23)
        Me.lblSyori4.TabIndex = 11
        Me.lblSyori4.Text = "指定の時が来た際の処理方法："
        Me.lblSyori4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(328, 88)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(57, 45)
        Me.Button11.TabIndex = 6
        Me.Button11.Text = "▼"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(328, 40)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(57, 45)
        Me.Button12.TabIndex = 7
        Me.Button12.Text = "▲"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(117, 88)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(57, 45)
        Me.Button13.TabIndex = 8
        Me.Button13.Text = "▼"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(116, 40)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(58, 45)
        Me.Button14.TabIndex = 9
        Me.Button14.Text = "▲"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'numFun
        '
        Me.numFun.Font = New System.Drawing.Font("MS UI Gothic", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numFun.Location = New System.Drawing.Point(239, 64)
        Me.numFun.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numFun.Name = "numFun"
        Me.numFun.Size = New System.Drawing.Size(83, 42)
        Me.numFun.TabIndex = 2
        Me.numFun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numFun.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numZi
        '
        Me.numZi.Font = New System.Drawing.Font("MS UI Gothic", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numZi.Location = New System.Drawing.Point(28, 64)
        Me.numZi.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.numZi.Name = "numZi"
        Me.numZi.Size = New System.Drawing.Size(83, 42)
        Me.numZi.TabIndex = 3
        Me.numZi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNow2
        '
        Me.lblNow2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNow2.Location = New System.Drawing.Point(24, 15)
        Me.lblNow2.Name = "lblNow2"
        Me.lblNow2.Size = New System.Drawing.Size(416, 23)
        Me.lblNow2.TabIndex = 4
        Me.lblNow2.Text = "指定の時が来た際の処理方法："
        Me.lblNow2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(180, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 23)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "時"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.OldLace
        Me.TabPage2.Controls.Add(Me.lblSyori2)
        Me.TabPage2.Controls.Add(Me.numClosed_Time_Span)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.cmbSelectSoft)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(529, 211)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ソフトを監視"
        '
        'lblSyori2
        '
        Me.lblSyori2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyori2.Location = New System.Drawing.Point(142, 162)
        Me.lblSyori2.Name = "lblSyori2"
        Me.lblSyori2.Size = New System.Drawing.Size(369, 23)
        Me.lblSyori2.TabIndex = 2
        Me.lblSyori2.Text = "指定の時が来た際の処理方法："
        Me.lblSyori2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numClosed_Time_Span
        '
        Me.numClosed_Time_Span.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numClosed_Time_Span.Location = New System.Drawing.Point(24, 156)
        Me.numClosed_Time_Span.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numClosed_Time_Span.Name = "numClosed_Time_Span"
        Me.numClosed_Time_Span.Size = New System.Drawing.Size(61, 28)
        Me.numClosed_Time_Span.TabIndex = 5
        Me.numClosed_Time_Span.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numClosed_Time_Span.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(91, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 23)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "秒後に"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.Location = New System.Drawing.Point(404, 41)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(107, 23)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "リストの更新"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(462, 23)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "指定した監視しているソフトのメイン画面が閉じられた場合は、"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(20, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(361, 46)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "閉じられるまでを監視する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "プロセスの画面タイトルを指定："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSelectSoft
        '
        Me.cmbSelectSoft.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSelectSoft.FormattingEnabled = True
        Me.cmbSelectSoft.Items.AddRange(New Object() {"電源を切る(Shutdown)", "休止状態(Hibernation)", "スタンバイ(Sleep)", "指定のファイルを開く(FileOpen)"})
        Me.cmbSelectSoft.Location = New System.Drawing.Point(24, 77)
        Me.cmbSelectSoft.Name = "cmbSelectSoft"
        Me.cmbSelectSoft.Size = New System.Drawing.Size(487, 29)
        Me.cmbSelectSoft.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.AliceBlue
        Me.TabPage3.Controls.Add(Me.lblBatt)
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Controls.Add(Me.Button9)
        Me.TabPage3.Controls.Add(Me.numBatt)
        Me.TabPage3.Controls.Add(Me.lblSyori3)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(529, 211)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "電池を監視"
        '
        'lblBatt
        '
        Me.lblBatt.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBatt.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblBatt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBatt.Location = New System.Drawing.Point(20, 171)
        Me.lblBatt.Name = "lblBatt"
        Me.lblBatt.Size = New System.Drawing.Size(487, 33)
        Me.lblBatt.TabIndex = 8
        Me.lblBatt.Text = "指定の時が来た際の処理方法："
        Me.lblBatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(241, 97)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(54, 48)
        Me.Button10.TabIndex = 6
        Me.Button10.Text = "▼"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(241, 47)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(54, 48)
        Me.Button9.TabIndex = 7
        Me.Button9.Text = "▲"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'numBatt
        '
        Me.numBatt.Font = New System.Drawing.Font("MS UI Gothic", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numBatt.Location = New System.Drawing.Point(124, 76)
        Me.numBatt.Maximum = New Decimal(New Integer() {95, 0, 0, 0})
        Me.numBatt.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numBatt.Name = "numBatt"
        Me.numBatt.Size = New System.Drawing.Size(83, 42)
        Me.numBatt.TabIndex = 2
        Me.numBatt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBatt.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblSyori3
        '
        Me.lblSyori3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyori3.Location = New System.Drawing.Point(86, 148)
        Me.lblSyori3.Name = "lblSyori3"
        Me.lblSyori3.Size = New System.Drawing.Size(421, 23)
        Me.lblSyori3.TabIndex = 3
        Me.lblSyori3.Text = "指定の時が来た際の処理方法："
        Me.lblSyori3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(20, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(462, 23)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "バッテリーが指定の残量になった際の処理方法："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(213, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 34)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "%"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.LightGray
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.chkVoice_Flg)
        Me.TabPage4.Controls.Add(Me.chkhybrid_flg)
        Me.TabPage4.Controls.Add(Me.chkfrom_Command_Prompt_Run_Flg)
        Me.TabPage4.Controls.Add(Me.txtMoved_Log)
        Me.TabPage4.Controls.Add(Me.txtOpenCommandLine)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(529, 211)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "詳細設定"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 23)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "◆動作ログ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(192, 36)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "ファイルを開く際のコマンド引数："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkVoice_Flg
        '
        Me.chkVoice_Flg.AutoSize = True
        Me.chkVoice_Flg.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkVoice_Flg.Location = New System.Drawing.Point(25, 6)
        Me.chkVoice_Flg.Name = "chkVoice_Flg"
        Me.chkVoice_Flg.Size = New System.Drawing.Size(210, 20)
        Me.chkVoice_Flg.TabIndex = 5
        Me.chkVoice_Flg.Text = "タイマー動作前に音声を出す"
        Me.chkVoice_Flg.UseVisualStyleBackColor = True
        '
        'chkhybrid_flg
        '
        Me.chkhybrid_flg.AutoSize = True
        Me.chkhybrid_flg.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkhybrid_flg.Location = New System.Drawing.Point(92, 61)
        Me.chkhybrid_flg.Name = "chkhybrid_flg"
        Me.chkhybrid_flg.Size = New System.Drawing.Size(257, 20)
        Me.chkhybrid_flg.TabIndex = 5
        Me.chkhybrid_flg.Text = "「高速スタートアップ」機能を利用する"
        Me.chkhybrid_flg.UseVisualStyleBackColor = True
        '
        'chkfrom_Command_Prompt_Run_Flg
        '
        Me.chkfrom_Command_Prompt_Run_Flg.AutoSize = True
        Me.chkfrom_Command_Prompt_Run_Flg.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkfrom_Command_Prompt_Run_Flg.Location = New System.Drawing.Point(25, 35)
        Me.chkfrom_Command_Prompt_Run_Flg.Name = "chkfrom_Command_Prompt_Run_Flg"
        Me.chkfrom_Command_Prompt_Run_Flg.Size = New System.Drawing.Size(255, 20)
        Me.chkfrom_Command_Prompt_Run_Flg.TabIndex = 5
        Me.chkfrom_Command_Prompt_Run_Flg.Text = "外部コマンドプロント機能を使用する"
        Me.chkfrom_Command_Prompt_Run_Flg.UseVisualStyleBackColor = True
        '
        'txtMoved_Log
        '
        Me.txtMoved_Log.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMoved_Log.Location = New System.Drawing.Point(24, 142)
        Me.txtMoved_Log.Multiline = True
        Me.txtMoved_Log.Name = "txtMoved_Log"
        Me.txtMoved_Log.ReadOnly = True
        Me.txtMoved_Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMoved_Log.Size = New System.Drawing.Size(487, 63)
        Me.txtMoved_Log.TabIndex = 3
        '
        'txtOpenCommandLine
        '
        Me.txtOpenCommandLine.Location = New System.Drawing.Point(217, 91)
        Me.txtOpenCommandLine.Name = "txtOpenCommandLine"
        Me.txtOpenCommandLine.Size = New System.Drawing.Size(294, 26)
        Me.txtOpenCommandLine.TabIndex = 3
        '
        'txtOpenFileName
        '
        Me.txtOpenFileName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOpenFileName.Location = New System.Drawing.Point(17, 38)
        Me.txtOpenFileName.Name = "txtOpenFileName"
        Me.txtOpenFileName.ReadOnly = True
        Me.txtOpenFileName.Size = New System.Drawing.Size(457, 23)
        Me.txtOpenFileName.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(236, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "指定の時が来た際に開くファイル："
        '
        'pnlOpenFile
        '
        Me.pnlOpenFile.Controls.Add(Me.Button1)
        Me.pnlOpenFile.Controls.Add(Me.txtOpenFileName)
        Me.pnlOpenFile.Controls.Add(Me.Label7)
        Me.pnlOpenFile.Location = New System.Drawing.Point(36, 56)
        Me.pnlOpenFile.Name = "pnlOpenFile"
        Me.pnlOpenFile.Size = New System.Drawing.Size(533, 80)
        Me.pnlOpenFile.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(481, 37)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(36, 24)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Snow
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(318, 392)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(253, 43)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "セット"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(32, 389)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(270, 72)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "指定の時が来た際の処理方法："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button8.Location = New System.Drawing.Point(318, 441)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(253, 26)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "閉じる"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'pnlPostMessage
        '
        Me.pnlPostMessage.Controls.Add(Me.Button16)
        Me.pnlPostMessage.Controls.Add(Me.cmbSend_Key3)
        Me.pnlPostMessage.Controls.Add(Me.Label18)
        Me.pnlPostMessage.Controls.Add(Me.cmbSend_Key2)
        Me.pnlPostMessage.Controls.Add(Me.Label17)
        Me.pnlPostMessage.Controls.Add(Me.cmbSend_Key1)
        Me.pnlPostMessage.Controls.Add(Me.Label15)
        Me.pnlPostMessage.Controls.Add(Me.cmbList_for_SendMessage)
        Me.pnlPostMessage.Controls.Add(Me.Label14)
        Me.pnlPostMessage.Location = New System.Drawing.Point(15, 387)
        Me.pnlPostMessage.Name = "pnlPostMessage"
        Me.pnlPostMessage.Size = New System.Drawing.Size(539, 80)
        Me.pnlPostMessage.TabIndex = 4
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button16.Location = New System.Drawing.Point(461, 10)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(59, 23)
        Me.Button16.TabIndex = 6
        Me.Button16.Text = "更新"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'cmbSend_Key3
        '
        Me.cmbSend_Key3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSend_Key3.FormattingEnabled = True
        Me.cmbSend_Key3.Items.AddRange(New Object() {"電源を切る(Shutdown)", "休止状態(Hibernation)", "スタンバイ(Sleep)", "指定のファイルを開く(FileOpen)"})
        Me.cmbSend_Key3.Location = New System.Drawing.Point(415, 45)
        Me.cmbSend_Key3.Name = "cmbSend_Key3"
        Me.cmbSend_Key3.Size = New System.Drawing.Size(105, 24)
        Me.cmbSend_Key3.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(371, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 23)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "キー3"
        '
        'cmbSend_Key2
        '
        Me.cmbSend_Key2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSend_Key2.FormattingEnabled = True
        Me.cmbSend_Key2.Items.AddRange(New Object() {"電源を切る(Shutdown)", "休止状態(Hibernation)", "スタンバイ(Sleep)", "指定のファイルを開く(FileOpen)"})
        Me.cmbSend_Key2.Location = New System.Drawing.Point(240, 46)
        Me.cmbSend_Key2.Name = "cmbSend_Key2"
        Me.cmbSend_Key2.Size = New System.Drawing.Size(105, 24)
        Me.cmbSend_Key2.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(193, 46)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 23)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "キー2"
        '
        'cmbSend_Key1
        '
        Me.cmbSend_Key1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSend_Key1.FormattingEnabled = True
        Me.cmbSend_Key1.Items.AddRange(New Object() {"電源を切る(Shutdown)", "休止状態(Hibernation)", "スタンバイ(Sleep)", "指定のファイルを開く(FileOpen)"})
        Me.cmbSend_Key1.Location = New System.Drawing.Point(67, 46)
        Me.cmbSend_Key1.Name = "cmbSend_Key1"
        Me.cmbSend_Key1.Size = New System.Drawing.Size(105, 24)
        Me.cmbSend_Key1.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(14, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 23)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "キー1"
        '
        'cmbList_for_SendMessage
        '
        Me.cmbList_for_SendMessage.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbList_for_SendMessage.FormattingEnabled = True
        Me.cmbList_for_SendMessage.Items.AddRange(New Object() {"電源を切る(Shutdown)", "休止状態(Hibernation)", "スタンバイ(Sleep)", "指定のファイルを開く(FileOpen)"})
        Me.cmbList_for_SendMessage.Location = New System.Drawing.Point(105, 9)
        Me.cmbList_for_SendMessage.Name = "cmbList_for_SendMessage"
        Me.cmbList_for_SendMessage.Size = New System.Drawing.Size(350, 24)
        Me.cmbList_for_SendMessage.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(14, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(87, 23)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "対象ソフト："
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 482)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.pnlPostMessage)
        Me.Controls.Add(Me.pnlOpenFile)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmbPowerControl)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.numMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.numFun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.numClosed_Time_Span, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.numBatt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.pnlOpenFile.ResumeLayout(False)
        Me.pnlOpenFile.PerformLayout()
        Me.pnlPostMessage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPowerControl As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents numMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSyori1 As System.Windows.Forms.Label
    Friend WithEvents lblNow As System.Windows.Forms.Label
    Friend WithEvents lblYotei As System.Windows.Forms.Label
    Friend WithEvents txtOpenFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlOpenFile As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkfrom_Command_Prompt_Run_Flg As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbSelectSoft As System.Windows.Forms.ComboBox
    Friend WithEvents txtOpenCommandLine As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMoved_Log As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents lblSyori2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents numBatt As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSyori3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblBatt As System.Windows.Forms.Label
    Friend WithEvents chkVoice_Flg As System.Windows.Forms.CheckBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents numFun As System.Windows.Forms.NumericUpDown
    Friend WithEvents numZi As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNow2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblYotei2 As System.Windows.Forms.Label
    Friend WithEvents lblSyori4 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents numClosed_Time_Span As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkhybrid_flg As System.Windows.Forms.CheckBox
    Friend WithEvents pnlPostMessage As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbList_for_SendMessage As System.Windows.Forms.ComboBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents cmbSend_Key1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbSend_Key3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbSend_Key2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label

End Class
