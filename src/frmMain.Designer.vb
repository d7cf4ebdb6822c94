<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.labTitle = New System.Windows.Forms.Label()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.picTop = New System.Windows.Forms.PictureBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUSBPass = New System.Windows.Forms.Button()
        Me.cmdUSBClose = New System.Windows.Forms.Button()
        Me.cmdUSBOpen = New System.Windows.Forms.Button()
        Me.panUSBRead = New System.Windows.Forms.Panel()
        Me.labUSBRead = New System.Windows.Forms.Label()
        Me.panUSBPass = New System.Windows.Forms.Panel()
        Me.labUSBPass = New System.Windows.Forms.Label()
        Me.panUSBClose = New System.Windows.Forms.Panel()
        Me.labUSBClose = New System.Windows.Forms.Label()
        Me.panUSBOpen = New System.Windows.Forms.Panel()
        Me.labUSBOpen = New System.Windows.Forms.Label()
        Me.txtUSBOpen = New System.Windows.Forms.TextBox()
        Me.txtUSBClose = New System.Windows.Forms.TextBox()
        Me.txtUSBPass = New System.Windows.Forms.TextBox()
        Me.txtUSBRead = New System.Windows.Forms.TextBox()
        Me.picLine = New System.Windows.Forms.PictureBox()
        Me.cmdUSBRead = New System.Windows.Forms.Button()
        Me.lstLog = New System.Windows.Forms.ListBox()
        Me.cmdInit = New System.Windows.Forms.Button()
        Me.cmdCheck = New System.Windows.Forms.Button()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panUSBRead.SuspendLayout()
        Me.panUSBPass.SuspendLayout()
        Me.panUSBClose.SuspendLayout()
        Me.panUSBOpen.SuspendLayout()
        CType(Me.picLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.labTitle.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labTitle.ForeColor = System.Drawing.Color.White
        Me.labTitle.Location = New System.Drawing.Point(60, 14)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(137, 16)
        Me.labTitle.TabIndex = 115
        Me.labTitle.Text = "IDEA USB LOCK"
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picTitle
        '
        Me.picTitle.Image = CType(resources.GetObject("picTitle.Image"), System.Drawing.Image)
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(50, 45)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTitle.TabIndex = 114
        Me.picTitle.TabStop = False
        '
        'picTop
        '
        Me.picTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.picTop.Location = New System.Drawing.Point(0, 0)
        Me.picTop.Name = "picTop"
        Me.picTop.Size = New System.Drawing.Size(1920, 45)
        Me.picTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTop.TabIndex = 113
        Me.picTop.TabStop = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdClose.Location = New System.Drawing.Point(532, 354)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 40)
        Me.cmdClose.TabIndex = 124
        Me.cmdClose.Text = "종료"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdUSBPass
        '
        Me.cmdUSBPass.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdUSBPass.Location = New System.Drawing.Point(532, 129)
        Me.cmdUSBPass.Name = "cmdUSBPass"
        Me.cmdUSBPass.Size = New System.Drawing.Size(90, 35)
        Me.cmdUSBPass.TabIndex = 121
        Me.cmdUSBPass.Text = "암호체크"
        Me.cmdUSBPass.UseVisualStyleBackColor = False
        '
        'cmdUSBClose
        '
        Me.cmdUSBClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdUSBClose.Location = New System.Drawing.Point(532, 90)
        Me.cmdUSBClose.Name = "cmdUSBClose"
        Me.cmdUSBClose.Size = New System.Drawing.Size(90, 35)
        Me.cmdUSBClose.TabIndex = 120
        Me.cmdUSBClose.Text = "연결끊기"
        Me.cmdUSBClose.UseVisualStyleBackColor = False
        '
        'cmdUSBOpen
        '
        Me.cmdUSBOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdUSBOpen.Location = New System.Drawing.Point(532, 51)
        Me.cmdUSBOpen.Name = "cmdUSBOpen"
        Me.cmdUSBOpen.Size = New System.Drawing.Size(90, 35)
        Me.cmdUSBOpen.TabIndex = 119
        Me.cmdUSBOpen.Text = "연결하기"
        Me.cmdUSBOpen.UseVisualStyleBackColor = False
        '
        'panUSBRead
        '
        Me.panUSBRead.BackColor = System.Drawing.Color.Gainsboro
        Me.panUSBRead.Controls.Add(Me.txtUSBRead)
        Me.panUSBRead.Controls.Add(Me.labUSBRead)
        Me.panUSBRead.Location = New System.Drawing.Point(12, 168)
        Me.panUSBRead.Name = "panUSBRead"
        Me.panUSBRead.Size = New System.Drawing.Size(510, 33)
        Me.panUSBRead.TabIndex = 128
        '
        'labUSBRead
        '
        Me.labUSBRead.AutoSize = True
        Me.labUSBRead.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labUSBRead.Location = New System.Drawing.Point(10, 10)
        Me.labUSBRead.Name = "labUSBRead"
        Me.labUSBRead.Size = New System.Drawing.Size(64, 13)
        Me.labUSBRead.TabIndex = 2
        Me.labUSBRead.Text = "USB 인증"
        '
        'panUSBPass
        '
        Me.panUSBPass.BackColor = System.Drawing.Color.Gainsboro
        Me.panUSBPass.Controls.Add(Me.txtUSBPass)
        Me.panUSBPass.Controls.Add(Me.labUSBPass)
        Me.panUSBPass.Location = New System.Drawing.Point(12, 129)
        Me.panUSBPass.Name = "panUSBPass"
        Me.panUSBPass.Size = New System.Drawing.Size(510, 33)
        Me.panUSBPass.TabIndex = 127
        '
        'labUSBPass
        '
        Me.labUSBPass.AutoSize = True
        Me.labUSBPass.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labUSBPass.Location = New System.Drawing.Point(10, 10)
        Me.labUSBPass.Name = "labUSBPass"
        Me.labUSBPass.Size = New System.Drawing.Size(64, 13)
        Me.labUSBPass.TabIndex = 2
        Me.labUSBPass.Text = "USB 암호"
        '
        'panUSBClose
        '
        Me.panUSBClose.BackColor = System.Drawing.Color.Gainsboro
        Me.panUSBClose.Controls.Add(Me.txtUSBClose)
        Me.panUSBClose.Controls.Add(Me.labUSBClose)
        Me.panUSBClose.Location = New System.Drawing.Point(12, 90)
        Me.panUSBClose.Name = "panUSBClose"
        Me.panUSBClose.Size = New System.Drawing.Size(510, 33)
        Me.panUSBClose.TabIndex = 126
        '
        'labUSBClose
        '
        Me.labUSBClose.AutoSize = True
        Me.labUSBClose.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labUSBClose.Location = New System.Drawing.Point(10, 10)
        Me.labUSBClose.Name = "labUSBClose"
        Me.labUSBClose.Size = New System.Drawing.Size(64, 13)
        Me.labUSBClose.TabIndex = 2
        Me.labUSBClose.Text = "USB 끊기"
        '
        'panUSBOpen
        '
        Me.panUSBOpen.BackColor = System.Drawing.Color.Gainsboro
        Me.panUSBOpen.Controls.Add(Me.txtUSBOpen)
        Me.panUSBOpen.Controls.Add(Me.labUSBOpen)
        Me.panUSBOpen.Location = New System.Drawing.Point(12, 51)
        Me.panUSBOpen.Name = "panUSBOpen"
        Me.panUSBOpen.Size = New System.Drawing.Size(510, 33)
        Me.panUSBOpen.TabIndex = 125
        '
        'labUSBOpen
        '
        Me.labUSBOpen.AutoSize = True
        Me.labUSBOpen.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.labUSBOpen.Location = New System.Drawing.Point(10, 10)
        Me.labUSBOpen.Name = "labUSBOpen"
        Me.labUSBOpen.Size = New System.Drawing.Size(64, 13)
        Me.labUSBOpen.TabIndex = 2
        Me.labUSBOpen.Text = "USB 연결"
        '
        'txtUSBOpen
        '
        Me.txtUSBOpen.Location = New System.Drawing.Point(143, 6)
        Me.txtUSBOpen.Name = "txtUSBOpen"
        Me.txtUSBOpen.ReadOnly = True
        Me.txtUSBOpen.Size = New System.Drawing.Size(362, 21)
        Me.txtUSBOpen.TabIndex = 5
        '
        'txtUSBClose
        '
        Me.txtUSBClose.Location = New System.Drawing.Point(143, 6)
        Me.txtUSBClose.Name = "txtUSBClose"
        Me.txtUSBClose.ReadOnly = True
        Me.txtUSBClose.Size = New System.Drawing.Size(362, 21)
        Me.txtUSBClose.TabIndex = 5
        '
        'txtUSBPass
        '
        Me.txtUSBPass.Location = New System.Drawing.Point(143, 6)
        Me.txtUSBPass.Name = "txtUSBPass"
        Me.txtUSBPass.ReadOnly = True
        Me.txtUSBPass.Size = New System.Drawing.Size(362, 21)
        Me.txtUSBPass.TabIndex = 5
        '
        'txtUSBRead
        '
        Me.txtUSBRead.Location = New System.Drawing.Point(143, 6)
        Me.txtUSBRead.Name = "txtUSBRead"
        Me.txtUSBRead.ReadOnly = True
        Me.txtUSBRead.Size = New System.Drawing.Size(362, 21)
        Me.txtUSBRead.TabIndex = 5
        '
        'picLine
        '
        Me.picLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.picLine.Location = New System.Drawing.Point(13, 341)
        Me.picLine.Name = "picLine"
        Me.picLine.Size = New System.Drawing.Size(608, 1)
        Me.picLine.TabIndex = 131
        Me.picLine.TabStop = False
        '
        'cmdUSBRead
        '
        Me.cmdUSBRead.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdUSBRead.Location = New System.Drawing.Point(532, 168)
        Me.cmdUSBRead.Name = "cmdUSBRead"
        Me.cmdUSBRead.Size = New System.Drawing.Size(90, 35)
        Me.cmdUSBRead.TabIndex = 132
        Me.cmdUSBRead.Text = "인증체크"
        Me.cmdUSBRead.UseVisualStyleBackColor = False
        '
        'lstLog
        '
        Me.lstLog.Font = New System.Drawing.Font("돋움체", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lstLog.FormattingEnabled = True
        Me.lstLog.Location = New System.Drawing.Point(12, 209)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.Size = New System.Drawing.Size(610, 121)
        Me.lstLog.TabIndex = 133
        '
        'cmdInit
        '
        Me.cmdInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdInit.Location = New System.Drawing.Point(340, 354)
        Me.cmdInit.Name = "cmdInit"
        Me.cmdInit.Size = New System.Drawing.Size(90, 40)
        Me.cmdInit.TabIndex = 134
        Me.cmdInit.Text = "초기화"
        Me.cmdInit.UseVisualStyleBackColor = False
        '
        'cmdCheck
        '
        Me.cmdCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdCheck.Location = New System.Drawing.Point(436, 354)
        Me.cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.Size = New System.Drawing.Size(90, 40)
        Me.cmdCheck.TabIndex = 135
        Me.cmdCheck.Text = "원체크"
        Me.cmdCheck.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 411)
        Me.Controls.Add(Me.cmdCheck)
        Me.Controls.Add(Me.cmdInit)
        Me.Controls.Add(Me.lstLog)
        Me.Controls.Add(Me.cmdUSBRead)
        Me.Controls.Add(Me.picLine)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUSBPass)
        Me.Controls.Add(Me.cmdUSBClose)
        Me.Controls.Add(Me.cmdUSBOpen)
        Me.Controls.Add(Me.panUSBRead)
        Me.Controls.Add(Me.panUSBPass)
        Me.Controls.Add(Me.panUSBClose)
        Me.Controls.Add(Me.panUSBOpen)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.picTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IDEA USB LOCK"
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panUSBRead.ResumeLayout(False)
        Me.panUSBRead.PerformLayout()
        Me.panUSBPass.ResumeLayout(False)
        Me.panUSBPass.PerformLayout()
        Me.panUSBClose.ResumeLayout(False)
        Me.panUSBClose.PerformLayout()
        Me.panUSBOpen.ResumeLayout(False)
        Me.panUSBOpen.PerformLayout()
        CType(Me.picLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labTitle As Label
    Friend WithEvents picTitle As PictureBox
    Friend WithEvents picTop As PictureBox
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdUSBPass As Button
    Friend WithEvents cmdUSBClose As Button
    Friend WithEvents cmdUSBOpen As Button
    Friend WithEvents panUSBRead As Panel
    Friend WithEvents labUSBRead As Label
    Friend WithEvents panUSBPass As Panel
    Friend WithEvents labUSBPass As Label
    Friend WithEvents panUSBClose As Panel
    Friend WithEvents labUSBClose As Label
    Friend WithEvents panUSBOpen As Panel
    Friend WithEvents labUSBOpen As Label
    Friend WithEvents txtUSBPass As TextBox
    Friend WithEvents txtUSBClose As TextBox
    Friend WithEvents txtUSBOpen As TextBox
    Friend WithEvents txtUSBRead As TextBox
    Friend WithEvents picLine As PictureBox
    Friend WithEvents cmdUSBRead As Button
    Friend WithEvents lstLog As ListBox
    Friend WithEvents cmdInit As Button
    Friend WithEvents cmdCheck As Button
End Class
