<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowser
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSet = New System.Windows.Forms.Button()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnLeft = New System.Windows.Forms.Button()
        Me.btnRight = New System.Windows.Forms.Button()
        Me.pctlogon5 = New System.Windows.Forms.PictureBox()
        Me.pctlogon4 = New System.Windows.Forms.PictureBox()
        Me.pctlogon3 = New System.Windows.Forms.PictureBox()
        Me.pctlogon2 = New System.Windows.Forms.PictureBox()
        Me.pctlogon = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.fBrowse = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.pctlogon5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlogon4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlogon3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlogon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlogon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(519, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "X"
        '
        'BtnSet
        '
        Me.BtnSet.Location = New System.Drawing.Point(174, 114)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(88, 24)
        Me.BtnSet.TabIndex = 29
        Me.BtnSet.Text = "Select"
        Me.BtnSet.UseVisualStyleBackColor = True
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Location = New System.Drawing.Point(268, 114)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(88, 24)
        Me.BtnBrowse.TabIndex = 30
        Me.BtnBrowse.Text = "Browse"
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'BtnLeft
        '
        Me.BtnLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnLeft.Location = New System.Drawing.Point(6, 31)
        Me.BtnLeft.Name = "BtnLeft"
        Me.BtnLeft.Size = New System.Drawing.Size(18, 73)
        Me.BtnLeft.TabIndex = 27
        Me.BtnLeft.Text = "<"
        Me.BtnLeft.UseVisualStyleBackColor = True
        '
        'btnRight
        '
        Me.btnRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRight.Location = New System.Drawing.Point(508, 31)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(18, 73)
        Me.btnRight.TabIndex = 28
        Me.btnRight.Text = ">"
        Me.btnRight.UseVisualStyleBackColor = True
        '
        'pctlogon5
        '
        Me.pctlogon5.BackColor = System.Drawing.Color.White
        Me.pctlogon5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctlogon5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctlogon5.Location = New System.Drawing.Point(414, 30)
        Me.pctlogon5.Name = "pctlogon5"
        Me.pctlogon5.Size = New System.Drawing.Size(88, 75)
        Me.pctlogon5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctlogon5.TabIndex = 26
        Me.pctlogon5.TabStop = False
        '
        'pctlogon4
        '
        Me.pctlogon4.BackColor = System.Drawing.Color.White
        Me.pctlogon4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctlogon4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctlogon4.Location = New System.Drawing.Point(318, 30)
        Me.pctlogon4.Name = "pctlogon4"
        Me.pctlogon4.Size = New System.Drawing.Size(88, 75)
        Me.pctlogon4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctlogon4.TabIndex = 25
        Me.pctlogon4.TabStop = False
        '
        'pctlogon3
        '
        Me.pctlogon3.BackColor = System.Drawing.Color.White
        Me.pctlogon3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctlogon3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctlogon3.Location = New System.Drawing.Point(222, 30)
        Me.pctlogon3.Name = "pctlogon3"
        Me.pctlogon3.Size = New System.Drawing.Size(88, 75)
        Me.pctlogon3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctlogon3.TabIndex = 23
        Me.pctlogon3.TabStop = False
        '
        'pctlogon2
        '
        Me.pctlogon2.BackColor = System.Drawing.Color.White
        Me.pctlogon2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctlogon2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctlogon2.Location = New System.Drawing.Point(126, 30)
        Me.pctlogon2.Name = "pctlogon2"
        Me.pctlogon2.Size = New System.Drawing.Size(88, 75)
        Me.pctlogon2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctlogon2.TabIndex = 24
        Me.pctlogon2.TabStop = False
        '
        'pctlogon
        '
        Me.pctlogon.BackColor = System.Drawing.Color.White
        Me.pctlogon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctlogon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctlogon.Location = New System.Drawing.Point(30, 30)
        Me.pctlogon.Name = "pctlogon"
        Me.pctlogon.Size = New System.Drawing.Size(88, 75)
        Me.pctlogon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctlogon.TabIndex = 22
        Me.pctlogon.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 120)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(85, 13)
        Me.LinkLabel1.TabIndex = 32
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "change the path"
        '
        'frmBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(540, 150)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnSet)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnLeft)
        Me.Controls.Add(Me.btnRight)
        Me.Controls.Add(Me.pctlogon5)
        Me.Controls.Add(Me.pctlogon4)
        Me.Controls.Add(Me.pctlogon3)
        Me.Controls.Add(Me.pctlogon2)
        Me.Controls.Add(Me.pctlogon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmBrowser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmBrowser"
        CType(Me.pctlogon5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlogon4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlogon3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlogon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlogon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnLeft As System.Windows.Forms.Button
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents pctlogon5 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlogon4 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlogon3 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlogon2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlogon As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents fBrowse As System.Windows.Forms.FolderBrowserDialog
End Class
