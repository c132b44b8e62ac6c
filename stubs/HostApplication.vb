' Stand-in for the host application, which can't be had here. It does, through the real APIs, only
' what Form1 checks and clears: its install (a registry value and its exe), its running process,
' and its archive folder with the three subfolders and one more entry.
Module HostApplication

    Private Const InstallKey As String = "SOFTWARE\Telratro\sceye6"
    Private Const ExeName As String = "Sceye-DocsAndPages.exe"

    Function Main(args As String()) As Integer

        If args.Length = 2 AndAlso args(0) = "install" Then
            Install(IO.Path.GetFullPath(args(1)))
        ElseIf args.Length = 0 Then
            Run()
        Else
            Console.Error.WriteLine("usage: HostApplication.exe install FOLDER | HostApplication.exe")
            Return 1
        End If
        Return 0

    End Function

    Private Sub Install(strFolder As String)

        Using regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(InstallKey)
            regKey.SetValue("InstPath", strFolder)
        End Using

        ' Mono names a process after its native executable, so a copy of the running Mono runtime,
        ' named as the application's exe, runs this program under the application's process name.
        Dim strExe As String = IO.Path.Combine(strFolder, "app", ExeName)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strExe))
        IO.File.Copy(Process.GetCurrentProcess().MainModule.FileName, strExe, True)
        Console.WriteLine("Installed in " & strFolder & "; run it with: " & strExe & " " & Reflection.Assembly.GetEntryAssembly().Location)

    End Sub

    Private Sub Run()

        Dim strArchive As String = IO.Path.Combine(Environment.GetEnvironmentVariable("APPDATA"), "SceyeDocsAndPages")
        For Each strName In {"Archive_000", IO.Path.Combine("Archive_000", "Document_0001"), "Clipboard", "Trashbox"}
            IO.Directory.CreateDirectory(IO.Path.Combine(strArchive, strName))
            IO.File.WriteAllText(IO.Path.Combine(strArchive, strName, "page0001.dat"), "page 1 of " & strName)
        Next
        IO.Directory.CreateDirectory(IO.Path.Combine(strArchive, "Templates"))

        Console.WriteLine("Running with the archive folder " & strArchive & "; stop it to quit.")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)

    End Sub

End Module
