Public Class Form2Tests
    ' The path as Form2 builds it, and the same file as Mono's file calls take it.
    Private ReadOnly Ini As String = Application.StartupPath + "\server.ini"
    Private ReadOnly IniFile As String = IO.Path.Combine(Application.StartupPath, "server.ini")

    Private Function ShownFormats() As String
        Using form As New Form2
            form.Show()
            Return form.Controls("TextBox1").Text
        End Using
    End Function

    <Fact>
    Public Sub LoadShowsTheSavedFormats()
        IO.File.WriteAllText(IniFile, "[Server]" & vbCrLf & "LB=asp|php" & vbCrLf)
        Try
            Assert.Equal("asp|php", ShownFormats())
        Finally
            IO.File.Delete(IniFile)
        End Try
    End Sub

    <Fact>
    Public Sub LoadWithoutIniShowsAnEmptyBox()
        IO.File.Delete(IniFile)
        Assert.Equal("", ShownFormats())
    End Sub

    <Fact>
    Public Sub SavedFormatsAreReadBack()
        Using form As New Form2
            Try
                form.WriteINI("Server", "LB", "asp|php|jsp", Ini)
                Assert.Equal("asp|php|jsp", form.GetINI("Server", "LB", "", Ini))
            Finally
                IO.File.Delete(IniFile)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SaveThatCannotWriteKeepsTheWindowOpen()
        IO.Directory.CreateDirectory(IniFile)
        Using form As New Form2, answer As New Timer With {.Interval = 300}
            Try
                ' Answers the message box that 保存 shows.
                AddHandler answer.Tick, Sub() Application.OpenForms(Application.OpenForms.Count - 1).Close()
                form.Show()
                answer.Start()
                CType(form.Controls("Button1"), Button).PerformClick()
                Assert.False(form.IsDisposed)
            Finally
                IO.Directory.Delete(IniFile)
            End Try
        End Using
    End Sub
End Class
