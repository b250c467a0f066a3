Public Class Form2

    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturned As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Function GetINI(ByVal Section As String, ByVal KeyName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Dim strBuffer As String = ""
        ' Pads the buffer to 256 spaces for the API to write into, so values over 255 characters
        ' are cut.
        strBuffer = LSet(strBuffer, 256)
        GetPrivateProfileString(Section, KeyName, lpDefault, strBuffer, Len(strBuffer), FileName)
        ' The API writes a null-terminated string into the buffer, so only the text before the
        ' first null is the value.
        GetINI = Strings.Left(strBuffer, InStr(strBuffer, vbNullChar) - 1)
    End Function
    Public Function WriteINI(ByVal Section As String, ByVal KeyName As String, ByVal lpString As String, ByVal FileName As String) As Long
        WriteINI = WritePrivateProfileString(Section, KeyName, lpString, FileName)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Must match the path read in Form2_Load, or saved formats are not reloaded.
            Dim iniPath As String = Application.StartupPath + "\server.ini" '文件路径
            If WriteINI("Server", "LB", String.Join("|", Me.TextBox1.Text.Split(New Char() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)), iniPath) = 0 Then Throw New Exception
            MsgBox("配置设置已经成功！！！！")
            Me.Close()
        Catch ex As Exception
            MsgBox("错误！！！！")
        End Try
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iniPath As String = Application.StartupPath + "\server.ini" '文件路径
        '读取Server标记中LB的值，如果没有就返回""
        Me.TextBox1.Text = GetINI("Server", "LB", "", iniPath)
    End Sub
End Class
