<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tbcSetup = New System.Windows.Forms.TabControl()
        Me.PageIntro = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PageAgreement = New System.Windows.Forms.TabPage()
        Me.chkAccept = New System.Windows.Forms.CheckBox()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pageSetting = New System.Windows.Forms.TabPage()
        Me.btnSelectPath = New System.Windows.Forms.Button()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pageSetup = New System.Windows.Forms.TabPage()
        Me.btnSetup = New System.Windows.Forms.Button()
        Me.lblSetupDescribe = New System.Windows.Forms.Label()
        Me.lblProgressDetail = New System.Windows.Forms.Label()
        Me.lblSetupProgress = New System.Windows.Forms.Label()
        Me.prgSetup = New System.Windows.Forms.ProgressBar()
        Me.pageFinish = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPreviuos = New System.Windows.Forms.Button()
        Me.lbl1Lev = New System.Windows.Forms.Label()
        Me.lbl2Lev = New System.Windows.Forms.Label()
        Me.lbl3Lev = New System.Windows.Forms.Label()
        Me.lbl4Lev = New System.Windows.Forms.Label()
        Me.lbl5Lev = New System.Windows.Forms.Label()
        Me.dlgFolderBrowsing = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.tbcSetup.SuspendLayout()
        Me.PageIntro.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageAgreement.SuspendLayout()
        Me.pageSetting.SuspendLayout()
        Me.pageSetup.SuspendLayout()
        Me.pageFinish.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcSetup
        '
        Me.tbcSetup.Controls.Add(Me.PageIntro)
        Me.tbcSetup.Controls.Add(Me.PageAgreement)
        Me.tbcSetup.Controls.Add(Me.pageSetting)
        Me.tbcSetup.Controls.Add(Me.pageSetup)
        Me.tbcSetup.Controls.Add(Me.pageFinish)
        Me.tbcSetup.Location = New System.Drawing.Point(18, 41)
        Me.tbcSetup.Name = "tbcSetup"
        Me.tbcSetup.RightToLeftLayout = True
        Me.tbcSetup.SelectedIndex = 0
        Me.tbcSetup.Size = New System.Drawing.Size(653, 364)
        Me.tbcSetup.TabIndex = 0
        '
        'PageIntro
        '
        Me.PageIntro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PageIntro.Controls.Add(Me.Label1)
        Me.PageIntro.Controls.Add(Me.PictureBox1)
        Me.PageIntro.Location = New System.Drawing.Point(4, 25)
        Me.PageIntro.Name = "PageIntro"
        Me.PageIntro.Padding = New System.Windows.Forms.Padding(3)
        Me.PageIntro.Size = New System.Drawing.Size(645, 335)
        Me.PageIntro.TabIndex = 0
        Me.PageIntro.Text = "TabPage1"
        Me.PageIntro.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(376, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(260, 111)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "بعد از اتمام این فرآیند نرم افزار های ابری سورن روی کامپیوتر شما نصب شده اند" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "برای شروع فرآی" &
    "ند نصب روی کلید ""بعدی"" کلیک کنید"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources._01
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(637, 327)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PageAgreement
        '
        Me.PageAgreement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PageAgreement.Controls.Add(Me.chkAccept)
        Me.PageAgreement.Controls.Add(Me.txtText)
        Me.PageAgreement.Controls.Add(Me.Label2)
        Me.PageAgreement.Location = New System.Drawing.Point(4, 25)
        Me.PageAgreement.Name = "PageAgreement"
        Me.PageAgreement.Padding = New System.Windows.Forms.Padding(3)
        Me.PageAgreement.Size = New System.Drawing.Size(645, 335)
        Me.PageAgreement.TabIndex = 1
        Me.PageAgreement.Text = "TabPage2"
        Me.PageAgreement.UseVisualStyleBackColor = True
        '
        'chkAccept
        '
        Me.chkAccept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkAccept.Location = New System.Drawing.Point(143, 292)
        Me.chkAccept.Name = "chkAccept"
        Me.chkAccept.Size = New System.Drawing.Size(484, 36)
        Me.chkAccept.TabIndex = 73
        Me.chkAccept.Text = "متن را مطالعه کردم و با تمام شرایط ذکر شده در آن موافقم"
        Me.chkAccept.UseVisualStyleBackColor = True
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(11, 48)
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.ReadOnly = True
        Me.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtText.Size = New System.Drawing.Size(616, 236)
        Me.txtText.TabIndex = 1
        Me.txtText.Text = resources.GetString("txtText.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(169, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(333, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "شرایط استفاده از سرویس های ابری سورن"
        '
        'pageSetting
        '
        Me.pageSetting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pageSetting.Controls.Add(Me.btnSelectPath)
        Me.pageSetting.Controls.Add(Me.txtAddress)
        Me.pageSetting.Controls.Add(Me.Label4)
        Me.pageSetting.Controls.Add(Me.Label3)
        Me.pageSetting.Location = New System.Drawing.Point(4, 25)
        Me.pageSetting.Name = "pageSetting"
        Me.pageSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.pageSetting.Size = New System.Drawing.Size(645, 335)
        Me.pageSetting.TabIndex = 2
        Me.pageSetting.Text = "TabPage3"
        Me.pageSetting.UseVisualStyleBackColor = True
        '
        'btnSelectPath
        '
        Me.btnSelectPath.Location = New System.Drawing.Point(63, 117)
        Me.btnSelectPath.Name = "btnSelectPath"
        Me.btnSelectPath.Size = New System.Drawing.Size(80, 31)
        Me.btnSelectPath.TabIndex = 5
        Me.btnSelectPath.Text = ". . ."
        Me.btnSelectPath.UseVisualStyleBackColor = True
        '
        'txtAddress
        '
        Me.txtAddress.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(149, 118)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress.Size = New System.Drawing.Size(383, 27)
        Me.txtAddress.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(538, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 19)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "مسیر نصب :"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(228, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(389, 57)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "لطفا مسیری که می خواهید فایل های نرم افزارهای ابری سورن در آن قرارداده شوند مشخص" &
    " کنید"
        '
        'pageSetup
        '
        Me.pageSetup.Controls.Add(Me.btnSetup)
        Me.pageSetup.Controls.Add(Me.lblSetupDescribe)
        Me.pageSetup.Controls.Add(Me.lblProgressDetail)
        Me.pageSetup.Controls.Add(Me.lblSetupProgress)
        Me.pageSetup.Controls.Add(Me.prgSetup)
        Me.pageSetup.Location = New System.Drawing.Point(4, 25)
        Me.pageSetup.Name = "pageSetup"
        Me.pageSetup.Size = New System.Drawing.Size(645, 335)
        Me.pageSetup.TabIndex = 3
        Me.pageSetup.Text = "TabPage4"
        Me.pageSetup.UseVisualStyleBackColor = True
        '
        'btnSetup
        '
        Me.btnSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetup.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSetup.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetup.Location = New System.Drawing.Point(38, 39)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(116, 40)
        Me.btnSetup.TabIndex = 125
        Me.btnSetup.TabStop = False
        Me.btnSetup.Text = "نصب"
        Me.btnSetup.UseVisualStyleBackColor = True
        '
        'lblSetupDescribe
        '
        Me.lblSetupDescribe.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetupDescribe.ForeColor = System.Drawing.Color.Black
        Me.lblSetupDescribe.Location = New System.Drawing.Point(229, 30)
        Me.lblSetupDescribe.Name = "lblSetupDescribe"
        Me.lblSetupDescribe.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSetupDescribe.Size = New System.Drawing.Size(389, 49)
        Me.lblSetupDescribe.TabIndex = 50
        Me.lblSetupDescribe.Text = "با کلیک روی کلید ((نصب)) فایل های نرم افزار در مسیر مشخص شده نصب خواهند شد"
        '
        'lblProgressDetail
        '
        Me.lblProgressDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgressDetail.Location = New System.Drawing.Point(146, 205)
        Me.lblProgressDetail.Name = "lblProgressDetail"
        Me.lblProgressDetail.Size = New System.Drawing.Size(356, 19)
        Me.lblProgressDetail.TabIndex = 49
        Me.lblProgressDetail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSetupProgress
        '
        Me.lblSetupProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetupProgress.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetupProgress.Location = New System.Drawing.Point(146, 132)
        Me.lblSetupProgress.Name = "lblSetupProgress"
        Me.lblSetupProgress.Size = New System.Drawing.Size(356, 25)
        Me.lblSetupProgress.TabIndex = 48
        Me.lblSetupProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'prgSetup
        '
        Me.prgSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prgSetup.Location = New System.Drawing.Point(38, 164)
        Me.prgSetup.Name = "prgSetup"
        Me.prgSetup.Size = New System.Drawing.Size(577, 17)
        Me.prgSetup.TabIndex = 47
        '
        'pageFinish
        '
        Me.pageFinish.Controls.Add(Me.Label6)
        Me.pageFinish.Location = New System.Drawing.Point(4, 25)
        Me.pageFinish.Name = "pageFinish"
        Me.pageFinish.Size = New System.Drawing.Size(645, 335)
        Me.pageFinish.TabIndex = 4
        Me.pageFinish.Text = "TabPage5"
        Me.pageFinish.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(49, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(568, 164)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnNext.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(251, 414)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(97, 40)
        Me.btnNext.TabIndex = 13
        Me.btnNext.TabStop = False
        Me.btnNext.Text = "بعدی"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPreviuos
        '
        Me.btnPreviuos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreviuos.Enabled = False
        Me.btnPreviuos.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviuos.Location = New System.Drawing.Point(354, 414)
        Me.btnPreviuos.Name = "btnPreviuos"
        Me.btnPreviuos.Size = New System.Drawing.Size(97, 40)
        Me.btnPreviuos.TabIndex = 12
        Me.btnPreviuos.TabStop = False
        Me.btnPreviuos.Text = "قبلی"
        Me.btnPreviuos.UseVisualStyleBackColor = True
        '
        'lbl1Lev
        '
        Me.lbl1Lev.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.lbl1Lev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl1Lev.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl1Lev.Location = New System.Drawing.Point(541, 27)
        Me.lbl1Lev.Name = "lbl1Lev"
        Me.lbl1Lev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl1Lev.Size = New System.Drawing.Size(132, 40)
        Me.lbl1Lev.TabIndex = 119
        Me.lbl1Lev.Text = "معرفی"
        Me.lbl1Lev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2Lev
        '
        Me.lbl2Lev.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl2Lev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl2Lev.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl2Lev.Location = New System.Drawing.Point(410, 27)
        Me.lbl2Lev.Name = "lbl2Lev"
        Me.lbl2Lev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl2Lev.Size = New System.Drawing.Size(132, 40)
        Me.lbl2Lev.TabIndex = 120
        Me.lbl2Lev.Text = "شرایط"
        Me.lbl2Lev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3Lev
        '
        Me.lbl3Lev.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl3Lev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl3Lev.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl3Lev.Location = New System.Drawing.Point(279, 27)
        Me.lbl3Lev.Name = "lbl3Lev"
        Me.lbl3Lev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl3Lev.Size = New System.Drawing.Size(132, 40)
        Me.lbl3Lev.TabIndex = 121
        Me.lbl3Lev.Text = "تنظیمات"
        Me.lbl3Lev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4Lev
        '
        Me.lbl4Lev.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl4Lev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl4Lev.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl4Lev.Location = New System.Drawing.Point(148, 27)
        Me.lbl4Lev.Name = "lbl4Lev"
        Me.lbl4Lev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl4Lev.Size = New System.Drawing.Size(132, 40)
        Me.lbl4Lev.TabIndex = 122
        Me.lbl4Lev.Text = "نصب"
        Me.lbl4Lev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl5Lev
        '
        Me.lbl5Lev.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl5Lev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl5Lev.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl5Lev.Location = New System.Drawing.Point(17, 27)
        Me.lbl5Lev.Name = "lbl5Lev"
        Me.lbl5Lev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl5Lev.Size = New System.Drawing.Size(132, 40)
        Me.lbl5Lev.TabIndex = 123
        Me.lbl5Lev.Text = "پایان"
        Me.lbl5Lev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinish
        '
        Me.btnFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFinish.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFinish.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinish.Location = New System.Drawing.Point(22, 414)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(116, 40)
        Me.btnFinish.TabIndex = 124
        Me.btnFinish.TabStop = False
        Me.btnFinish.Text = "اتمام نصب"
        Me.btnFinish.UseVisualStyleBackColor = True
        Me.btnFinish.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(685, 466)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.lbl5Lev)
        Me.Controls.Add(Me.lbl4Lev)
        Me.Controls.Add(Me.lbl3Lev)
        Me.Controls.Add(Me.lbl2Lev)
        Me.Controls.Add(Me.lbl1Lev)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPreviuos)
        Me.Controls.Add(Me.tbcSetup)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "نصب سیستم ابری سورن - نسخه ویندوز"
        Me.tbcSetup.ResumeLayout(False)
        Me.PageIntro.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageAgreement.ResumeLayout(False)
        Me.PageAgreement.PerformLayout()
        Me.pageSetting.ResumeLayout(False)
        Me.pageSetting.PerformLayout()
        Me.pageSetup.ResumeLayout(False)
        Me.pageFinish.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tbcSetup As TabControl
    Friend WithEvents PageIntro As TabPage
    Friend WithEvents PageAgreement As TabPage
    Friend WithEvents pageSetting As TabPage
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnNext As Button
    Friend WithEvents btnPreviuos As Button
    Friend WithEvents lbl1Lev As Label
    Friend WithEvents lbl2Lev As Label
    Friend WithEvents lbl3Lev As Label
    Friend WithEvents lbl4Lev As Label
    Friend WithEvents lbl5Lev As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents pageSetup As TabPage
    Friend WithEvents pageFinish As TabPage
    Friend WithEvents chkAccept As CheckBox
    Friend WithEvents txtText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnSelectPath As Button
    Friend WithEvents txtAddress As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents dlgFolderBrowsing As FolderBrowserDialog
    Friend WithEvents lblSetupProgress As Label
    Friend WithEvents prgSetup As ProgressBar
    Friend WithEvents btnFinish As Button
    Friend WithEvents lblProgressDetail As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents btnSetup As Button
    Friend WithEvents lblSetupDescribe As Label
End Class
