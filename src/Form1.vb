' Both buttons set the browser policy value SuppressUnsupportedOSWarning to the DWORD 1, Edge's
' under the local machine hive and Chrome's under the current user hive, then ask for a restart of
' that browser.
Imports Microsoft.Win32

Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '配置是否取消某些浏览器升级提示
        'HKEY_LOCAL_MACHINE\Softwart\Policies\Microsoft\EDGE 目录中的SuppressUnsupportedOSWarning DWORD设置为1 就是取消edgeh提示升级


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim KeyPath As String = "SOFTWARE\Policies\Microsoft\EDGE"
        Dim ValueName As String = "SuppressUnsupportedOSWarning"
        Dim KeyValue As Int32 = 1

        Dim EdgeRegistryKey As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyPath, True)


        ' OpenSubKey returns Nothing when the key is absent; CreateSubKey then builds the whole
        ' path and returns it writable.
        If EdgeRegistryKey Is Nothing Then
            EdgeRegistryKey = Registry.LocalMachine.CreateSubKey(KeyPath)
        End If
        ' An existing value of this name is overwritten.
        EdgeRegistryKey.SetValue(ValueName, KeyValue, RegistryValueKind.DWord)
        EdgeRegistryKey.Close()
        MessageBox.Show("注册表修改完成，请重启Egde浏览器！")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim KeyPath As String = "SOFTWARE\Policies\Google\Chrome"
        Dim ValueName As String = "SuppressUnsupportedOSWarning"
        Dim KeyValue As Int32 = 1

        ' Same steps as the Edge handler, but under CurrentUser, so only the signed-in user is
        ' affected.
        Dim GoogleRegistryKey As RegistryKey = Registry.CurrentUser.OpenSubKey(KeyPath, True)

        If GoogleRegistryKey Is Nothing Then
            GoogleRegistryKey = Registry.CurrentUser.CreateSubKey(KeyPath)
        End If

        GoogleRegistryKey.SetValue(ValueName, KeyValue, RegistryValueKind.DWord)
        GoogleRegistryKey.Close()
        MessageBox.Show("注册表修改完成，请重启谷歌浏览器！")
    End Sub
End Class
