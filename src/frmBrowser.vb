''' <summary>
''' Lets the user pick a bitmap from a folder, five at a time, and passes the choice to the main
''' form's OEM logo fields. LoadPictures fills imgBck from a folder's .bmp files and shows slots 0
''' to 4 in five picture boxes, each Tag holding that box's array index; the arrow buttons shift all
''' five indexes by five. Clicking a box copies its image and path into the main form's preview, and
''' BtnSet or a double-click writes that path to the logo text box. Browse skips the array and takes
''' any chosen bitmap; both can switch the main form from add to change mode.
''' </summary>
Public Class frmBrowser

#Region "Usefull functions   "

    ''' <summary>
    ''' Bitmaps from the current folder, packed from index 0, with each Image's Tag holding its file
    ''' path; LoadPictures replaces the whole array.
    ''' </summary>
    Dim imgBck(20) As Image
    ''' <summary>
    ''' Number of bitmaps loaded so far, which is also the next free slot while LoadPictures fills
    ''' imgBck.
    ''' </summary>
    Dim imgcc As Integer


#End Region
    ''' <summary>
    ''' Tags start at 0 to 4, so with ten slots one press moves the boxes to 5 to 9, and the next
    ''' press looks up index 10 and stops.
    ''' </summary>
    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        Try
            ' LoadPictures sizes the array in whole pages of five, so all five boxes move, or past
            ' the last page the first lookup throws and none moves.
            pctlogon.Image = imgBck(Val(pctlogon.Tag) + 5)
            ' The Tag moves only after its lookup succeeds, so a box's image and index stay in
            ' step.
            pctlogon.Tag += 5
            pctlogon2.Image = imgBck(Val(pctlogon2.Tag) + 5)
            pctlogon2.Tag += 5
            pctlogon3.Image = imgBck(Val(pctlogon3.Tag) + 5)
            pctlogon3.Tag += 5
            pctlogon4.Image = imgBck(Val(pctlogon4.Tag) + 5)
            pctlogon4.Tag += 5
            pctlogon5.Image = imgBck(Val(pctlogon5.Tag) + 5)
            pctlogon5.Tag += 5
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' From Tags 5 to 9 one press returns the boxes to 0 to 4; a second press looks up index -5 and
    ''' stops.
    ''' </summary>
    Private Sub BtnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLeft.Click
        Try
            ' Mirrors the right-hand paging. Below index 0 the first lookup throws and none moves.
            pctlogon.Image = imgBck(Val(pctlogon.Tag) - 5)
            pctlogon.Tag -= 5
            pctlogon2.Image = imgBck(Val(pctlogon2.Tag) - 5)
            pctlogon2.Tag -= 5
            pctlogon3.Image = imgBck(Val(pctlogon3.Tag) - 5)
            pctlogon3.Tag -= 5
            pctlogon4.Image = imgBck(Val(pctlogon4.Tag) - 5)
            pctlogon4.Tag -= 5
            pctlogon5.Image = imgBck(Val(pctlogon5.Tag) - 5)
            pctlogon5.Tag -= 5
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the paged array and shows its first page; the arrow buttons and click handlers rely
    ''' on the Tags it sets.
    ''' </summary>
    Private Sub LoadPictures(ByVal strPath As String)

        Dim di As IO.DirectoryInfo
        Dim aryFi As IO.FileInfo()
        Dim fi As IO.FileInfo

        ' A missing folder leaves the current array and boxes as they were.
        If Not IO.Directory.Exists(strPath) Then
            Exit Sub
        End If

        ' Reset so loading starts at slot 0 and counts only bitmaps that open.
        imgcc = 0
        di = New IO.DirectoryInfo(strPath)
        ' Only the folder's own .bmp files are read, not its subfolders.
        aryFi = di.GetFiles("*.bmp")
        ' With imgcc at 0 this makes a new array for the bitmaps found, rounded up to whole pages
        ' of five. Seven files give bounds 0 to 9, and the slots past the last bitmap stay empty.
        ReDim imgBck(0 To imgcc + aryFi.GetUpperBound(0) + 4 - aryFi.GetUpperBound(0) Mod 5)
        For Each fi In aryFi
            ' GDI+ keeps each file open for as long as its Image is alive. A file that GDI+ cannot
            ' open is reported and left out.
            Try
                imgBck(imgcc) = Bitmap.FromFile(fi.FullName)
                ' The path kept here is what the click handlers pass to the main form's preview.
                imgBck(imgcc).Tag = fi.FullName
                ' Advanced only on success, so a failed file leaves no gap; the array was sized
                ' from all files, so failures add empty slots at the end. With no files the bounds
                ' come out as 0 to 4, all empty.
                imgcc += 1
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, "WinBubble", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next
        ' The five slots are filled from indexes 0 to 4 directly; with fewer bitmaps the last
        ' boxes are left empty.
        pctlogon.Image = imgBck(0)
        ' Tags are reset to 0 to 4 so paging starts again from the first page.
        pctlogon.Tag = 0

        pctlogon2.Image = imgBck(1)
        pctlogon2.Tag = 1
        pctlogon3.Image = imgBck(2)
        pctlogon3.Tag = 2
        pctlogon4.Image = imgBck(3)
        pctlogon4.Tag = 3
        pctlogon5.Image = imgBck(4)
        pctlogon5.Tag = 4

    End Sub


    ''' <summary>
    ''' Opens on the shared default account pictures folder under the common application data
    ''' folder.
    ''' </summary>
    Private Sub frmBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPictures(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Microsoft\User Account Pictures\Default Pictures\")
    End Sub

    ''' <summary>
    ''' The label acts as the form's close control.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the box's image in the main form's preview and stores its file path in the preview's
    ''' Tag, which BtnSet then reads.
    ''' </summary>
    Private Sub pctlogon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon.Click
        ' An empty box, past the last bitmap, has nothing to choose.
        If pctlogon.Image Is Nothing Then Exit Sub
        FrmMain.PictOEMlogo.Image = pctlogon.Image
        ' The box's Tag is its index into imgBck, and that slot's Tag is the file path.
        FrmMain.PictOEMlogo.Tag = imgBck(CInt(pctlogon.Tag)).Tag.ToString

    End Sub

    ''' <summary>
    ''' Same as the first box, for the second slot; the next three handlers repeat it for slots
    ''' three to five.
    ''' </summary>
    Private Sub pctlogon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon2.Click
        If pctlogon2.Image Is Nothing Then Exit Sub
        FrmMain.PictOEMlogo.Image = pctlogon2.Image
        FrmMain.PictOEMlogo.Tag = imgBck(CInt(pctlogon2.Tag)).Tag.ToString


    End Sub

    Private Sub pctlogon3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon3.Click
        If pctlogon3.Image Is Nothing Then Exit Sub
        FrmMain.PictOEMlogo.Image = pctlogon3.Image
        FrmMain.PictOEMlogo.Tag = imgBck(CInt(pctlogon3.Tag)).Tag.ToString


    End Sub

    Private Sub pctlogon4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon4.Click
        If pctlogon4.Image Is Nothing Then Exit Sub
        FrmMain.PictOEMlogo.Image = pctlogon4.Image
        FrmMain.PictOEMlogo.Tag = imgBck(CInt(pctlogon4.Tag)).Tag.ToString


    End Sub

    Private Sub pctlogon5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctlogon5.Click
        If pctlogon5.Image Is Nothing Then Exit Sub
        FrmMain.PictOEMlogo.Image = pctlogon5.Image
        FrmMain.PictOEMlogo.Tag = imgBck(CInt(pctlogon5.Tag)).Tag.ToString


    End Sub

    ''' <summary>
    ''' Since a double-click raises Click first, the preview already holds the double-clicked box's
    ''' choice when this runs.
    ''' </summary>
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click, pctlogon5.DoubleClick, pctlogon4.DoubleClick, pctlogon3.DoubleClick, pctlogon2.DoubleClick, pctlogon.DoubleClick
        Try

            ' LCase makes the mode test ignore case, so the "Change" text set below matches here.
            If LCase(FrmMain.BtnAddOem.Text) = "change" Then
                FrmMain.TxtLogo.Text = FrmMain.PictOEMlogo.Tag.ToString
                FrmMain.BtnApply.Enabled = True
                FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                FrmMain.BtnApply.ForeColor = Drawing.Color.Red
                Me.Hide()
                Exit Sub
            End If
            If LCase(FrmMain.BtnAddOem.Text) = "add" Then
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
                ' After this rename, later choices take the change branch above.
                FrmMain.BtnAddOem.Text = "Change"
                FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                FrmMain.BtnApply.ForeColor = Drawing.Color.Red
                Me.Hide()
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinBubble", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick any bitmap through the main form's file dialog instead of the paged
    ''' boxes.
    ''' </summary>
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        Dim result As DialogResult

        Try

            FrmMain.OpenFileDg.FileName = "*.bmp"
            FrmMain.OpenFileDg.Filter = "Bitmap files|*.bmp"
            If LCase(FrmMain.BtnAddOem.Text) = "change" Then
                result = FrmMain.OpenFileDg.ShowDialog
                If result = System.Windows.Forms.DialogResult.OK Then
                    If (FrmMain.OpenFileDg.CheckFileExists) Or (FrmMain.OpenFileDg.CheckPathExists) Then
                        FrmMain.TxtLogo.Text = FrmMain.OpenFileDg.FileName
                        FrmMain.PictOEMlogo.ImageLocation = FrmMain.TxtLogo.Text
                        FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                        FrmMain.BtnApply.ForeColor = Drawing.Color.Red
                        FrmMain.BtnApply.Enabled = True
                    End If

                Else
                    ' In change mode, cancelling the dialog offers to remove the logo instead.
                    If MessageBox.Show("Do you want to remove the OEM Logo? Click NO to Cancel.", "WinBubble", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        FrmMain.TxtLogo.Text = ""
                        ' Apply is enabled only when the placeholder image exists; without it the
                        ' text is cleared and Apply is left as it was.
                        If IO.File.Exists(Trim(AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png")) Then
                            FrmMain.PictOEMlogo.ImageLocation = AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png"
                            FrmMain.BtnApply.BackColor = Drawing.Color.Yellow
                            FrmMain.BtnApply.ForeColor = Drawing.Color.Red
                            FrmMain.BtnApply.Enabled = True
                        End If

                    Else
                        ' Answering No keeps the current logo and turns Apply off.
                        FrmMain.BtnApply.Enabled = False
                    End If


                End If


            ElseIf LCase(FrmMain.BtnAddOem.Text) = "add" Then


                ' In add mode, cancelling changes nothing on the main form.
                result = FrmMain.OpenFileDg.ShowDialog
                If result = System.Windows.Forms.DialogResult.OK Then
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
            ' Reached in every branch that does not throw, including a cancelled dialog.
            Me.Hide()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinBubble", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' The dialog's result is not checked; LoadPictures returns early by itself when the selected
    ''' path is not an existing folder, and any error here is ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            fBrowse.ShowDialog()
            LoadPictures(fBrowse.SelectedPath)
        Catch

        End Try
    End Sub
End Class
