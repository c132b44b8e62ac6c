Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly m_strAppData As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly m_form As New DocsAndPages_ClearArchiveFolder.Form1()

    Public Sub New()
        IO.Directory.CreateDirectory(m_strAppData)
        Environment.SetEnvironmentVariable("APPDATA", m_strAppData)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_form.Dispose()
        IO.Directory.Delete(m_strAppData, True)
    End Sub

    Private Function ControlText(name As String) As String
        Return m_form.Controls.Find(name, True)(0).Text
    End Function

    <Fact>
    Public Sub Start_WithoutHostApplication_ShowsNotInstalledNotRunningAndDisablesButton()
        m_form.Show()

        Assert.Equal("not installed", ControlText("Label2"))
        Assert.Equal("not running", ControlText("Label4"))
        Assert.Equal("", ControlText("Label6"))
        Assert.Equal("Clear archive", ControlText("Button1"))
        Assert.False(m_form.Controls.Find("Button1", True)(0).Enabled)
    End Sub

End Class
