' A dialog that reports the processor architecture, the installed Access version and the system
' folder, then lists the Program_ActiveX table rows in Result, checking each one whose IsOn flag
' is set. OK either applies the macro setting or reloads the table and passes each row whose ID
' matches a checked item to SetRegActiveX. That method can back up and delete a registry key, then
' runs regsvr32 on the row's file. Errors are shown in a message box and logged.
Imports Microsoft.Win32

Public Class RegDLL
    Dim RegSvr_exe As String
    Private Sub RegDLL_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim RegKeyName As String = "SYSTEM\CurrentControlSet\Control\Session Manager\Environment\"
            Dim RegKey As RegistryKey = Registry.LocalMachine.OpenSubKey(RegKeyName, False)
            If RegKey IsNot Nothing Then
                ' A missing value reads as "", so anything other than exactly "x86" is reported as
                ' 64-bit, including an empty value.
                Dim s As String = CStr(RegKey.GetValue("PROCESSOR_ARCHITECTURE", ""))
                If s = "x86" Then
                    LabelTypeOS.Text = "Операционная система: 32 разрядная" & vbCrLf & _
                    "Microsoft Access: " & MsOffice.GetAppVersion("Access") & vbCrLf & _
                    "Системная папка: " & System.Environment.SystemDirectory
                Else
                    LabelTypeOS.Text = "Операционная система: 64 разрядная" & vbCrLf & _
                         "Microsoft Access: " & MsOffice.GetAppVersion("Access") & vbCrLf & _
                         "Системная папка: " & System.Environment.SystemDirectory
                End If
                RegKey.Close()
            Else
                LabelTypeOS.Text = "Архитектура процессора не определена"
            End If

            LabelNotAdmin.Visible = Not galdelix.Win.Roles.IsAdmin
            ' OK ends up enabled exactly when IsAdmin is true, because the label's visibility was
            ' set from it on the line above.
            OK_Button.Enabled = Not LabelNotAdmin.Visible

            Dim oTable As New DataSetArcTableAdapters.Program_ActiveXTableAdapter
            Dim odt As New DataSetArc.Program_ActiveXDataTable
            oTable.Fill(odt)
            Result.Items.Clear()

            ' One array is reused for every row. Column 0 stays blank and column 3 carries
            ' ActiveXID as text, which OK_Button_Click parses back to match rows.
            Dim s1(3) As String

            For Each row In odt
                s1(0) = ""
                s1(1) = row.FileActiveX
                s1(2) = row.Notes
                s1(3) = row.ActiveXID

                Dim litem As New ListViewItem(s1, 0, Result.ForeColor, Color.White, Result.Font)
                litem.Checked = row.IsOn
                Result.Items.Add(litem)
            Next

            odt.Dispose()
            oTable.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Администратор")
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Try
            ' Tab 0 applies only the macro setting and returns without touching any library.
            If TabControl1.SelectedIndex = 0 Then
                MsOffice.SetMacros(cbMacrosOK.Checked)
                MsgBox("Команда настройки макросов выполнена!", vbInformation, "Администратор")
                Exit Sub
            End If

            Dim oTable As New DataSetArcTableAdapters.Program_ActiveXTableAdapter
            Dim odt As New DataSetArc.Program_ActiveXDataTable
            oTable.Fill(odt)

            ' Every table row is compared with every list item, so a row is processed once for
            ' each checked item whose text equals its ID.
            For Each row In odt
                For i = 0 To Result.Items.Count - 1
                    ' Implicit conversion of the column text to Long; text that is not a number
                    ' throws and lands in the Catch.
                    Dim ID As Long = Result.Items(i).SubItems(3).Text
                    If row.ActiveXID = ID And Result.Items(i).Checked Then
                        SetRegActiveX(row)
                    End If
                Next
            Next

            MsgBox("Команда настройки библиотек выполнена!", vbInformation, "Администратор")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Администратор")
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Перерегистрация OCX и прочих файлов
    ''' </summary>
    ''' <param name="row">строка из таблицы Program_ActiveX</param>
    ''' <remarks></remarks>
    Private Sub SetRegActiveX(ByVal row As DataSetArc.Program_ActiveXRow)
        Try
            ' The checkbox state is kept as the string "True" or "False" and converted back with
            ' CBool wherever it is used.
            Dim strRegDLL As String = cbRegDLL.Checked
            Dim s1 As String
            Dim RegDep As Process
            Dim s2 As String

            If row.KeyName <> "" AndAlso CBool(strRegDLL) Then
                Dim s As String = row.KeyName
                ' The backup name is KeyName plus "_OLD", e.g. "X" becomes "X_OLD".
                Dim strSave As String = s & "_OLD"
                If row.HKEY = "HKEY_CLASSES_ROOT" Then
                    Dim RegKey1 As RegistryKey = Registry.ClassesRoot.OpenSubKey(strSave, True)
                    Dim Saved As Boolean = True
                    ' An existing backup is kept untouched and counts as saved; only a missing one
                    ' is copied, and a failed copy blocks the delete below.
                    If RegKey1 Is Nothing Then Saved = RegistryUtilities.CopyKey(Registry.ClassesRoot, s, strSave) Else RegKey1.Close()
                    Dim RegKey2 As RegistryKey = Registry.ClassesRoot.OpenSubKey(s, True)
                    If RegKey2 IsNot Nothing Then
                        RegKey2.Close()
                        ' The original key tree is deleted only once its backup exists, and only
                        ' for rows whose HKEY is HKEY_CLASSES_ROOT.
                        If Saved Then Registry.ClassesRoot.DeleteSubKeyTree(s)
                    End If
                End If
            End If

            ' Expands the placeholder, e.g. "%SystemDirectory%\a.ocx" becomes the system folder
            ' path plus "\a.ocx".
            s1 = Replace(row.FileActiveX, "%SystemDirectory%", System.Environment.SystemDirectory)
            s2 = IO.Path.Combine(System.Environment.SystemDirectory, "regsvr32.exe")
            ' The file is always unregistered silently first, waiting for regsvr32 to finish; its
            ' exit code is not checked.
            RegDep = Process.Start(s2, "/s /u " & s1)
            RegDep.WaitForExit()

            ' Registration runs only when cbRegDLL is checked, so leaving it unchecked only
            ' unregisters.
            If CBool(strRegDLL) Then
                RegDep = Process.Start(s2, "/s " & s1)
                RegDep.WaitForExit()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Sub


End Class
