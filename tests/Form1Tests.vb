''' <summary>
''' xUnit tests for Form1's status labels and its clear-archive button, each run in a fresh instance
''' with its own temp folder, which is where APPDATA now points and so where the archive folder
''' lands. Each test first arranges the registry value, the exe, a running process and archive
''' folders, and only then calls Start, because the labels are read as soon as the form is shown.
''' Dispose undoes all of this: it disposes every form, kills any started process, and removes the
''' registry key and the temp folder.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Color equality compares known-colour state as well as ARGB, so Form1 must build these exact
    ''' values with FromArgb for the label asserts to pass.
    ''' </summary>
    Private Shared ReadOnly Green As Color = Color.FromArgb(255, 0, 200, 0)
    Private Shared ReadOnly Red As Color = Color.FromArgb(255, 200, 0, 0)

    ''' <summary>
    ''' A random name per instance keeps tests from sharing archive folders.
    ''' </summary>
    Private ReadOnly m_strTemp As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ''' <summary>
    ''' Label6 must show exactly this string when the archive folder exists.
    ''' </summary>
    Private ReadOnly m_strArchive As String = m_strTemp & "\SceyeDocsAndPages"
    ''' <summary>
    ''' InstPath is registered as m_strTemp\host, so the exe sits at
    ''' InstPath\app\Sceye-DocsAndPages.exe.
    ''' </summary>
    Private ReadOnly m_strExe As String = IO.Path.Combine(m_strTemp, "host", "app", "Sceye-DocsAndPages.exe")
    Private ReadOnly m_forms As New List(Of Form)
    Private m_running As Process

    Public Sub New()
        IO.Directory.CreateDirectory(m_strTemp)
        ' Changes the variable for the whole test process.
        Environment.SetEnvironmentVariable("APPDATA", m_strTemp)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_forms.ForEach(Sub(f) f.Dispose())
        ' Waiting for exit means the process is gone before the folder holding its exe is deleted
        ' below.
        If m_running IsNot Nothing Then m_running.Kill() : m_running.WaitForExit()
        ' False avoids an exception when a test never installed.
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Telratro", False)
        IO.Directory.Delete(m_strTemp, True)
    End Sub

    ' Writes the registry value CheckInstallation reads; the exe it looks for is a copy of the
    ' system's sleep, so that it can also run under the process name CheckExecutionStatus asks for.
    Private Sub Install(withExe As Boolean)
        Using regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Telratro\sceye6")
            regKey.SetValue("InstPath", IO.Path.Combine(m_strTemp, "host"))
        End Using
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(m_strExe))
        ' Without the exe, the folder and registry value exist but the install should still count
        ' as missing.
        If withExe Then IO.File.Copy("/bin/sleep", m_strExe)
    End Sub

    Private Function Start() As Form
        Dim form As New DocsAndPages_ClearArchiveFolder.Form1()
        m_forms.Add(form)
        form.Show()
        Return form
    End Function

    Private Shared Function Find(form As Form, name As String) As Control
        ' Searches nested controls too; indexing (0) throws if no control has that name.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub AssertLabel(form As Form, name As String, text As String, color As Color)
        Assert.Equal(text, Find(form, name).Text)
        Assert.Equal(color, Find(form, name).ForeColor)
    End Sub

    <Fact>
    Public Sub Start_WithoutHostApplication_ShowsNotInstalledNotRunningAndDisablesButton()
        Dim form = Start()

        AssertLabel(form, "Label2", "not installed", Red)
        AssertLabel(form, "Label4", "not running", Green)
        Assert.Equal("", Find(form, "Label6").Text)
        Assert.Equal("Clear archive", Find(form, "Button1").Text)
        Assert.False(Find(form, "Button1").Enabled)
    End Sub

    <Fact>
    Public Sub InstallationStatus_NeedsTheExeInTheRegisteredFolder()
        Install(withExe:=False)
        AssertLabel(Start(), "Label2", "not installed", Red)

        ' A new form is needed to see the change; the first one stays open until Dispose.
        IO.File.Copy("/bin/sleep", m_strExe)
        AssertLabel(Start(), "Label2", "installed", Green)
    End Sub

    <Fact>
    Public Sub ArchiveFolder_Missing_ShowsNotFoundAndDisablesButton()
        Install(withExe:=True)
        Dim form = Start()

        AssertLabel(form, "Label6", "Archive folder not found", Red)
        Assert.False(Find(form, "Button1").Enabled)
    End Sub

    <Fact>
    Public Sub ExecutionStatus_WhileApplicationRuns_ShowsRunningAndDisablesButton()
        Install(withExe:=True)
        IO.Directory.CreateDirectory(m_strArchive)
        ' sleep's argument is in seconds, so the process outlives the test unless Dispose kills
        ' it.
        m_running = Process.Start(m_strExe, "60")
        Dim form = Start()

        AssertLabel(form, "Label4", "running (please quit application)", Red)
        Assert.False(Find(form, "Button1").Enabled)
    End Sub

    <Fact>
    Public Sub ClearArchive_DeletesTheThreeSubfoldersOnlyThenSaysSoAndCloses()
        Install(withExe:=True)
        ' Templates is the one entry expected to survive the clear.
        For Each strName In {"Archive_000\Document_0001", "Clipboard", "Trashbox", "Templates"}
            IO.Directory.CreateDirectory(m_strArchive & "\" & strName)
            IO.File.WriteAllText(m_strArchive & "\" & strName & "\page0001.dat", "page")
        Next
        Dim form = Start()
        AssertLabel(form, "Label2", "installed", Green)
        AssertLabel(form, "Label4", "not running", Green)
        AssertLabel(form, "Label6", m_strArchive, Green)
        Assert.True(Find(form, "Button1").Enabled)

        ' The message box is modal: a timer closes it and keeps its title.
        Dim titles As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' Any open form other than Form1 is taken to be the message
                                       ' box.
                                       For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                           titles.Add(box.Text)
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            ' PerformClick blocks inside the modal box's message loop, which is what lets the
            ' timer tick.
            CType(Find(form, "Button1"), Button).PerformClick()
        End Using

        Assert.Equal({"Success"}, titles)
        Assert.True(form.IsDisposed)
        ' Only Templates, with its file, may remain.
        Assert.Equal({"Templates"}, IO.Directory.GetFileSystemEntries(m_strArchive).Select(AddressOf IO.Path.GetFileName))
        Assert.True(IO.File.Exists(m_strArchive & "\Templates\page0001.dat"))
    End Sub

End Class
