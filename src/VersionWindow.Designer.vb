<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class VersionWindow
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        ButtonClose = New Button()
        PictureBox1 = New PictureBox()
        Label1 = New Label()
        VersionLabel = New Label()
        UrlLinkLabel = New LinkLabel()
        Label2 = New Label()
        Label3 = New Label()
        Label4 = New Label()
        Label5 = New Label()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' ButtonClose
        ' 
        ButtonClose.Location = New Point(377, 117)
        ButtonClose.Name = "ButtonClose"
        ButtonClose.Size = New Size(75, 23)
        ButtonClose.TabIndex = 0
        ButtonClose.Text = "OK"
        ButtonClose.UseVisualStyleBackColor = True
        ' 
        ' PictureBox1
        ' 
        PictureBox1.Image = My.Resources.Resources.FXCicon
        PictureBox1.Location = New Point(12, 12)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(128, 128)
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox1.TabIndex = 1
        PictureBox1.TabStop = False
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Meiryo UI", 24F, FontStyle.Bold, GraphicsUnit.Point)
        Label1.Location = New Point(146, 9)
        Label1.Name = "Label1"
        Label1.Size = New Size(152, 41)
        Label1.TabIndex = 2
        Label1.Text = "FXClock"
        ' 
        ' VersionLabel
        ' 
        VersionLabel.AutoSize = True
        VersionLabel.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        VersionLabel.Location = New Point(304, 31)
        VersionLabel.Name = "VersionLabel"
        VersionLabel.Size = New Size(53, 15)
        VersionLabel.TabIndex = 3
        VersionLabel.Text = "FXClock"
        ' 
        ' UrlLinkLabel
        ' 
        UrlLinkLabel.AutoSize = True
        UrlLinkLabel.Font = New Font("Yu Gothic UI Semibold", 9F, FontStyle.Bold, GraphicsUnit.Point)
        UrlLinkLabel.LinkBehavior = LinkBehavior.NeverUnderline
        UrlLinkLabel.LinkColor = Color.Black
        UrlLinkLabel.LinkVisited = True
        UrlLinkLabel.Location = New Point(198, 123)
        UrlLinkLabel.Name = "UrlLinkLabel"
        UrlLinkLabel.Size = New Size(53, 15)
        UrlLinkLabel.TabIndex = 4
        UrlLinkLabel.TabStop = True
        UrlLinkLabel.Text = "TORMEVIA"
        UrlLinkLabel.VisitedLinkColor = Color.Black
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label2.Location = New Point(247, 123)
        Label2.Name = "Label2"
        Label2.Size = New Size(125, 15)
        Label2.TabIndex = 5
        Label2.Text = ". All rights reserved."
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label3.Location = New Point(154, 123)
        Label3.Name = "Label3"
        Label3.Size = New Size(47, 15)
        Label3.TabIndex = 6
        Label3.Text = "©2022"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label4.Location = New Point(154, 59)
        Label4.Name = "Label4"
        Label4.Size = New Size(144, 15)
        Label4.TabIndex = 7
        Label4.Text = "Required Components :"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point)
        Label5.Location = New Point(299, 59)
        Label5.Name = "Label5"
        Label5.Size = New Size(140, 15)
        Label5.TabIndex = 8
        Label5.Text = ".NET Desktop Runtime"
        ' 
        ' VersionWindow
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(464, 151)
        Controls.Add(Label5)
        Controls.Add(Label4)
        Controls.Add(UrlLinkLabel)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(VersionLabel)
        Controls.Add(Label1)
        Controls.Add(PictureBox1)
        Controls.Add(ButtonClose)
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        MinimizeBox = False
        Name = "VersionWindow"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "バージョン情報"
        TopMost = True
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents ButtonClose As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents VersionLabel As Label
    Friend WithEvents UrlLinkLabel As LinkLabel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
End Class
