''' <summary>
''' Form that checks on load whether a cleanup can run and then performs it. It looks for the
''' add-in's executable under the install path stored in the registry, checks that the per-user
''' archive folder under APPDATA exists, and checks that no process with the add-in's name is
''' running. Each result colours a status label green or red, and Button1 is enabled only when all
''' three pass. Clicking Button1 deletes three fixed sub-folders of the archive folder and closes
''' the form only if every deletion succeeded. m_strArchiveFolder is set in Form1_Load and read by
''' the click handler.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Full path of the per-user archive folder, built in Form1_Load.
    ''' </summary>
    Private m_strArchiveFolder As String

    Private Function CheckInstallation() As Boolean

        '// Checks if the addin is installed
        Dim bInstalled As Boolean = False

        Dim regKey As Microsoft.Win32.RegistryKey
        ' The key is opened read-only and is Nothing when absent, in which case the function
        ' returns False.
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Telratro\sceye6", False)

        If Not regKey Is Nothing Then

            Dim val As Object = regKey.GetValue("InstPath")

            If Not val Is Nothing Then

                Dim strPath As String = ""
                Try
                    ' A value that cannot be converted leaves strPath empty, so the length check
                    ' below reports not installed.
                    strPath = CType(val, String)
                Catch ex As Exception
                    '// No problem
                End Try

                If strPath.Length > 0 Then

                    ' The add-in counts as installed only if the executable exists under the
                    ' registered path, not merely if the registry key exists.
                    If System.IO.File.Exists(strPath & "\app\Sceye-DocsAndPages.exe") Then
                        bInstalled = True
                    End If

                End If

            End If

            ' The key is closed only on the path where it was opened.
            regKey.Close()

        End If

        Return bInstalled

    End Function

    Private Function CheckExecutionStatus() As Boolean

        Dim bExec = False
        ' The match is by process name without the .exe extension, and any running instance
        ' counts.
        Dim pc As Process() = Process.GetProcessesByName("Sceye-DocsAndPages")

        If pc.GetLength(0) > 0 Then

            bExec = True

        End If

        Return bExec

    End Function

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        '// Get archive folder
        m_strArchiveFolder = Environment.GetEnvironmentVariable("APPDATA") & "\SceyeDocsAndPages"

        ' The archive folder is checked only when the add-in is installed, so a total of 3
        ' requires installed, folder present and not running.
        Dim iGoodChecks As Integer = 0

        '// Check installation
        If CheckInstallation() Then

            Label2.Text = "installed"
            Label2.ForeColor = Color.FromArgb(255, 0, 200, 0)
            iGoodChecks += 1

            If System.IO.Directory.Exists(m_strArchiveFolder) Then

                Label6.Text = m_strArchiveFolder
                Label6.ForeColor = Color.FromArgb(255, 0, 200, 0)
                iGoodChecks += 1

            Else

                Label6.Text = "Archive folder not found"
                Label6.ForeColor = Color.FromArgb(255, 200, 0, 0)

            End If

        Else

            Label2.Text = "not installed"
            Label2.ForeColor = Color.FromArgb(255, 200, 0, 0)

        End If

        '// Check if the addin is running
        If CheckExecutionStatus() Then

            Label4.Text = "running (please quit application)"
            Label4.ForeColor = Color.FromArgb(255, 200, 0, 0)

        Else

            Label4.Text = "not running"
            Label4.ForeColor = Color.FromArgb(255, 0, 200, 0)
            iGoodChecks += 1

        End If

        ' For example, installed with the folder found but the application running gives 2, so the
        ' button stays disabled.
        If iGoodChecks = 3 Then

            Button1.Enabled = True

        Else

            Button1.Enabled = False

        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        '// Delete sub-folders
        If System.IO.Directory.Exists(m_strArchiveFolder) Then

            Dim bError As Boolean = False

            ' Each folder is deleted in its own Try, so one failure does not skip the others, and
            ' bError records any failure.
            If System.IO.Directory.Exists(m_strArchiveFolder & "\Archive_000") Then

                Try
                    ' True makes the deletion recursive, removing all files and sub-folders.
                    System.IO.Directory.Delete(m_strArchiveFolder & "\Archive_000", True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    bError = True
                End Try

            End If

            If System.IO.Directory.Exists(m_strArchiveFolder & "\Clipboard") Then

                Try
                    System.IO.Directory.Delete(m_strArchiveFolder & "\Clipboard", True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    bError = True
                End Try

            End If

            If System.IO.Directory.Exists(m_strArchiveFolder & "\Trashbox") Then

                Try
                    System.IO.Directory.Delete(m_strArchiveFolder & "\Trashbox", True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    bError = True
                End Try

            End If


            ' After a deletion error the form stays open, so that the clear can be tried again.
            If Not bError Then

                MsgBox("Clear finished.", MsgBoxStyle.Information, "Success")

                Me.Close()

            End If

        End If


    End Sub

End Class
