' Shows one catalog program row in a panel: logo, topic, description and a list of installed
' working versions, with buttons that pass the shown row to the owning ProgramList. Load_program
' must run before any button is used, because it stores the row and the list that every click
' handler reads. The chosen version of each program is kept in App.SelectedProgram under its
' ProgramID. It is read from settings in Load_program, changed by a user pick or by starting, and
' written back when the handle is destroyed. The synchronise button refreshes catalog data through
' a table adapter.
Imports System.IO
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports vk
Imports My.Resources

Public Class ProgramInfo

    ''' <summary>
    ''' Row currently shown; Nothing until the first Load_program call.
    ''' </summary>
    Private _prog As MyPrograms.ProgramFilesRow
    Public Property Prog() As MyPrograms.ProgramFilesRow
        Get
            Return _prog
        End Get
        Set(ByVal value As MyPrograms.ProgramFilesRow)
            _prog = value
        End Set
    End Property
    ''' <summary>
    ''' Owner that carries out the start, site, buy and status actions for the shown row.
    ''' </summary>
    Private _proglist As ProgramList
    Public Property ProgramList1() As ProgramList
        Get
            Return _proglist
        End Get
        Set(ByVal value As ProgramList)
            _proglist = value
        End Set
    End Property

    ''' <summary>
    ''' Errors are shown in a message box so the form still opens.
    ''' </summary>
    Private Sub ProgramInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The designer hides the synchronise button: it is the administrators'.
            Button_sync.Visible = galdelix.Win.Roles.IsAdmin

        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try


    End Sub
    Protected Overrides Sub OnHandleDestroyed(ByVal e As System.EventArgs)
        ' Pairs with the ReadSetting in Load_program, so version choices made in this panel
        ' outlive the session.
        App.SaveSetting(App.CatalogSetting.Выбранные_программы, App.SelectedProgram)
        MyBase.OnHandleDestroyed(e)
    End Sub
    ''' <summary>
    ''' A row whose Description is null hides the panel, yet still sets the web buttons, Prog and
    ''' the list and refreshes the status, so the handlers always act on the latest row passed in.
    ''' </summary>
    Public Sub Load_program(ByVal r As MyPrograms.ProgramFilesRow, ByVal prgList1 As ProgramList)
        If r.IsDescriptionNull = False Then
            Try
                ' Saved version choices are read here, before SetListPrograms, because it looks
                ' them up in App.SelectedProgram to preselect the version; first, so that a logo
                ' that fails to load does not skip them.
                App.ReadSetting(App.CatalogSetting.Выбранные_программы, App.SelectedProgram)

                ' A missing logo file clears the picture; load errors are swallowed so the text
                ' and version list are still filled.
                If File.Exists(r.Item("ImagePath")) Then
                    Logo.Load(r.Item("ImagePath"))
                Else
                    Logo.Image = Nothing
                End If
            Catch ex As Exception

            End Try

            SetListPrograms(r)
            subject.Text = r.ToolTipText
            TextBox1.Text = r.Description
            ' The match is case-sensitive, so only the exact word "Access" in the description
            ' shows the download button.
            If r.Description.Contains("Access") Then
                ButLoadMsAccess.Visible = True
            Else
                ButLoadMsAccess.Visible = False
            End If

            Me.Visible = True
        Else
            Me.Visible = False

        End If
        ' Each web button is shown whenever its column is not null, even if it holds an empty
        ' string.
        ButProg.Visible = r.IsWebProgNull = False
        ButBuy.Visible = r.IsWebBuyNull = False
        Me.Prog = r
        Me.ProgramList1 = prgList1
        ProgramList1.SetStatus(Prog)

    End Sub

    Public Sub SetColor(ByVal r As MyPrograms.ProgramFilesRow)
        Dim kvp_select As New KeyValuePair(Of String, String)
        If Not (NumberVersion.SelectedValue Is Nothing) And Not r Is Nothing Then
            kvp_select = CType(NumberVersion.SelectedItem, KeyValuePair(Of String, String))
        End If
    End Sub

    ''' <summary>
    ''' Rows with an empty FileZip get no version list. Otherwise key "0" stands for the updatable
    ''' version, and each stored version adds the name found by FindFileByName as its key, labelled
    ''' with the file name minus the program text and a space. For example, Text "Prog" and file
    ''' "Prog v2.zip" give "v2.zip". A repeated name overwrites the earlier entry.
    ''' </summary>
    Public Sub SetListPrograms(r As MyPrograms.ProgramFilesRow)
        If (r.FileZip <> "") Then
            Dim allVersion As Dictionary(Of String, String) = New Dictionary(Of String, String)
            Dim name As String
            allVersion("0") = "Обновляемая версия"
            For Each pathFile As String In App.GetAllVersion(r)
                name = App.FindFileByName(r.FileApp, pathFile)
                allVersion(name) = "Рабочая версия от " & Replace(Path.GetFileName(pathFile), r.Text & " ", "")
            Next

            ' A count of 1 means only the "0" entry exists, so there is no working version to
            ' choose.
            If allVersion.Count = 1 Then
                ' The hidden list drops the previous program's versions, which СТАРТ would take.
                NumberVersion.Visible = False
                NumberVersion.DataSource = Nothing
            Else
                NumberVersion.Visible = True
                ' Binding a dictionary yields KeyValuePair items, so the label is shown and the
                ' key becomes SelectedValue.
                NumberVersion.DataSource = New BindingSource(allVersion, Nothing)

                NumberVersion.DisplayMember = "Value"
                NumberVersion.ValueMember = "Key"

            End If
            If Not (App.SelectedProgram Is Nothing) AndAlso App.SelectedProgram.Contains(r.ProgramID) Then
                NumberVersion.SelectedValue = App.SelectedProgram(r.ProgramID)
            End If
            SetColor(r)
        Else
            NumberVersion.Visible = False
            NumberVersion.DataSource = Nothing
        End If

    End Sub

    Private Sub ButProg_Click(sender As Object, e As EventArgs) Handles ButProg.Click
        ProgramList1.Program_Site(Me.Prog)
    End Sub

    Private Sub ButBuy_Click(sender As Object, e As EventArgs) Handles ButBuy.Click
        ProgramList1.Program_Buy(Me.Prog)
    End Sub

    Private Sub ButReg_Click(sender As Object, e As EventArgs)
        ProgramList1.Program_Reg(Me.Prog)
    End Sub

    Private Sub ButExe_Click(sender As Object, e As EventArgs) Handles ButExe.Click
        ' The key is recorded before Program_Start is called; with no selection, as when the list
        ' is hidden and unbound, the program's entry is removed.
        If Not (NumberVersion.SelectedValue Is Nothing) Then
            App.SelectedProgram(Prog.ProgramID) = NumberVersion.SelectedValue
        Else
            App.SelectedProgram.Remove(Prog.ProgramID)
        End If
        ProgramList1.Program_Start(Me.Prog)
    End Sub

    Private Sub ButFolder_Click(sender As Object, e As EventArgs)
        ProgramList1.Program_OpenFolder(Me.Prog)
    End Sub

    Private Sub ButDelete_Click(sender As Object, e As EventArgs)
        ProgramList1.Program_Delete(Me.Prog)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then passes the first row from GetProgramByAddID(2) to ProgActivate.
    ''' A False result is reported as no new catalog version; an empty result shows nothing.
    ''' </summary>
    Private Sub Button_sync_Click(sender As Object, e As EventArgs) Handles Button_sync.Click  'Синхронизация
        Dim ret = MsgBox("Синронизация позволяет обновить информацию о программах в каталоге. Сами программы загружаться не будут. При обновлении произойдет перезагрузка каталога!", MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, "Администратор")
        If ret <> MsgBoxResult.Ok Then
            Exit Sub
        End If

        Dim pr_tableAdapter As New MyProgramsTableAdapters.ProgramFilesTableAdapter
        Dim pr_dt As MyPrograms.ProgramFilesDataTable = pr_tableAdapter.GetProgramByAddID(2)
        If (pr_dt.Rows.Count <> 0) Then
            Dim pr = CType(pr_dt.Rows(0), MyPrograms.ProgramFilesRow)
            If Not galdelix.Win.Setup.ProgActivate(pr, 2, False) Then
                MsgBox("Новой версии каталога не найдено. Повторите обновление позже!", MsgBoxStyle.Exclamation, "Администратор")
            End If
        End If
        pr_tableAdapter.Dispose()

    End Sub

    Private Sub NumberVersion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NumberVersion.SelectedIndexChanged
        Dim kvp_select As New KeyValuePair(Of String, String)
        ' Only a change made by the user is stored. Selection changes raised by binding the
        ' DataSource or by setting SelectedValue in SetListPrograms happen while the combo is not
        ' focused and its list is closed, and are ignored; a pick from the open list may come
        ' without the focus under Mono.
        If (NumberVersion.Focused Or NumberVersion.DroppedDown) Then

            If Not (NumberVersion.SelectedValue Is Nothing) And Not Prog Is Nothing Then
                kvp_select = CType(NumberVersion.SelectedItem, KeyValuePair(Of String, String))
                ' The stored key is the same value SelectedValue gives.
                App.SelectedProgram(Prog.ProgramID) = kvp_select.Key
                SetColor(Prog)
            End If
            ' Moving focus to the start button leaves the combo unfocused, so later selection
            ' changes made by code are not taken as user picks.
            ButExe.Focus()
        End If
    End Sub

    Private Sub ButLoadMsAccess_Click(sender As Object, e As EventArgs) Handles ButLoadMsAccess.Click
        Dim link As String = "http://www.microsoft.com/ru-ru/download/details.aspx?id=10910"
        ' Passing the address to explorer.exe opens it with the system's default web handler.
        Process.Start("explorer.exe", link)
    End Sub

End Class
