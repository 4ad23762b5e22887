' Load_Group reads one program group by ID, shows its name, notes and logo, and docks the control
' to fill its parent. The logo path comes from PathImage under Images beside the executable, with
' LogoCup.png used when the group has no image name.
Imports System.IO
Imports System.Linq
Imports psHtmlCMS.Common
Public Class ProgramGroup

    Private Sub ProgramGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Load_Group(ByVal MenuID As Int32)
        Try
            Dim da As New MyProgramsTableAdapters.ProgramGroupsTableAdapter
            Dim ds As New MyPrograms.ProgramGroupsDataTable
            da.FillByGroupID(ds, MenuID)
            If Not IsNothing(ds) Then
                ' Only the first row is shown; with none, the previous caption, notes and logo
                ' stay.
                If ds.Rows.Count > 0 Then
                    Dim row As MyPrograms.ProgramGroupsRow = ds.Rows.Item(0)
                    Me.Caption.Text = row.GroupName
                    Me.Notes.Text = row.GroupNotes
                    Me.Notes.AutoSize = True
                    Me.Dock = DockStyle.Fill

                    Dim strLogoPath As String = ""
                    If row.GroupImage = "" Then
                        strLogoPath = Me.PathImage("LogoCup.png")
                    Else
                        strLogoPath = Me.PathImage(row.GroupImage)
                    End If
                    If File.Exists(strLogoPath) Then
                        Me.Logo.Load(strLogoPath)
                    Else
                        ' A missing file clears the logo instead of leaving the previous group's
                        ' image.
                        Me.Logo.Image = Nothing
                    End If

                End If
            End If
            ds.Dispose()
            da.Dispose()
        Catch ex As Exception
            ' Errors are shown in a message box and not passed to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ProgramGroup.Load_Group")
        End Try


    End Sub

    Default ReadOnly Property PathImage(ByVal fileName As String) As String
        Get
            Return System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\Images\" & fileName
        End Get
    End Property

End Class
