<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtKey = New System.Windows.Forms.TextBox()
        Me.BtnCopy = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtKey2 = New System.Windows.Forms.TextBox()
        Me.BtnCopy2 = New System.Windows.Forms.Button()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.PictOEMlogo = New System.Windows.Forms.PictureBox()
        Me.BtnAddOem = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtLogo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtManufacturer = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtModel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtWebsite = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtTime = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.BtnSupport = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtOwner = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtOrg = New System.Windows.Forms.TextBox()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.BtnBackup = New System.Windows.Forms.Button()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.BtnRemove = New System.Windows.Forms.Button()
        Me.BtnOEM = New System.Windows.Forms.Button()
        Me.BtnWinver = New System.Windows.Forms.Button()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkMe = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ListViewUtil = New System.Windows.Forms.ListView()
        Me.PictureRefresh = New System.Windows.Forms.PictureBox()
        Me.PictureOpen = New System.Windows.Forms.PictureBox()
        Me.PictureSave = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.ImageIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDg = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictOEMlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(504, 424)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(496, 398)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Product Keys"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.TxtKey)
        Me.TabPage1.Controls.Add(Me.BtnCopy)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.TxtKey2)
        Me.TabPage1.Controls.Add(Me.BtnCopy2)
        Me.TabPage1.Controls.Add(Me.LinkLabel3)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(0, 16)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Windows Product Key:"
        '
        'TxtKey
        '
        Me.TxtKey.Location = New System.Drawing.Point(16, 70)
        Me.TxtKey.Name = "TxtKey"
        Me.TxtKey.ReadOnly = True
        Me.TxtKey.Size = New System.Drawing.Size(360, 20)
        Me.TxtKey.TabIndex = 2
        '
        'BtnCopy
        '
        Me.BtnCopy.Location = New System.Drawing.Point(384, 68)
        Me.BtnCopy.Name = "BtnCopy"
        Me.BtnCopy.Size = New System.Drawing.Size(88, 24)
        Me.BtnCopy.TabIndex = 3
        Me.BtnCopy.Text = "Copy"
        Me.BtnCopy.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 108)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(101, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Office Product Key:"
        '
        'TxtKey2
        '
        Me.TxtKey2.Location = New System.Drawing.Point(16, 126)
        Me.TxtKey2.Name = "TxtKey2"
        Me.TxtKey2.ReadOnly = True
        Me.TxtKey2.Size = New System.Drawing.Size(360, 20)
        Me.TxtKey2.TabIndex = 5
        '
        'BtnCopy2
        '
        Me.BtnCopy2.Location = New System.Drawing.Point(384, 124)
        Me.BtnCopy2.Name = "BtnCopy2"
        Me.BtnCopy2.Size = New System.Drawing.Size(88, 24)
        Me.BtnCopy2.TabIndex = 6
        Me.BtnCopy2.Text = "Copy"
        Me.BtnCopy2.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(16, 170)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(130, 13)
        Me.LinkLabel3.TabIndex = 7
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Visit the author's blog"
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(496, 398)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "OEM Information"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Controls.Add(Me.PictOEMlogo)
        Me.TabPage2.Controls.Add(Me.BtnAddOem)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.TxtLogo)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.TxtManufacturer)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.TxtModel)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.TxtWebsite)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.TxtTime)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.TxtPhone)
        Me.TabPage2.Controls.Add(Me.BtnSupport)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.TxtOwner)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.TxtOrg)
        Me.TabPage2.Controls.Add(Me.BtnApply)
        Me.TabPage2.Controls.Add(Me.BtnBackup)
        Me.TabPage2.Controls.Add(Me.BtnReset)
        Me.TabPage2.Controls.Add(Me.BtnRemove)
        Me.TabPage2.Controls.Add(Me.BtnOEM)
        Me.TabPage2.Controls.Add(Me.BtnWinver)
        Me.TabPage2.Controls.Add(Me.LinkLabel5)
        '
        'PictOEMlogo
        '
        Me.PictOEMlogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictOEMlogo.Location = New System.Drawing.Point(16, 16)
        Me.PictOEMlogo.Name = "PictOEMlogo"
        Me.PictOEMlogo.Size = New System.Drawing.Size(120, 120)
        Me.PictOEMlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictOEMlogo.TabIndex = 8
        Me.PictOEMlogo.TabStop = False
        Me.PictOEMlogo.WaitOnLoad = True
        '
        'BtnAddOem
        '
        Me.BtnAddOem.Location = New System.Drawing.Point(16, 142)
        Me.BtnAddOem.Name = "BtnAddOem"
        Me.BtnAddOem.Size = New System.Drawing.Size(120, 24)
        Me.BtnAddOem.TabIndex = 9
        Me.BtnAddOem.Text = "Add"
        Me.BtnAddOem.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(150, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Logo:"
        '
        'TxtLogo
        '
        Me.TxtLogo.Location = New System.Drawing.Point(250, 16)
        Me.TxtLogo.Name = "TxtLogo"
        Me.TxtLogo.Size = New System.Drawing.Size(230, 20)
        Me.TxtLogo.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(150, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Manufacturer:"
        '
        'TxtManufacturer
        '
        Me.TxtManufacturer.Location = New System.Drawing.Point(250, 44)
        Me.TxtManufacturer.Name = "TxtManufacturer"
        Me.TxtManufacturer.Size = New System.Drawing.Size(230, 20)
        Me.TxtManufacturer.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(150, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Model:"
        '
        'TxtModel
        '
        Me.TxtModel.Location = New System.Drawing.Point(250, 72)
        Me.TxtModel.Name = "TxtModel"
        Me.TxtModel.Size = New System.Drawing.Size(230, 20)
        Me.TxtModel.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(150, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Support website:"
        '
        'TxtWebsite
        '
        Me.TxtWebsite.Location = New System.Drawing.Point(250, 100)
        Me.TxtWebsite.Name = "TxtWebsite"
        Me.TxtWebsite.Size = New System.Drawing.Size(230, 20)
        Me.TxtWebsite.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(150, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Support hours:"
        '
        'TxtTime
        '
        Me.TxtTime.Location = New System.Drawing.Point(250, 128)
        Me.TxtTime.Name = "TxtTime"
        Me.TxtTime.Size = New System.Drawing.Size(230, 20)
        Me.TxtTime.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(150, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Support phone:"
        '
        'TxtPhone
        '
        Me.TxtPhone.Location = New System.Drawing.Point(250, 156)
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.Size = New System.Drawing.Size(230, 20)
        Me.TxtPhone.TabIndex = 21
        '
        'BtnSupport
        '
        Me.BtnSupport.Location = New System.Drawing.Point(250, 184)
        Me.BtnSupport.Name = "BtnSupport"
        Me.BtnSupport.Size = New System.Drawing.Size(230, 24)
        Me.BtnSupport.TabIndex = 22
        Me.BtnSupport.Text = "More support lines in OEMINFO.ini"
        Me.BtnSupport.UseVisualStyleBackColor = True
        Me.BtnSupport.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(150, 221)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Registered owner:"
        '
        'TxtOwner
        '
        Me.TxtOwner.Location = New System.Drawing.Point(250, 218)
        Me.TxtOwner.Name = "TxtOwner"
        Me.TxtOwner.Size = New System.Drawing.Size(230, 20)
        Me.TxtOwner.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(150, 249)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Organization:"
        '
        'TxtOrg
        '
        Me.TxtOrg.Location = New System.Drawing.Point(250, 246)
        Me.TxtOrg.Name = "TxtOrg"
        Me.TxtOrg.Size = New System.Drawing.Size(230, 20)
        Me.TxtOrg.TabIndex = 26
        '
        'BtnApply
        '
        Me.BtnApply.Location = New System.Drawing.Point(16, 282)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(110, 24)
        Me.BtnApply.TabIndex = 27
        Me.BtnApply.Text = "Apply"
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'BtnBackup
        '
        Me.BtnBackup.Location = New System.Drawing.Point(134, 282)
        Me.BtnBackup.Name = "BtnBackup"
        Me.BtnBackup.Size = New System.Drawing.Size(110, 24)
        Me.BtnBackup.TabIndex = 28
        Me.BtnBackup.Text = "Backup"
        Me.BtnBackup.UseVisualStyleBackColor = True
        '
        'BtnReset
        '
        Me.BtnReset.Location = New System.Drawing.Point(252, 282)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(110, 24)
        Me.BtnReset.TabIndex = 29
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'BtnRemove
        '
        Me.BtnRemove.Location = New System.Drawing.Point(370, 282)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(110, 24)
        Me.BtnRemove.TabIndex = 30
        Me.BtnRemove.Text = "Remove"
        Me.BtnRemove.UseVisualStyleBackColor = True
        '
        'BtnOEM
        '
        Me.BtnOEM.Location = New System.Drawing.Point(16, 314)
        Me.BtnOEM.Name = "BtnOEM"
        Me.BtnOEM.Size = New System.Drawing.Size(146, 24)
        Me.BtnOEM.TabIndex = 31
        Me.BtnOEM.Text = "System Properties"
        Me.BtnOEM.UseVisualStyleBackColor = True
        '
        'BtnWinver
        '
        Me.BtnWinver.Location = New System.Drawing.Point(170, 314)
        Me.BtnWinver.Name = "BtnWinver"
        Me.BtnWinver.Size = New System.Drawing.Size(146, 24)
        Me.BtnWinver.TabIndex = 32
        Me.BtnWinver.Text = "About Windows"
        Me.BtnWinver.UseVisualStyleBackColor = True
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(16, 350)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(230, 13)
        Me.LinkLabel5.TabIndex = 33
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "How to customize your OEM information"
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(496, 398)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "About"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Controls.Add(Me.LinkMe)
        Me.TabPage3.Controls.Add(Me.LinkLabel1)
        '
        'LinkMe
        '
        Me.LinkMe.AutoSize = True
        Me.LinkMe.Location = New System.Drawing.Point(16, 16)
        Me.LinkMe.Name = "LinkMe"
        Me.LinkMe.Size = New System.Drawing.Size(130, 13)
        Me.LinkMe.TabIndex = 34
        Me.LinkMe.TabStop = True
        Me.LinkMe.Text = "WinGuggle 2.5 - the author's blog"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 40)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(130, 13)
        Me.LinkLabel1.TabIndex = 35
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "More software from the author"
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(496, 398)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "System Information"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Controls.Add(Me.ListViewUtil)
        Me.TabPage4.Controls.Add(Me.PictureRefresh)
        Me.TabPage4.Controls.Add(Me.PictureOpen)
        Me.TabPage4.Controls.Add(Me.PictureSave)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.LinkLabel2)
        Me.TabPage4.Controls.Add(Me.LinkLabel4)
        '
        'ListViewUtil
        '
        Me.ListViewUtil.LargeImageList = Me.ImageIcon
        Me.ListViewUtil.Location = New System.Drawing.Point(8, 8)
        Me.ListViewUtil.MultiSelect = False
        Me.ListViewUtil.Name = "ListViewUtil"
        Me.ListViewUtil.Size = New System.Drawing.Size(480, 320)
        Me.ListViewUtil.TabIndex = 36
        Me.ListViewUtil.UseCompatibleStateImageBehavior = False
        '
        'PictureRefresh
        '
        Me.PictureRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureRefresh.Location = New System.Drawing.Point(8, 336)
        Me.PictureRefresh.Name = "PictureRefresh"
        Me.PictureRefresh.Size = New System.Drawing.Size(32, 32)
        Me.PictureRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureRefresh.TabIndex = 37
        Me.PictureRefresh.TabStop = False
        '
        'PictureOpen
        '
        Me.PictureOpen.Location = New System.Drawing.Point(48, 336)
        Me.PictureOpen.Name = "PictureOpen"
        Me.PictureOpen.Size = New System.Drawing.Size(32, 32)
        Me.PictureOpen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureOpen.TabIndex = 38
        Me.PictureOpen.TabStop = False
        '
        'PictureSave
        '
        Me.PictureSave.Location = New System.Drawing.Point(88, 336)
        Me.PictureSave.Name = "PictureSave"
        Me.PictureSave.Size = New System.Drawing.Size(32, 32)
        Me.PictureSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureSave.TabIndex = 39
        Me.PictureSave.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(128, 336)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(300, 13)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "Double-click a category to see its details."
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(128, 356)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(100, 13)
        Me.LinkLabel2.TabIndex = 41
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Features"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(240, 356)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(100, 13)
        Me.LinkLabel4.TabIndex = 42
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Windows Vista guide"
        '
        'ImageIcon
        '
        Me.ImageIcon.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageIcon.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageIcon.TransparentColor = System.Drawing.Color.Transparent
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 440)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinGuggle 2.5"
        Me.Controls.Add(Me.TabControl1)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictOEMlogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TxtKey As System.Windows.Forms.TextBox
    Friend WithEvents LinkMe As System.Windows.Forms.LinkLabel
    Friend WithEvents PictAbout As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCopy As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnOEM_old As System.Windows.Forms.Button
    Friend WithEvents BtnWinver_old As System.Windows.Forms.Button
    Friend WithEvents BtnAddOem_old As System.Windows.Forms.Button
    Friend WithEvents TxtPhone_old As System.Windows.Forms.TextBox
    Friend WithEvents LstWei As System.Windows.Forms.ListBox
    Friend WithEvents TxtTime_old As System.Windows.Forms.TextBox
    Friend WithEvents TxtWebsite_old As System.Windows.Forms.TextBox
    Friend WithEvents TxtModel_old As System.Windows.Forms.TextBox
    Friend WithEvents TxtManufacturer_old As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictOEMlogo_old As System.Windows.Forms.PictureBox
    Friend WithEvents TxtOwner_old As System.Windows.Forms.TextBox
    Friend WithEvents TxtLogo_old As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtOrg_old As System.Windows.Forms.TextBox
    Friend WithEvents BtnWinver As System.Windows.Forms.Button
    Friend WithEvents TxtOwner As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtOrg As System.Windows.Forms.TextBox
    Friend WithEvents BtnOEM As System.Windows.Forms.Button
    Friend WithEvents BtnAddOem As System.Windows.Forms.Button
    Friend WithEvents TxtPhone As System.Windows.Forms.TextBox
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents TxtWebsite As System.Windows.Forms.TextBox
    Friend WithEvents TxtModel As System.Windows.Forms.TextBox
    Friend WithEvents TxtManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictOEMlogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    Friend WithEvents OpenFileDg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TxtLogo As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtKey2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnCopy2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnBackup As System.Windows.Forms.Button
    Friend WithEvents BtnSupport As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
End Class
