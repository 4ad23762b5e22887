' Fills a ListView with program items grouped by program groups from the database, showing only
' rows that pass Roles.VerifyRole, with icons fitted into an ImageList. CreateListProgram adds
' groups before items, because an item is added only when a group whose Tag equals its GroupID
' already exists. CreateImage fits each icon to the list's ImageSize, and icons are keyed by full
' file path so a shared file loads once. AddCenteredImage fits an image the same way but adds it
' without a key.
Imports System.IO
Imports galdelix.Win
Imports System.Text.RegularExpressions
Namespace galdelix.Win
Public Class Programs
    ''' <summary>
    ''' Rebuilds the groups, images and items of the list. When IsFavorite is True, ParentID is
    ''' ignored. Errors are logged, and layout and cursor are restored after the Try either way.
    ''' </summary>
    Public Shared Function CreateListProgram(ByRef myListView As ListView, ByVal AllImages As ImageList, Optional ByVal ParentID As Long = 0, _
                                      Optional ByVal IsFavorite As Boolean = False) As Long
        ' The cursor and layout are restored after the Try/Catch, so an error in the build does
        ' not leave them locked.
        MainForm.Cursor = Cursors.WaitCursor
        myListView.SuspendLayout()
        ' Without BeginUpdate Mono lays the icons out at each group added, and fails part-way.
        myListView.BeginUpdate()
        Try
            Dim ProgramGroupsTableAdapter As New MyProgramsTableAdapters.ProgramGroupsTableAdapter
            Dim ProgramFilesTableAdapter As New MyProgramsTableAdapters.ProgramFilesTableAdapter
            Dim MyProgramGroups As New MyPrograms.ProgramGroupsDataTable
            ' With IsFavorite set, both groups and files come from the favorite queries and
            ' ParentID is not used.
            If IsFavorite = False Then
                ProgramGroupsTableAdapter.Fill(MyProgramGroups, ParentID)
            Else
                ProgramGroupsTableAdapter.FavoriteGroups(MyProgramGroups)
            End If
            myListView.Groups.Clear()
            If Not MyProgramGroups.Rows.Count = 0 Then
                For Each row As MyPrograms.ProgramGroupsRow In MyProgramGroups.Rows
                    ' A group that fails the role check is never added, so its items find no match
                    ' below and are skipped.
                    If Roles.VerifyRole(row.RoleGroups, row.RoleComputers) Then
                        Dim MyListViewGroup As New ListViewGroup
                        MyListViewGroup.Header = row.GroupNameFull
                        MyListViewGroup.Name = row.GroupName
                        ' The Tag holds GroupID, which items are matched against.
                        MyListViewGroup.Tag = row.GroupID
                        myListView.Groups.Add(MyListViewGroup)
                    End If
                Next row
            End If
            ProgramGroupsTableAdapter.Dispose()
            Dim ProgramFiles As New MyPrograms.ProgramFilesDataTable
            If IsFavorite = True Then
                ProgramFilesTableAdapter.FillByFavorite(ProgramFiles)
            Else
                ProgramFilesTableAdapter.Fill(ProgramFiles, ParentID)
            End If
            ' The extra column holds the image key chosen for each row; "" means no image.
            ProgramFiles.Columns.Add("ImagePath")
            ' Cleared on each rebuild so keys from the previous list do not linger.
            AllImages.Images.Clear()
            myListView.Items.Clear()
            ' The order sets precedence: the first file found, starting with jpg, is used.
            Dim ImageExt = {"jpg", "gif", "png", "bmp"}

            If Not ProgramFiles.Rows.Count = 0 Then
                For Each row As MyPrograms.ProgramFilesRow In ProgramFiles.Rows
                    row.Item("ImagePath") = ""
                    Dim imgPath As String = Application.StartupPath & "\images\" & row.Image
                    If File.Exists(imgPath) = True Then
                        ' Keyed by full path, so rows sharing an icon file load it once.
                        If AllImages.Images.ContainsKey(imgPath) = False Then
                            Dim NewImage As Image
                            NewImage = CreateImage(AllImages, imgPath)
                            If NewImage IsNot Nothing Then AllImages.Images.Add(imgPath, NewImage)
                        End If
                        ' The path is recorded even when CreateImage returned Nothing.
                        row("ImagePath") = imgPath
                    End If
                    ' A product logo, when present, replaces the image chosen above; for AdID 12
                    ' it tries Products\12\images\Logo.70.jpg, then .gif, .png and .bmp, stopping
                    ' at the first that exists.
                    If row.AdID <> 0 Then
                        For Each ext As String In ImageExt
                            imgPath = Application.StartupPath & "\Products\" & CStr(row.AdID) & "\images\Logo.70." + ext
                            If File.Exists(imgPath) = True Then
                                If AllImages.Images.ContainsKey(imgPath) = False Then
                                    Dim NewImage As Image
                                    NewImage = CreateImage(AllImages, imgPath)
                                    If NewImage IsNot Nothing Then AllImages.Images.Add(imgPath, NewImage)
                                End If
                                row("ImagePath") = imgPath
                                Exit For
                            End If
                        Next ext
                    End If
                    Dim newlist As New ListViewItem
                    newlist.ToolTipText = row.ToolTipText
                    newlist.Text = row.Text
                    newlist.Font = New Font("Tahoma", 9)
                    ' The whole data row is kept on the item for later use.
                    newlist.Tag = row
                    Dim verifyrole As Boolean = False
                    If Roles.VerifyRole(row.RoleGroups, row.RoleComputers) Then verifyrole = True
                    ' A program that ProgramExists does not find is still listed, but grayed.
                    If Not Setup.ProgramExists(row, "") Then newlist.ForeColor = Color.Gray
                    ' Only items that pass the role check and find their group are added.
                    If verifyrole Then
                        For Each group As ListViewGroup In myListView.Groups
                            If row.GroupID = CLng(group.Tag) Then
                                newlist.Group = group
                                newlist.ImageKey = CStr(row("ImagePath"))
                                myListView.Items.Add(newlist)
                                Exit For
                            End If
                        Next group
                    End If 'основная программа
                Next row
            End If
            ProgramFilesTableAdapter.Dispose()
        Catch ex As Exception
            ' An error stops the build part-way, leaving whatever groups and items were already
            ' added.
            MyLog.AddLog(ex, "Ошибка")
        End Try
        ' Ends the BeginUpdate made before the Try.
        myListView.EndUpdate()
        myListView.ResumeLayout(False)
        MainForm.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' An image already at ImageSize is returned as loaded. Any other size is drawn centered on a
    ''' transparent bitmap of that size. An image larger in either side is shrunk by the smaller of
    ''' the two ratios: a 64x48 image in a 32x32 list scales by 0.5 to 32x24 at (0,4). Any failure
    ''' shows a message box and returns Nothing.
    ''' </summary>
    Public Shared Function CreateImage(ByRef List As ImageList, ByVal path As String) As Image
        Dim newsize As Size = List.ImageSize
        Dim width As Integer = newsize.Width
        Dim height As Integer = newsize.Height
        Try
            Dim img As Image = Image.FromFile(path)
            Dim SaveHeight As Integer = img.Size.Height
            Dim SaveWidth As Integer = img.Size.Width
            If img.Size.Width <> width Or img.Size.Height <> height Then
                Using newBitmap As New Bitmap(width, height)
                    Using tempGraphic As Graphics = Graphics.FromImage(newBitmap)
                        tempGraphic.Clear(Color.Transparent)
                        ' Smaller images are not enlarged; a 16x16 image sits at native size at
                        ' (8,8).
                        If SaveWidth > width Or SaveHeight > height Then
                            Dim hscale As Double = width / SaveWidth
                            Dim vscale As Double = height / SaveHeight
                            Dim Scale As Double = Math.Min(hscale, vscale)
                            If Scale < 1 Then
                                SaveWidth = CInt(Scale * SaveWidth)
                                SaveHeight = CInt(Scale * SaveHeight)
                            End If
                        End If
                        Dim x As Integer = Int((width - SaveWidth) / 2)
                        Dim y As Integer = Int((height - SaveHeight) / 2)
                        tempGraphic.DrawImage(img, x, y, SaveWidth, SaveHeight)
                        ' The result is re-read from a PNG in memory, so it does not depend on the
                        ' bitmap that Using disposes.
                        img.Dispose()
                        Dim ms As New MemoryStream()
                        newBitmap.Save(ms, Imaging.ImageFormat.Png)
                        CreateImage = Image.FromStream(ms)
                    End Using
                End Using
            Else
                CreateImage = img
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
            CreateImage = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fits the image to the list like CreateImage, but draws from an image already in memory and
    ''' uses integer division for the offsets.
    ''' </summary>
    Public Shared Sub AddCenteredImage(ByVal list As ImageList, ByVal image As Image)
        Using bmp As New Bitmap(list.ImageSize.Width, list.ImageSize.Height)
            'Create a graphics object to paint into the bitmap
            Using g As Graphics = Graphics.FromImage(bmp)
                Dim r As Rectangle
                g.Clear(Color.Transparent)

                'Resize the image if it's larger than the imagelist size
                Dim newsize = image.Size
                If newsize.Width > list.ImageSize.Width OrElse _
                    newsize.Height > list.ImageSize.Height Then
                    Dim hscale As Double = list.ImageSize.Width / newsize.Width
                    Dim vscale As Double = list.ImageSize.Height / newsize.Height
                    Dim scale As Double = Math.Min(hscale, vscale)
                    ' For a 48x24 image in a 32x32 list the scale is 0.667, giving 32x16 at (0,8).
                    newsize = New Size(CInt(scale * newsize.Width), _
                     CInt(scale * newsize.Height))
                End If

                'Get the x,y to center the image
                r = New Rectangle((list.ImageSize.Width - newsize.Width) \ 2, _
                 (list.ImageSize.Height - newsize.Height) \ 2, _
                 newsize.Width, newsize.Height)
                'Draw the image into the graphics object 
                g.DrawImage(image, r)

                'Add the new image to the imagelist
                list.Images.Add(bmp)
            End Using
        End Using
    End Sub

End Class
End Namespace
