Imports System.IO
''' <summary>
''' Borderless picker showing the default account pictures five at a time. Each box's Tag holds its
''' index into imgBck; each image's Tag holds its file path.
''' </summary>
Public Class frmPictureBrowser
    ''' <summary>
    ''' Load re-dimensions this to the bitmap count, so the initial 21 slots apply only until then.
    ''' </summary>
    Dim imgBck(20) As Image
    Dim imgcc As Integer

    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        Try
            ' Paging moves all five indexes by 5, e.g. 0..4 becomes 5..9. An index past the end
            ' throws, and the catch stops the page turn with the boxes before it already showing
            ' the new page.
            pctlogon.Image = imgBck(Val(pctlogon.Tag) + 5)
            pctlogon.Tag = pctlogon.Tag + 5
            pctlogon2.Image = imgBck(Val(pctlogon2.Tag) + 5)
            pctlogon2.Tag = pctlogon2.Tag + 5
            pctlogon3.Image = imgBck(Val(pctlogon3.Tag) + 5)
            pctlogon3.Tag = pctlogon3.Tag + 5
            pctlogon4.Image = imgBck(Val(pctlogon4.Tag) + 5)
            pctlogon4.Tag = pctlogon4.Tag + 5
            pctlogon5.Image = imgBck(Val(pctlogon5.Tag) + 5)
            pctlogon5.Tag = pctlogon5.Tag + 5
            Exit Sub
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLeft.Click
        Try
            ' An index below zero throws on the first box, so paging left from 0..4 leaves every
            ' box unchanged.
            pctlogon.Image = imgBck(Val(pctlogon.Tag) - 5)
            pctlogon.Tag = pctlogon.Tag - 5
            pctlogon2.Image = imgBck(Val(pctlogon2.Tag) - 5)
            pctlogon2.Tag = pctlogon2.Tag - 5
            pctlogon3.Image = imgBck(Val(pctlogon3.Tag) - 5)
            pctlogon3.Tag = pctlogon3.Tag - 5
            pctlogon4.Image = imgBck(Val(pctlogon4.Tag) - 5)
            pctlogon4.Tag = pctlogon4.Tag - 5
            pctlogon5.Image = imgBck(Val(pctlogon5.Tag) - 5)
            pctlogon5.Tag = pctlogon5.Tag - 5
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmPictureBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fi As System.IO.FileInfo
        Dim di As DirectoryInfo
        Dim aryFi() As System.IO.FileInfo
        Dim Path As String
        ' The Default Pictures subfolder is tried first, and its parent is the fallback when it
        ' does not exist.
        Path = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Microsoft\User Account Pictures\Default Pictures\"
        If Not System.IO.Directory.Exists(Path) Then
            Path = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Microsoft\User Account Pictures\"
        End If
        Try
            di = New DirectoryInfo(Path)
            aryFi = di.GetFiles("*.bmp")
            ' imgcc is 0 on the first load, so the array ends up exactly the size of the file
            ' list. With no bitmaps it becomes empty, imgBck(0) throws, and the boxes stay blank.
            ReDim Preserve imgBck(imgcc + aryFi.GetUpperBound(0))
            For Each fi In aryFi
                ' Image.FromFile keeps each bitmap file open for as long as the image lives.
                imgBck(imgcc) = Image.FromFile(fi.FullName)
                imgBck(imgcc).Tag = fi.FullName

                imgcc += 1
            Next
            ' With fewer than five bitmaps, the first missing index throws, and the remaining
            ' boxes keep no image or Tag.
            pctlogon.Image = imgBck(0)
            pctlogon.Tag = 0
            pctlogon2.Image = imgBck(1)
            pctlogon2.Tag = 1
            pctlogon3.Image = imgBck(2)
            pctlogon3.Tag = 2
            pctlogon4.Image = imgBck(3)
            pctlogon4.Tag = 3
            pctlogon5.Image = imgBck(4)
            pctlogon5.Tag = 4
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The form has no border, so this "X" label is its only close control.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.Close()

    End Sub

    Private Sub pctlogon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon.Click
        ' The main logo's Tag gets the file path, which BtnSet copies into TxtLogo.
        FrmMain.PictOEMlogo.Image = pctlogon.Image
        FrmMain.PictOEMlogo.Tag = imgBck(pctlogon.Tag).Tag.ToString

    End Sub

    Private Sub pctlogon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon2.Click
        FrmMain.PictOEMlogo.Image = pctlogon2.Image
        FrmMain.PictOEMlogo.Tag = imgBck(pctlogon2.Tag).Tag.ToString

    End Sub

    Private Sub pctlogon3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon3.Click
        FrmMain.PictOEMlogo.Image = pctlogon3.Image
        FrmMain.PictOEMlogo.Tag = imgBck(pctlogon3.Tag).Tag.ToString
    End Sub

    Private Sub pctlogon4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon4.Click
        FrmMain.PictOEMlogo.Image = pctlogon4.Image
        FrmMain.PictOEMlogo.Tag = imgBck(pctlogon4.Tag).Tag.ToString
    End Sub

    Private Sub pctlogon5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon5.Click
        FrmMain.PictOEMlogo.Image = pctlogon5.Image
        FrmMain.PictOEMlogo.Tag = imgBck(pctlogon5.Tag).Tag.ToString
    End Sub

    ''' <summary>
    ''' A double-click raises Click first, so the chosen picture is already on the main logo when
    ''' this runs. In "add" mode BtnAddOem is switched to "Change", so later picks take the first
    ''' branch. Any other button text does nothing and leaves the form open.
    ''' </summary>
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click, pctlogon2.DoubleClick, pctlogon3.DoubleClick, pctlogon4.DoubleClick, pctlogon5.DoubleClick, pctlogon.DoubleClick
        Try
            If LCase(FrmMain.BtnAddOem.Text) = "change" Then
                FrmMain.TxtLogo.Text = FrmMain.PictOEMlogo.Tag.ToString
                FrmMain.BtnApply.Enabled = True
                FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                FrmMain.BtnApply.ForeColor = Drawing.Color.Green
                Me.Hide()
            ElseIf LCase(FrmMain.BtnAddOem.Text) = "add" Then
                FrmMain.TxtLogo.Text = FrmMain.PictOEMlogo.Tag.ToString
                FrmMain.BtnApply.Enabled = False
                FrmMain.TxtManufacturer.Focus()
                FrmMain.TxtManufacturer.BackColor = Drawing.Color.Yellow
                FrmMain.TxtModel.BackColor = Drawing.Color.Yellow
                FrmMain.TxtPhone.BackColor = Drawing.Color.Yellow
                FrmMain.TxtWebsite.BackColor = Drawing.Color.Yellow
                FrmMain.TxtTime.BackColor = Drawing.Color.Yellow
                FrmMain.TxtTime.BackColor = Drawing.Color.Yellow
                FrmMain.BtnApply.Enabled = True
                FrmMain.BtnAddOem.Text = "Change"
                FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                FrmMain.BtnApply.ForeColor = Drawing.Color.Red
                Me.Hide()
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinBubble", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        Dim result As DialogResult
        Try
            FrmMain.OpenFileDg.FileName = "*.bmp"
            FrmMain.OpenFileDg.Filter = "Bitmap files|*.bmp"
            ' Cancelling the file dialog in "change" mode offers to remove the logo instead.
            If LCase(FrmMain.BtnAddOem.Text) = "change" Then
                result = FrmMain.OpenFileDg.ShowDialog()
                If result = DialogResult.OK Then
                    If FrmMain.OpenFileDg.CheckFileExists Or FrmMain.OpenFileDg.CheckPathExists Then
                        FrmMain.TxtLogo.Text = FrmMain.OpenFileDg.FileName
                        FrmMain.PictOEMlogo.ImageLocation = FrmMain.TxtLogo.Text
                        FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                        FrmMain.BtnApply.ForeColor = Drawing.Color.Red
                        FrmMain.BtnApply.Enabled = True
                    End If
                Else
                    If MessageBox.Show("Do you want to remove the OEM Logo? Click NO to Cancel.", "WinBubble", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        FrmMain.TxtLogo.Text = ""
                        ' Apply is enabled only if the placeholder image exists beside the
                        ' executable.
                        If System.IO.File.Exists(Trim(System.AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png")) Then
                            FrmMain.PictOEMlogo.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png"
                            FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                            FrmMain.BtnApply.ForeColor = Drawing.Color.Red
                            FrmMain.BtnApply.Enabled = True
                        End If
                    Else
                        FrmMain.BtnApply.Enabled = False
                    End If
                End If
            ElseIf LCase(FrmMain.BtnAddOem.Text) = "add" Then
                result = FrmMain.OpenFileDg.ShowDialog()
                If result = DialogResult.OK Then
                    FrmMain.TxtLogo.Text = FrmMain.OpenFileDg.FileName
                    FrmMain.PictOEMlogo.ImageLocation = FrmMain.TxtLogo.Text
                    FrmMain.BtnApply.Enabled = False
                    FrmMain.TxtManufacturer.Focus()
                    FrmMain.TxtManufacturer.BackColor = Drawing.Color.Yellow
                    FrmMain.TxtModel.BackColor = Drawing.Color.Yellow
                    FrmMain.TxtPhone.BackColor = Drawing.Color.Yellow
                    FrmMain.TxtWebsite.BackColor = Drawing.Color.Yellow
                    FrmMain.TxtTime.BackColor = Drawing.Color.Yellow
                    FrmMain.TxtTime.BackColor = Drawing.Color.Yellow
                    FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                    FrmMain.BtnApply.ForeColor = Drawing.Color.Red
                    FrmMain.BtnApply.Enabled = True
                    FrmMain.BtnAddOem.Text = "Change"
                End If
            End If
            ' Hide keeps this instance and its loaded images. Only the "X" label closes it.
            Me.Hide()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinBubble", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
