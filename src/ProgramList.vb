' Shows a catalogue of programs in ListViewMenu and lets the user start, install, reinstall, copy,
' delete and browse them, open their web pages and manage a favourites list. Load sizes the icons,
' builds the list for the start menu ID and picks the background logo files. Each list item
' carries a ProgramFilesRow in its Tag, and nearly every handler reads that row from the first
' selected item and passes it to a public Program_* method. Hovering over an item fills the
' caption panel with its details. Each time the context menu opens, its items are enabled or
' disabled to suit the selected row.
Imports System.IO
Imports MyPrograms
Imports MyProgramsTableAdapters

Public Class ProgramList

    ''' <summary>
    ''' Path of the logo currently drawn as the background; SetBackground reads it and
    ''' ListViewMenu_MouseMove switches it between FileLogo1 and FileLogo2.
    ''' </summary>
    Private FileLogo As String = ""
    ''' <summary>
    ''' Normal logo path, or "" when the configured file does not exist.
    ''' </summary>
    Private FileLogo1 As String = ""
    ''' <summary>
    ''' Alternate logo shown while the mouse is in the bottom-right corner; falls back to FileLogo1
    ''' when no "OK" variant exists.
    ''' </summary>
    Private FileLogo2 As String = ""
    ''' <summary>
    ''' Created once and reused: SetCaption moves this control and ProgramInfo1 in and out of
    ''' Panel_Caption instead of creating new ones.
    ''' </summary>
    Private ProgramGroup1 As New ProgramGroup
    Private ProgramInfo1 As New ProgramInfo
    ''' <summary>
    ''' Name of the group currently shown; only MenuItem_DeleteFavorite_Click reads it, and nothing
    ''' in this class assigns it.
    ''' </summary>
    Public GroupName1 As String = ""

    Private Sub ProgramList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        formSplashScreen.PrintStatusInfo("Загрузка иконок ...")
        Try
            formSplashScreen.PrintStatusInfo("Построение списка программ ...")
            '-----------------------------------------------
            'Чтение паметров программ
            '-----------------------------------------------
            Dim HeightIco As Integer = galdelix.Win.Config.Parameter("App.Ico.Height")
            Dim WidthIco As Integer = galdelix.Win.Config.Parameter("App.Ico.Width")
            If HeightIco <> 0 And WidthIco <> 0 Then
                ImageList1.ImageSize = New Size(WidthIco, HeightIco)
            End If
            Dim MenuID As Integer = galdelix.Win.Config.GetValue("App.Start.MenuID", GetType(Integer), False)
            galdelix.Win.Programs.CreateListProgram(ListViewMenu, ImageList1, MenuID, True)
            'Картинка фона каталога
            Dim FlLogo As String = galdelix.Win.Config.GetValue("App.Start.Logo", GetType(String), False)
            ' A configured value of "0" or an empty value means no background logo, and then all
            ' three logo fields stay "".
            If FlLogo <> "0" And FlLogo <> "" Then
                FileLogo = Path.Combine(My.Application.Info.DirectoryPath, "images", FlLogo)
                If File.Exists(FileLogo) Then
                    FileLogo1 = FileLogo
                Else
                    FileLogo1 = ""
                End If
                ' Case-sensitive swap of the extension, so "logo.bmp" becomes "logoOK.bmp". When
                ' FileLogo1 is "", this is "" too, and File.Exists fails, so it stays "".
                FileLogo2 = Replace(FileLogo1, ".bmp", "OK.bmp")
                If Not File.Exists(FileLogo2) Then
                    FileLogo2 = FileLogo1
                End If
            End If
            ' The items the designer hides are the administrators' tools.
            For Each item As ToolStripItem In {MenuItem_SaveFavorite, ToolStripMenuItem_RestoreFavorite, MenuItem_CreateIcon, MenuItem_UpdateProgram, MenuItem_OpenMainFolder, MenuProgramInstall}
                item.Visible = galdelix.Win.Roles.IsAdmin
            Next
            ProgramInfo1.Dock = DockStyle.Fill
            ProgramInfo1.AutoSize = True
            ProgramInfo1.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The caption panel holds either ProgramGroup1 or ProgramInfo1. MainFlag starts at 1, so an
    ''' empty panel always receives the requested control. A swap happens only when the other known
    ''' control is first, and Controls.Clear removes it without disposing it, so it can be shown
    ''' again later. For example, with ProgramGroup1 shown, SetCaption("Program") clears the panel
    ''' and adds ProgramInfo1. ID is used only for "Group", where Load_Group runs even when no swap
    ''' happened.
    ''' </summary>
    Public Sub SetCaption(ByVal NameCaption As String, Optional ByVal ID As Integer = 0)
        Try
            Dim MainFlag As Integer = 1
            If NameCaption = "Group" Then
                If Panel_Caption.Controls.Count > 0 Then
                    If TypeOf Panel_Caption.Controls(0) Is ProgramInfo Then
                        MainFlag = 1
                    Else
                        MainFlag = 0
                    End If
                End If
                If MainFlag = 1 Then
                    Panel_Caption.Controls.Clear()
                    Panel_Caption.Controls.Add(ProgramGroup1)
                End If
                ProgramGroup1.Load_Group(ID)
            Else
                If Panel_Caption.Controls.Count > 0 Then
                    If TypeOf Panel_Caption.Controls(0) Is ProgramGroup Then
                        MainFlag = 1
                    Else
                        MainFlag = 0
                    End If
                End If
                If MainFlag = 1 Then
                    Panel_Caption.Controls.Clear()
                    Panel_Caption.Controls.Add(ProgramInfo1)
                End If
            End If
        Catch ex As Exception
            MsgBox("ProgramList.SetCaption: " & ex.Message)
        End Try
    End Sub

    Private Sub ListViewMenu_ItemMouseHover(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles ListViewMenu.ItemMouseHover
        ' Items whose Tag is not a row give Nothing, and SetProgramCaption then does nothing.
        Dim row As ProgramFilesRow = e.Item.Tag
        SetProgramCaption(row)
    End Sub

    Public Sub SetProgramCaption(ByVal row As ProgramFilesRow)
        If Not row Is Nothing Then
            ' The details are loaded into ProgramInfo1 before SetCaption puts it in the panel; the
            ' form itself is passed along with the row.
            ProgramInfo1.Load_program(row, Me)
            SetCaption("Program")
        End If
    End Sub

    Private Sub ListViewMenu_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewMenu.DragEnter
        MsgBox("Эта функция находится в стадии разработки!", MsgBoxStyle.Exclamation, "Администратор")
    End Sub

    Private Sub ListViewMenu_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewMenu.DragDrop
        Dim listView As ListView = DirectCast(sender, ListView)
        ' Retrieve the ListViewItems from the DragEventArgs.Data property.
        Dim draggedItems As List(Of ListViewItem) = CType(e.Data.GetData("System.Collections.Generic.List(Of System.Windows.Forms.ListViewItem)"), List(Of ListViewItem))

        ' Get the mouse coordinates from the DragEventArgs,
        ' translate them to coordinates within the ListView,
        ' and retrieve the item at the point, if one exists.
        Dim point As Point = listView.PointToClient(New Point(e.X, e.Y))
        Dim dragToItem As ListViewItem = listView.GetItemAt(point.X, point.Y)
        Dim dropIndex As Integer = 0
        ' A drop on empty space leaves dragToItem Nothing, and the items are appended at the end
        ' instead of inserted.
        If dragToItem IsNot Nothing Then
            ' Set the insert index for the items being dragged
            ' to the index of the item at the drop location.
            dropIndex = dragToItem.Index
        End If

        ' Insert the items in the list.
        For Each item As ListViewItem In draggedItems
            ' Clone the ListViewItem, to avoid any cross-threading. 
            ' complications.
            Dim insertitem As ListViewItem = DirectCast(item.Clone(), ListViewItem)
            If dragToItem Is Nothing Then
                listView.Items.Add(insertitem)
            Else
                listView.Items.Insert(dropIndex, insertitem)
                ' Advancing the index keeps the dragged order: two items dropped on the item at
                ' index 3 land at 3 and 4.
                dropIndex += 1
            End If
        Next item
    End Sub

    Private Sub ListViewMenu_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListViewMenu.ItemDrag
        Dim listView As ListView = DirectCast(sender, ListView)

        ' Create a list from the SelectedItems collection.
        Dim list As New List(Of ListViewItem)()
        For Each item As ListViewItem In listView.SelectedItems
            list.Add(item)
        Next item

        Dim dde As System.Windows.Forms.DragDropEffects

        ' DoDragDrop blocks until the drop ends, so the DragDrop handler has already inserted the
        ' clones when the originals are removed below.
        dde = listView.DoDragDrop(New DataObject("System.Collections.Generic.List(Of System.Windows.Forms.ListViewItem)", list), DragDropEffects.Move)

        ' If the drag operation was a move then remove the dragged items.
        If dde = DragDropEffects.Move Then
            For Each item As ListViewItem In list
                listView.Items.Remove(item)
            Next item
        End If
    End Sub

    Private Sub ListViewMenu_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewMenu.MouseDoubleClick
        ' Expects a selected item; the first selected item's row is the one started.
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        Program_Start(row)
    End Sub

    Public Sub Program_Start(ByVal row As ProgramFilesRow)
        ' A program mapped in App.SelectedProgram to a value other than "0" is run directly. Any
        ' other program goes to ProgActivate, and on success its item is turned black and its
        ' status refreshed.
        If App.SelectedProgram.Contains(row.ProgramID) AndAlso App.SelectedProgram(row.ProgramID) <> "0" Then
            Dim LastFolder As String = galdelix.Win.Setup.GetFolder(row.FolderAppID)
            ' Arguments come from row.Params resolved against the program's folder.
            Dim Param As String = galdelix.Win.Setup.GetFileName(LastFolder, row.Params, "")
            Dim prog As String = App.SelectedProgram(row.ProgramID)
            If Not prog Is Nothing Then
                Dim process As New System.Diagnostics.Process()
                process.StartInfo.FileName = prog
                process.StartInfo.Arguments = Param
                process.StartInfo.CreateNoWindow = False
                ' With UseShellExecute False, FileName must be an executable file. The working
                ' directory is the executable's own folder, not this application's.
                process.StartInfo.UseShellExecute = False
                process.StartInfo.WorkingDirectory = Path.GetDirectoryName(prog)
                process.Start()
            Else
                MsgBox("Файл программы " & row.Text & " не найден!", MsgBoxStyle.Critical, "Каталог")
            End If
        ElseIf galdelix.Win.Setup.ProgActivate(row, 0, True) Then
            ' This branch colours the first selected item, so it relies on a selection even when
            ' Program_Start is called from outside.
            ListViewMenu.SelectedItems(0).ForeColor = Color.Black
            SetStatus(row)
        Else
            ' row.Tag here is a column of the row, not the ListView item's Tag.
            If row.Tag.ToLower = "setup" Then
                MsgBox("Новых версий каталога не найдено!", MsgBoxStyle.Exclamation, "Администратор")
            End If
        End If
        Exit Sub
    End Sub

    Public Sub SetStatus(ByVal row As ProgramFilesRow)
        ' The program's item is drawn as CreateListProgram draws it: grey while not installed.
        For Each item As ListViewItem In ListViewMenu.Items
            ' Every item must carry a row in its Tag. All items with the same ProgramID are
            ' recoloured.
            If CType(item.Tag, ProgramFilesRow).ProgramID = row.ProgramID Then
                item.ForeColor = If(galdelix.Win.Setup.ProgramExists(row, ""), Color.Black, Color.Gray)
            End If
        Next
    End Sub


    Private Sub MenuProgramFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_OpenFolder.Click
        Try
            Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
            Program_OpenFolder(row)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub
    Public Sub Program_OpenFolder(ByVal prog As ProgramFilesRow)
        Try
            ' Program_OutFolder returns "" when no install folder matches, and
            ' Directory.Exists("") is False, so that case also takes the fallback branch.
            Dim f1 = Program_OutFolder(prog)
            If Directory.Exists(f1) Then
                Process.Start("explorer.exe", f1)
            Else
                MsgBox("Каталог: " & f1 & " не найден!", MsgBoxStyle.Exclamation, "Админ")
                ' Falls back to the program's base folder, which opens only if it exists.
                Dim LastFolder As String = galdelix.Win.Setup.GetFolder(prog.FolderAppID)
                If Directory.Exists(LastFolder) Then
                    Process.Start("explorer.exe", LastFolder)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    ''' <summary>
    ''' Finds the install folder of a program: a subfolder of its FolderAppID folder whose name
    ''' starts with the program's AdID as a number. The result is "" when FileZip is null, when
    ''' nothing matches, or on any exception, such as a missing folder.
    ''' </summary>
    Public Shared Function Program_OutFolder(ByVal prog As ProgramFilesRow) As String
        Program_OutFolder = ""
        Try
            If prog.IsFileZipNull Then
                Exit Function
            End If
            Dim P_Folder As String = galdelix.Win.Setup.GetFolder(prog.FolderAppID)
            Dim dirs() As String = Directory.GetDirectories(P_Folder)
            For Each folder As String In dirs
                ' Cutting P_Folder.Length characters assumes the folder path ends with a
                ' separator. With "C:\Apps\" and "C:\Apps\0012_Name", str is "0012_Name";
                ' underscores become spaces, mass(0) is "0012", and it matches AdID 12.
                Dim str As String = Mid(folder, P_Folder.Length + 1)
                Dim mass() As String = Split(str.Replace("_", " "))
                If IsNumeric(mass(0)) Then
                    If CInt(mass(0)) = prog.AdID Then
                        Return folder
                    End If
                End If
            Next
        Catch ex As Exception
            Exit Function
        End Try
        Return ""
    End Function

    Private Sub MenuItem_OpenMainFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_OpenMainFolder.Click
        Try
            Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
            Dim LastFolder As String = galdelix.Win.Setup.GetFolder(row.FolderAppID)
            ' A folder value of "<нет>" falls back to the folder with ID 3.
            If LastFolder.ToLower = "<нет>" Then
                LastFolder = galdelix.Win.Setup.GetFolder(3)
            End If
            If Directory.Exists(LastFolder) Then
                Process.Start("explorer.exe", LastFolder)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    Private Sub MenuItem_OpenFolderCatalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_OpenFolderCatalog.Click
        Try
            Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
            Dim LastFolder As String = galdelix.Win.Setup.GetFolder(row.FolderAppID)
            ' Two GetParent calls climb above the program's folder. An invalid or root path
            ' throws, and the catch reports it.
            LastFolder = Directory.GetParent(LastFolder).FullName
            LastFolder = Directory.GetParent(LastFolder).FullName
            If Directory.Exists(LastFolder) Then
                Process.Start("explorer.exe", LastFolder)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub


    Private Sub MenuProgramInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuProgramInstall.Click
        Try
            Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
            galdelix.Win.Setup.InstallProgram(row, row.FolderZipID, False)
            Dim apPath As String = galdelix.Win.Setup.GetFolder(row.FolderAppID)
            ' Plain concatenation, so the folder path must end with a separator. The install is
            ' judged by the unpacked folder named like the archive, e.g. "App.zip" gives "App".
            Dim FillApp As String = apPath & row.FileZip
            FillApp = FillApp.Replace(".zip", "")
            If Not Directory.Exists(FillApp) Then
                MsgBox("Программа '" & row.Text & "' не установлена. Возможно у Вас нет прав на установку!", MsgBoxStyle.Critical, "Администратор")
                Exit Sub
            End If
            MsgBox("Программа '" & row.Text & "' разархивирована!", MsgBoxStyle.Information, "Администратор")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    Public Sub Program_Delete(ByVal row As ProgramFilesRow)
        ' Nothing is deleted unless the user answers OK.
        If MsgBox("ВНИМАНИЕ. Перед удалением сохраните файлы данных типа *.mdb. " & "Удалить приложение: " & row.Text & " (" & row.FileZip & ") ?", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "Удаление приложения") = MsgBoxResult.Ok Then
            Dim apPath As String = galdelix.Win.Setup.GetFolder(row.FolderAppID)
            Dim FillZip As String = apPath & row.FileZip
            Try
                If File.Exists(FillZip) Then
                    File.Delete(FillZip)
                End If
                ' Replace removes every ".zip" in the path, case-sensitively, to get the unpacked
                ' folder's name.
                FillZip = FillZip.Replace(".zip", "")
                If Directory.Exists(FillZip) Then
                    Directory.Delete(FillZip, True)
                End If

                ' AdID is padded to four digits, so AdID 12 with Text "Name" gives "0012 Name",
                ' the same form Program_OutFolder matches.
                Dim FillApp As String = apPath & row.AdID.ToString("0000") & " " & row.Text
                If Directory.Exists(FillApp) Then
                    Directory.Delete(FillApp, True)
                End If

                MsgBox("Приложение '" & row.Text & "' удалено!", MsgBoxStyle.Information, "Администратор")
                ' Recolours the item to show the program as no longer installed.
                SetStatus(row)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
            End Try
        End If
    End Sub

    Private Sub MenuProgramDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_DeleteFolder.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        Program_Delete(row)
        ' Runs even when the deletion was cancelled, and refreshes the menu state and the details
        ' list for the row.
        SetEnablesButtons()
        ProgramInfo1.SetListPrograms(row)
    End Sub

    ''' <summary>
    ''' Program_Site, Program_Buy and Program_Reg differ only in which URL column of the row they
    ''' pass to GoToLink.
    ''' </summary>
    Public Sub Program_Site(ByVal row As ProgramFilesRow)
        GoToLink(row.WebProg, row.AdID)
    End Sub

    Public Sub Program_Buy(ByVal row As ProgramFilesRow)
        GoToLink(row.WebBuy, row.AdID)
    End Sub

    Public Sub Program_Reg(ByVal row As ProgramFilesRow)
        GoToLink(row.WebReg, row.AdID)
    End Sub
    Private Sub GoToLink(ByVal weblink As String, ByVal ProgID As Integer)
        Dim nProcess As New Process
        ' "{ADId}" is replaced without regard to case, so ".../buy?id={adid}" with 12 becomes
        ' ".../buy?id=12". The link is opened through explorer.exe, so a URL opens in the default
        ' browser.
        nProcess.StartInfo.FileName = "explorer.exe"
        ' Replace is given ProgID as an Integer, and VB converts it to its string form.
        nProcess.StartInfo.Arguments = Replace(weblink, "{ADId}", ProgID, , , vbTextCompare)
        nProcess.Start()
    End Sub


    Private Sub MenuProgramStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Start.Click
        Try
            Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
            Program_Start(row)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    Private Sub UpdateProg_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_UpdateProgram.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        If MsgBox("Сделайте архив данных, т.к. при переустановке программы, текущие файлы будут заменены!", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, "Администратор") = MsgBoxResult.Ok Then
            ' Unlike Program_Start, which passes 0 and True, this passes the row's ProgramID and
            ' False.
            If Not galdelix.Win.Setup.ProgActivate(row, row.ProgramID, False) Then
                MsgBox("Нет новой версии программы!", MsgBoxStyle.Information, "Администратор")
            End If
        End If
    End Sub

    Private Sub ResetProg_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Reset.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        If MsgBox("Переустановить программу: " & row.Text & vbCrLf, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, "Администратор") = MsgBoxResult.Ok Then
            Dim apPath As String = galdelix.Win.Setup.GetFolder(row.FolderAppID)
            ' Plain concatenation again; the folder path must end with a separator.
            Dim FillZip As String = apPath & row.FileZip
            If File.Exists(FillZip) Then
                ' The old archive is removed before ProgActivate runs, so it is already gone when
                ' activation starts.
                File.Delete(FillZip)
            End If
            If galdelix.Win.Setup.ProgActivate(row, row.ProgramID, False) Then
                SetEnablesButtons()
                ProgramInfo1.SetListPrograms(row)
            Else
                MsgBox("Нет новой версии программы!", MsgBoxStyle.Information, "Администратор")
            End If
        End If
    End Sub

    Private Sub ListViewMenu_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewMenu.MouseMove
        If FileLogo1 <> "" And FileLogo2 <> "" Then
            ' The hot zone is the bottom-right 150×150 pixels: in an 800×600 list, (700, 500)
            ' selects FileLogo2 and (600, 500) selects FileLogo1.
            If e.X > ListViewMenu.Width - 150 And e.Y > ListViewMenu.Height - 150 Then
                ' Redraws only when the image changes, since each SetBackground call builds a
                ' full-size bitmap.
                If FileLogo <> FileLogo2 Then
                    FileLogo = FileLogo2
                    SetBackground()
                End If
            Else
                If FileLogo <> FileLogo1 Then
                    FileLogo = FileLogo1
                    SetBackground()
                End If
            End If
        End If
    End Sub

    Private Sub ListViewMenu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewMenu.Resize
        ' The background bitmap is sized to the control, so it must be rebuilt after each resize.
        SetBackground()
    End Sub

    Private Sub SetBackground()
        Try
            If FileLogo = "" Then Exit Sub
            If File.Exists(FileLogo) Then
                ' FileLogo is already a full path, so Path.Combine returns it unchanged; a
                ' relative value would be taken from the application folder.
                Dim FillLogo As String = Path.Combine(My.Application.Info.DirectoryPath, FileLogo)
                Dim bitmap As New Bitmap(ListViewMenu.Width, ListViewMenu.Height)
                Using Graphics As Graphics = Drawing.Graphics.FromImage(bitmap), SolidBrush As New SolidBrush(Color.White)
                    Graphics.FillRectangle(SolidBrush, 0, 0, ListViewMenu.Width, ListViewMenu.Height)
                    ' Image.FromFile keeps the file locked until the image is disposed; Using
                    ' releases it once drawing ends.
                    Using ImageLogo As Image = Image.FromFile(FillLogo)
                        ' The logo is drawn at its own size in the bottom-right corner on a white
                        ' fill. A logo larger than the list gets negative offsets and is cropped
                        ' at the top-left.
                        Graphics.DrawImage(ImageLogo, ListViewMenu.Width - ImageLogo.Width, ListViewMenu.Height - ImageLogo.Height, ImageLogo.Width, ImageLogo.Height)
                    End Using
                End Using
                ' The bitmap drawn before is disposed once replaced.
                Dim OldBitmap As Image = ListViewMenu.BackgroundImage
                ListViewMenu.BackgroundImage = bitmap
                If OldBitmap IsNot Nothing Then OldBitmap.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    Private Sub CreateIcon_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_CreateIcon.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        Dim LastFolder As String = galdelix.Win.Setup.GetFolder(row.FolderAppID)
        Dim FillFileName As String = galdelix.Win.Setup.GetFileName(LastFolder, row.FileApp, "")
        Dim Param As String = galdelix.Win.Setup.GetFileName(LastFolder, row.Params, "")
        Dim FIcon As String = galdelix.Win.Setup.GetPathApplication("images\leaderaccess.ico")
        ' For an Access program, the shortcut target is the resolved Params value (the database)
        ' with no arguments; otherwise the target is the executable with Params as its arguments.
        ' Both use the same icon from the application's images folder.
        If InStr(FillFileName.ToLower, "msaccess.exe", CompareMethod.Text) > 0 Then
            galdelix.Win.Setup.CreateShortCutOnDesktopProgram(row.Text, Param, "", row.ToolTipText, FIcon, 1)
        Else
            galdelix.Win.Setup.CreateShortCutOnDesktopProgram(row.Text, FillFileName, Param, row.ToolTipText, FIcon, 1)
        End If
    End Sub

    Private Sub AddFavoritToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_AddFavorite.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        Program_AddFavorit(row)
    End Sub

    Sub Program_AddFavorit(ByVal prog As ProgramFilesRow)
        Dim tableAD As New ProgramFilesTableAdapter
        ' Runs before the program is added, so every add goes through FavoriteUpdateALL first.
        tableAD.FavoriteUpdateALL()
        tableAD.FavoriteAddProgram(prog.ProgramID)
        ' A program that is switched off is also switched on when it becomes a favourite.
        If prog.IsOn = False Then
            tableAD.UpdateIsOn(True, prog.ProgramID)
        End If
        tableAD.Dispose()

    End Sub

    Private Sub MenuItem_DeleteFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_DeleteFavorite.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        Dim tableAD As New ProgramFilesTableAdapter
        tableAD.FavoriteDeleteProgram(row.ProgramID)
        ' The list is rebuilt only while the favourites group is shown, in any case of its name.
        If GroupName1.ToLower = "избранное" Then
            RefreshListProgram()
        End If
    End Sub
    Private Sub RefreshListProgram()
        Dim tableAD As New ProgramFilesTableAdapter
        ' Rebuilds the list for the favourites menu ID read from the table, not for the start menu
        ' ID that Load used.
        Dim ID As Long = tableAD.GetFavoriteID
        galdelix.Win.Programs.CreateListProgram(ListViewMenu, ImageList1, ID, True)
    End Sub

    Private Sub BuyProg_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_BuyProg.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        Program_Buy(row)
    End Sub

    Private Sub WebSite_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_WebSite.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        Program_Site(row)
    End Sub

    Private Sub MenuRight_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuRight.VisibleChanged
        ' Runs each time the menu opens. With no item selected, the items, which act on the selected
        ' program, are off, but for restoring the favourites.
        If sender.Visible = True Then
            For Each item As ToolStripItem In MenuRight.Items
                ' Items are set here first; SetEnablesButtons then overrides some of them for the
                ' selected row.
                item.Enabled = ListViewMenu.SelectedItems.Count > 0 OrElse item Is ToolStripMenuItem_RestoreFavorite
            Next
            Try
                ' With no selection, SetEnablesButtons throws at SelectedItems(0); the exception
                ' is ignored, so the items stay as set just above.
                SetEnablesButtons()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub SetEnablesButtons()
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        ' An existing install folder, found by Program_OutFolder, turns on every item that acts on
        ' an installed copy.
        MenuItem_DeleteFolder.Enabled = Not Program_OutFolder(row) = ""
        MenuItem_OpenFolder.Enabled = MenuItem_DeleteFolder.Enabled
        MenuItem_CreateIcon.Enabled = MenuItem_DeleteFolder.Enabled
        MenuItem_WebSite.Enabled = Not row.IsWebProgNull
        MenuItem_BuyProg.Enabled = Not row.IsWebBuyNull
        MenuItem_UpdateProgram.Enabled = MenuItem_DeleteFolder.Enabled
        MenuItem_Reset.Enabled = MenuItem_DeleteFolder.Enabled
        Dim tableAD As New ProgramFilesTableAdapter
        ' The favourite position is re-read from the database, not taken from the row in the list.
        ' A position of 0 allows adding and otherwise allows saving. When no row comes back, both
        ' items keep their current state.
        Dim dt = tableAD.GetProgramByID(row.ProgramID)
        If dt.Rows.Count <> 0 Then
            Dim proRow As ProgramFilesRow = dt.Rows(0)
            MenuItem_AddFavorite.Enabled = proRow.FavoritePos = 0
            MenuItem_SaveFavorite.Enabled = proRow.FavoritePos <> 0
        End If
        tableAD.Dispose()

        ' Copying is off when the program has no versioned name, or when a folder with that name
        ' already exists among the working versions.
        If App.GetProgramNameWithVersion(row) = "" Then
            MenuItem_CopyProgram.Enabled = False
        Else
            Dim ToFolder As String = Path.Combine(App.Folder(App.FolderType.Рабочие_версии, False), App.GetProgramNameWithVersion(row))
            MenuItem_CopyProgram.Enabled = Not Directory.Exists(ToFolder)
        End If
    End Sub

    Private Sub MenuItem_CopyProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_CopyProgram.Click
        Dim row As ProgramFilesRow = ListViewMenu.SelectedItems(0).Tag
        Dim formC As New ProgramList_CopyProgram(row)
        ' The dialog is modal, so the details list and the menu state are refreshed only after it
        ' closes.
        formC.ShowDialog()
        ProgramInfo1.SetListPrograms(row)
        SetEnablesButtons()
    End Sub

    Private Sub MenuItem_SaveFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_SaveFavorite.Click
        App.SaveFavorite(2)
        MsgBox("Раздел Избранное каталога сохранен на диске", MsgBoxStyle.Exclamation, "Администратор")
    End Sub

    Private Sub ToolStripMenuItem_RestoreFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_RestoreFavorite.Click
        ' The list is rebuilt from the favourites group after restoring, whatever group was shown
        ' before.
        App.RestoreFavorite(2)
        RefreshListProgram()
        MsgBox("Раздел Избранное каталога восстановлен с диска", MsgBoxStyle.Exclamation, "Администратор")
    End Sub
End Class
