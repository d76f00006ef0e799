<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        TsmiOpacity = New ToolStripComboBox()
        PictureBox1 = New PictureBox()
        Timer1 = New Timer(components)
        PictureBox2 = New PictureBox()
        PictureBox3 = New PictureBox()
        PictureBox4 = New PictureBox()
        LabelYear = New Label()
        Label2 = New Label()
        LabelMonth = New Label()
        Label4 = New Label()
        Label5 = New Label()
        LabelDay = New Label()
        Label7 = New Label()
        LabelMinute = New Label()
        Label9 = New Label()
        LabelHour = New Label()
        Label11 = New Label()
        LabelSecond = New Label()
        ContextMenuStrip1 = New ContextMenuStrip(components)
        TsmiTime1 = New ToolStripMenuItem()
        ToolStripSeparator2 = New ToolStripSeparator()
        TsmiColorBack = New ToolStripMenuItem()
        TsmiColorFore = New ToolStripMenuItem()
        TsmiColorChart = New ToolStripMenuItem()
        TsmiColor5M = New ToolStripMenuItem()
        TsmiColor15M = New ToolStripMenuItem()
        TsmiColor1H = New ToolStripMenuItem()
        TsmiColor4H = New ToolStripMenuItem()
        ToolStripSeparator1 = New ToolStripSeparator()
        TsmiHelp = New ToolStripMenuItem()
        TsmiVersion = New ToolStripMenuItem()
        ToolStripSeparator3 = New ToolStripSeparator()
        TsmiExit = New ToolStripMenuItem()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox3, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox4, ComponentModel.ISupportInitialize).BeginInit()
        ContextMenuStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' TsmiOpacity
        ' 
        TsmiOpacity.DropDownStyle = ComboBoxStyle.DropDownList
        TsmiOpacity.MaxDropDownItems = 10
        TsmiOpacity.Name = "TsmiOpacity"
        TsmiOpacity.Size = New Size(121, 23)
        ' 
        ' PictureBox1
        ' 
        PictureBox1.Location = New Point(252, 42)
        PictureBox1.Margin = New Padding(0)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(80, 80)
        PictureBox1.TabIndex = 0
        PictureBox1.TabStop = False
        ' 
        ' PictureBox2
        ' 
        PictureBox2.Location = New Point(172, 42)
        PictureBox2.Margin = New Padding(0)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(80, 80)
        PictureBox2.TabIndex = 1
        PictureBox2.TabStop = False
        ' 
        ' PictureBox3
        ' 
        PictureBox3.Location = New Point(92, 42)
        PictureBox3.Margin = New Padding(0)
        PictureBox3.Name = "PictureBox3"
        PictureBox3.Size = New Size(80, 80)
        PictureBox3.TabIndex = 3
        PictureBox3.TabStop = False
        ' 
        ' PictureBox4
        ' 
        PictureBox4.Location = New Point(12, 42)
        PictureBox4.Margin = New Padding(0)
        PictureBox4.Name = "PictureBox4"
        PictureBox4.Size = New Size(80, 80)
        PictureBox4.TabIndex = 2
        PictureBox4.TabStop = False
        ' 
        ' LabelYear
        ' 
        LabelYear.Font = New Font("Meiryo UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        LabelYear.ForeColor = Color.White
        LabelYear.ImageAlign = ContentAlignment.MiddleRight
        LabelYear.Location = New Point(12, 9)
        LabelYear.Name = "LabelYear"
        LabelYear.Size = New Size(62, 24)
        LabelYear.TabIndex = 4
        LabelYear.Text = "2022"
        LabelYear.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label2
        ' 
        Label2.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label2.ForeColor = Color.White
        Label2.Location = New Point(69, 17)
        Label2.Name = "Label2"
        Label2.Size = New Size(19, 15)
        Label2.TabIndex = 5
        Label2.Text = "年"
        Label2.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' LabelMonth
        ' 
        LabelMonth.Font = New Font("Meiryo UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        LabelMonth.ForeColor = Color.White
        LabelMonth.ImageAlign = ContentAlignment.MiddleRight
        LabelMonth.Location = New Point(84, 9)
        LabelMonth.Name = "LabelMonth"
        LabelMonth.Size = New Size(36, 24)
        LabelMonth.TabIndex = 6
        LabelMonth.Text = "99"
        LabelMonth.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label4
        ' 
        Label4.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label4.ForeColor = Color.White
        Label4.Location = New Point(116, 17)
        Label4.Name = "Label4"
        Label4.Size = New Size(19, 15)
        Label4.TabIndex = 7
        Label4.Text = "月"
        Label4.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label5
        ' 
        Label5.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label5.ForeColor = Color.White
        Label5.Location = New Point(162, 17)
        Label5.Name = "Label5"
        Label5.Size = New Size(19, 15)
        Label5.TabIndex = 9
        Label5.Text = "日"
        Label5.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' LabelDay
        ' 
        LabelDay.Font = New Font("Meiryo UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        LabelDay.ForeColor = Color.White
        LabelDay.ImageAlign = ContentAlignment.MiddleRight
        LabelDay.Location = New Point(131, 9)
        LabelDay.Name = "LabelDay"
        LabelDay.Size = New Size(36, 24)
        LabelDay.TabIndex = 8
        LabelDay.Text = "99"
        LabelDay.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label7
        ' 
        Label7.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label7.ForeColor = Color.White
        Label7.Location = New Point(265, 17)
        Label7.Name = "Label7"
        Label7.Size = New Size(19, 15)
        Label7.TabIndex = 13
        Label7.Text = "分"
        Label7.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' LabelMinute
        ' 
        LabelMinute.Font = New Font("Meiryo UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        LabelMinute.ForeColor = Color.White
        LabelMinute.ImageAlign = ContentAlignment.MiddleRight
        LabelMinute.Location = New Point(235, 9)
        LabelMinute.Name = "LabelMinute"
        LabelMinute.Size = New Size(36, 24)
        LabelMinute.TabIndex = 12
        LabelMinute.Text = "99"
        LabelMinute.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label9
        ' 
        Label9.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label9.ForeColor = Color.White
        Label9.Location = New Point(219, 17)
        Label9.Name = "Label9"
        Label9.Size = New Size(19, 15)
        Label9.TabIndex = 11
        Label9.Text = "時"
        Label9.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' LabelHour
        ' 
        LabelHour.Font = New Font("Meiryo UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        LabelHour.ForeColor = Color.White
        LabelHour.ImageAlign = ContentAlignment.MiddleRight
        LabelHour.Location = New Point(189, 9)
        LabelHour.Name = "LabelHour"
        LabelHour.Size = New Size(36, 24)
        LabelHour.TabIndex = 10
        LabelHour.Text = "99"
        LabelHour.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label11
        ' 
        Label11.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label11.ForeColor = Color.White
        Label11.Location = New Point(311, 17)
        Label11.Name = "Label11"
        Label11.Size = New Size(19, 15)
        Label11.TabIndex = 15
        Label11.Text = "秒"
        Label11.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' LabelSecond
        ' 
        LabelSecond.Font = New Font("Meiryo UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        LabelSecond.ForeColor = Color.White
        LabelSecond.ImageAlign = ContentAlignment.MiddleRight
        LabelSecond.Location = New Point(281, 9)
        LabelSecond.Name = "LabelSecond"
        LabelSecond.Size = New Size(36, 24)
        LabelSecond.TabIndex = 14
        LabelSecond.Text = "99"
        LabelSecond.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' ContextMenuStrip1
        ' 
        ContextMenuStrip1.Items.AddRange(New ToolStripItem() {TsmiTime1, ToolStripSeparator2, TsmiOpacity, TsmiColorBack, TsmiColorFore, TsmiColorChart, TsmiColor5M, TsmiColor15M, TsmiColor1H, TsmiColor4H, ToolStripSeparator1, TsmiHelp, TsmiVersion, ToolStripSeparator3, TsmiExit})
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        ContextMenuStrip1.ShowCheckMargin = True
        ContextMenuStrip1.ShowImageMargin = False
        ContextMenuStrip1.Size = New Size(182, 313)
        ' 
        ' TsmiTime1
        ' 
        TsmiTime1.Name = "TsmiTime1"
        TsmiTime1.Size = New Size(181, 22)
        TsmiTime1.Text = "夏時間"
        ' 
        ' ToolStripSeparator2
        ' 
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New Size(178, 6)
        ' 
        ' TsmiColorBack
        ' 
        TsmiColorBack.Name = "TsmiColorBack"
        TsmiColorBack.Size = New Size(181, 22)
        TsmiColorBack.Text = "背景の色"
        ' 
        ' TsmiColorFore
        ' 
        TsmiColorFore.Name = "TsmiColorFore"
        TsmiColorFore.Size = New Size(181, 22)
        TsmiColorFore.Text = "文字の色"
        ' 
        ' TsmiColorChart
        ' 
        TsmiColorChart.Name = "TsmiColorChart"
        TsmiColorChart.Size = New Size(181, 22)
        TsmiColorChart.Text = "未経過の色"
        ' 
        ' TsmiColor5M
        ' 
        TsmiColor5M.Name = "TsmiColor5M"
        TsmiColor5M.Size = New Size(181, 22)
        TsmiColor5M.Text = "5分の色"
        ' 
        ' TsmiColor15M
        ' 
        TsmiColor15M.Name = "TsmiColor15M"
        TsmiColor15M.Size = New Size(181, 22)
        TsmiColor15M.Text = "15分の色"
        ' 
        ' TsmiColor1H
        ' 
        TsmiColor1H.Name = "TsmiColor1H"
        TsmiColor1H.Size = New Size(181, 22)
        TsmiColor1H.Text = "1時間の色"
        ' 
        ' TsmiColor4H
        ' 
        TsmiColor4H.Name = "TsmiColor4H"
        TsmiColor4H.Size = New Size(181, 22)
        TsmiColor4H.Text = "4時間の色"
        ' 
        ' ToolStripSeparator1
        ' 
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New Size(178, 6)
        ' 
        ' TsmiHelp
        ' 
        TsmiHelp.Name = "TsmiHelp"
        TsmiHelp.Size = New Size(181, 22)
        TsmiHelp.Text = "ヘルプ"
        ' 
        ' TsmiVersion
        ' 
        TsmiVersion.BackgroundImageLayout = ImageLayout.None
        TsmiVersion.Name = "TsmiVersion"
        TsmiVersion.Size = New Size(181, 22)
        TsmiVersion.Text = "バージョン"
        ' 
        ' ToolStripSeparator3
        ' 
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Size = New Size(178, 6)
        ' 
        ' TsmiExit
        ' 
        TsmiExit.BackgroundImageLayout = ImageLayout.None
        TsmiExit.ImageScaling = ToolStripItemImageScaling.None
        TsmiExit.Name = "TsmiExit"
        TsmiExit.Size = New Size(181, 22)
        TsmiExit.Text = "終了"
        ' 
        ' MainWindow
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.Black
        ClientSize = New Size(344, 132)
        ControlBox = False
        Controls.Add(Label11)
        Controls.Add(LabelSecond)
        Controls.Add(Label7)
        Controls.Add(LabelMinute)
        Controls.Add(Label9)
        Controls.Add(LabelHour)
        Controls.Add(Label5)
        Controls.Add(LabelDay)
        Controls.Add(Label4)
        Controls.Add(LabelMonth)
        Controls.Add(Label2)
        Controls.Add(LabelYear)
        Controls.Add(PictureBox3)
        Controls.Add(PictureBox4)
        Controls.Add(PictureBox2)
        Controls.Add(PictureBox1)
        Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        ForeColor = Color.White
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        MinimizeBox = False
        Name = "MainWindow"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Text = "Form1"
        TopMost = True
        CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox2, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox3, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox4, ComponentModel.ISupportInitialize).EndInit()
        ContextMenuStrip1.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents LabelYear As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents LabelMonth As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LabelDay As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents LabelMinute As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents LabelHour As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents LabelSecond As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents TsmiColor5M As ToolStripMenuItem
    Friend WithEvents TsmiExit As ToolStripMenuItem
    Friend WithEvents TsmiHelp As ToolStripMenuItem
    Friend WithEvents TsmiVersion As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TsmiTime1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TsmiColor15M As ToolStripMenuItem
    Friend WithEvents TsmiColor1H As ToolStripMenuItem
    Friend WithEvents TsmiColor4H As ToolStripMenuItem
    Friend WithEvents TsmiColorBack As ToolStripMenuItem
    Friend WithEvents TsmiColorFore As ToolStripMenuItem
    Friend WithEvents TsmiColorChart As ToolStripMenuItem
    Friend WithEvents TsmiOpacity As ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
End Class
