Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32
Imports Xunit

Public Class Form1Tests
    Const EdgeKeyPath As String = "SOFTWARE\Policies\Microsoft\EDGE"
    Const ChromeKeyPath As String = "SOFTWARE\Policies\Google\Chrome"
    Const ValueName As String = "SuppressUnsupportedOSWarning"

    ' Clicks the named button on a shown Form1, dismisses the modal message box that follows and
    ' returns its text (Mono keeps it in the box's msgbox_text field).
    Private Shared Function ClickAndReadMessage(buttonName As String) As String
        Dim message As String = Nothing
        ' The timer fires on the UI thread every 100 ms; PerformClick blocks inside the modal box,
        ' but Tick still runs because the box's modal loop keeps pumping messages.
        Using form As New Form1, timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' Any open form other than Form1 is taken to be the message box; if none is
                    ' open yet, this tick returns and the next one tries again.
                    Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(open) open IsNot form)
                    If box Is Nothing Then Return
                    message = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                    ' Closing the box ends its modal loop, so PerformClick returns and the Using
                    ' block disposes the form and timer.
                    box.Close()
                End Sub
            form.Show()
            timer.Start()
            CType(form.Controls(buttonName), Button).PerformClick()
        End Using
        ' If the click never shows a box, message stays Nothing and the caller's Assert.Equal
        ' fails instead of hanging.
        Return message
    End Function

    Private Shared Sub AssertWarningSuppressed(root As RegistryKey, keyPath As String)
        Using key = root.OpenSubKey(keyPath)
            ' The kind is checked first, so a value stored as a string or QWord fails even when it
            ' reads as 1.
            Assert.Equal(RegistryValueKind.DWord, key.GetValueKind(ValueName))
            Assert.Equal(1, key.GetValue(ValueName))
        End Using
    End Sub

    <Fact>
    Public Sub EdgeButtonCreatesTheMissingKey()
        ' Passing False means a missing key raises no exception, so the test starts without the
        ' key whether or not an earlier run created it.
        Registry.LocalMachine.DeleteSubKeyTree(EdgeKeyPath, False)
        Assert.Equal("注册表修改完成，请重启Egde浏览器！", ClickAndReadMessage("Button1"))
        AssertWarningSuppressed(Registry.LocalMachine, EdgeKeyPath)
    End Sub

    <Fact>
    Public Sub EdgeButtonOverwritesAnExistingValue()
        ' Seeding 0 first shows the button replaces an existing value rather than only creating a
        ' new key.
        Using key = Registry.LocalMachine.CreateSubKey(EdgeKeyPath)
            key.SetValue(ValueName, 0, RegistryValueKind.DWord)
        End Using
        Assert.Equal("注册表修改完成，请重启Egde浏览器！", ClickAndReadMessage("Button1"))
        AssertWarningSuppressed(Registry.LocalMachine, EdgeKeyPath)
    End Sub

    <Fact>
    Public Sub ChromeButtonCreatesTheMissingKey()
        Registry.CurrentUser.DeleteSubKeyTree(ChromeKeyPath, False)
        Assert.Equal("注册表修改完成，请重启谷歌浏览器！", ClickAndReadMessage("Button2"))
        AssertWarningSuppressed(Registry.CurrentUser, ChromeKeyPath)
    End Sub

    ' The generated Main runs My.MyApplication; calling it here would take over the test host, so
    ' the test asks the application for its main form the way Run does.
    <Fact>
    Public Sub ProgramOpensForm1AndEndsWithIt()
        Const Hidden = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim appType = GetType(Form1).Assembly.GetType("浏览器升级提醒解除.My.MyApplication")
        Dim app = Activator.CreateInstance(appType)
        ' OnCreateMainForm is the step that assigns MainForm, so MainForm can only be read after
        ' this call.
        appType.GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Using mainForm = CType(appType.GetProperty("MainForm", Hidden).GetValue(app), Form)
            Assert.IsType(Of Form1)(mainForm)
        End Using
        Assert.Equal(ShutdownMode.AfterMainFormCloses, appType.GetProperty("ShutdownStyle", Hidden).GetValue(app))
    End Sub
End Class
