''' <summary>
''' Drives frmList as the program starts it (MyApplication's main form) on a thread of its own and in a
''' working directory of its own, through its menu items, buttons and lists. A timer on that thread
''' answers the dialogs it opens, in turn. Windows and processes are xmessage windows and copies of
''' /bin/sleep whose names nothing else on the machine has.
''' </summary>
Public NotInheritable Class FrmListTests
    Implements IDisposable

    Private Const WindowType As String = " タイトル斬り"
    Private Const TaskType As String = " プロセス斬り"
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "korosulist-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly tag As String = Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly title As String = "korosulist-test " & tag
    Private ReadOnly startDir As String = Environment.CurrentDirectory
    Private ReadOnly started As New List(Of Process)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New List(Of Form)
    Private ReadOnly shown As New List(Of String)
    Private ReadOnly unexpected As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = startDir
        For Each p In started
            If Not p.HasExited Then p.Kill()
        Next
        Directory.Delete(dir, True)
    End Sub

    Private Sub OnForm(body As Action(Of frmList))
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Dim form As frmList = Nothing
                                 Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                                 AddHandler timer.Tick, AddressOf AnswerDialog
                                 timer.Start()
                                 Try
                                     Dim app As New Global.korosulist.My.MyApplication
                                     Dim appType = GetType(ApplicationServices.WindowsFormsApplicationBase)
                                     appType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
                                     form = DirectCast(appType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), frmList)
                                     form.Show()
                                     body(form)
                                 Catch ex As Exception
                                     failure = ex
                                 Finally
                                     If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Close()
                                     Application.DoEvents() ' lets the closed form's window leave the display
                                     timer.Dispose()
                                 End Try
                             End Sub)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.Empty(unexpected)
        Assert.Empty(answers)
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        For Each dialog In Application.OpenForms.Cast(Of Form).ToArray()
            If dialog.Modal AndAlso dialog.Visible AndAlso Not answered.Contains(dialog) Then
                answered.Add(dialog)
                If answers.Count = 0 Then
                    unexpected.Add(dialog.Text)
                    dialog.DialogResult = DialogResult.Cancel
                Else
                    answers.Dequeue()(dialog)
                End If
            End If
        Next
    End Sub

    ' The name dialog: keeps the name and type it opened with, then types, picks and presses.
    Private Sub AnswerName(name As String, task As Boolean, Optional ok As Boolean = True)
        answers.Enqueue(Sub(dialog)
                            Dim frmSmall = DirectCast(dialog, frmName)
                            shown.Add(frmSmall.txtLayerName.Text & If(frmSmall.radProcess.Checked, WindowType, TaskType))
                            frmSmall.txtLayerName.Text = name
                            frmSmall.radTask.Checked = task
                            frmSmall.radProcess.Checked = Not task
                            If ok Then frmSmall.btnOK.PerformClick() Else frmSmall.btnCancel.PerformClick()
                        End Sub)
    End Sub

    ' A message box: keeps its text and answers it.
    Private Sub AnswerMessage(Optional result As DialogResult = DialogResult.OK)
        answers.Enqueue(Sub(dialog)
                            shown.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                            dialog.DialogResult = result
                        End Sub)
    End Sub

    Private Shared Function Rows(form As frmList) As String()
        Return Enumerable.Range(0, form.grdSearchList.Rows.Count).Select(Function(i) Convert.ToString(form.grdSearchList(0, i).Value) & " " & Convert.ToString(form.grdSearchList(1, i).Value)).ToArray()
    End Function

    Private Shared Sub SelectRow(form As frmList, name As String)
        form.grdSearchList.ClearSelection()
        For Each row As DataGridViewRow In form.grdSearchList.Rows
            If row.Cells(0).Value = name Then row.Selected = True
        Next
    End Sub

    Private Shared Sub DoubleClick(list As ListBox)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    Private Shared Sub SaveList(titles As String(), processes As String())
        Dim objSetting As New Settings With {.ListVersion = 2, .TitleNameList = titles, .ProcessNameList = processes, .WindowSize = New Drawing.Point(700, 520)}
        objSetting.SettingWrite()
    End Sub

    Private Function Start(file As String, arguments As String, Optional redirect As Boolean = False, Optional folder As String = Nothing) As Process
        Dim info As New ProcessStartInfo(file, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = redirect, .WorkingDirectory = If(folder, dir)}
        info.EnvironmentVariables("LC_ALL") = "C.UTF-8"
        Dim p = Process.Start(info)
        started.Add(p)
        Return p
    End Function

    ' Waits until the command's output holds the text.
    Private Sub WaitFor(file As String, arguments As String, text As String)
        For i = 1 To 100
            If Start(file, arguments, True).StandardOutput.ReadToEnd().Contains(text) Then Exit For
            Thread.Sleep(100)
        Next
    End Sub

    ' An xmessage window; it is there once xlsclients shows its command, which holds its text.
    Private Function Window(title As String) As Process
        Dim text = Guid.NewGuid().ToString("N")
        Dim p = Start("xmessage", "-title """ & title & """ " & text)
        WaitFor("xlsclients", "-l", text)
        Return p
    End Function

    ' The built programs (korosulist.exe, kiru.exe, libuser32.so and what they load) in the working directory.
    Private Sub CopyPrograms()
        For Each source In Directory.GetFiles(Path.GetDirectoryName(GetType(FrmListTests).Assembly.Location))
            File.Copy(source, Path.Combine(dir, Path.GetFileName(source)))
        Next
    End Sub

    Private Function Sleeper(name As String) As Process
        File.Copy("/bin/sleep", Path.Combine(dir, name))
        Return Start(Path.Combine(dir, name), "300")
    End Function

    <Fact>
    Public Sub Start_ShowsTheMenuVersionSavedListAndSize_AndFillsBothTabs()
        Window(title)
        Sleeper("kl" & tag)
        SaveList({"t1", "t2"}, {"p1"})

        OnForm(Sub(form)
                   Assert.Same(form.MainMenu1, form.Menu)
                   Dim version = Assembly.GetEntryAssembly().GetName().Version
                   Assert.Equal("Ver. " & version.Major & "." & version.Minor, form.lblVer.Text)
                   Assert.Equal({"t1" & WindowType, "t2" & WindowType, "p1" & TaskType}, Rows(form))
                   Assert.Equal(New Drawing.Size(700, 520), form.Size)
                   Assert.Contains(title, form.lstProcessList.Items.Cast(Of String))
                   Assert.Contains("kl" & tag, form.lstTaskList.Items.Cast(Of String))
               End Sub)
    End Sub

    ' Started as the README starts it, the window closes by its close box (kiru sends what the
    ' box sends) and saves the list.
    <Fact>
    Public Sub Start_AsTheReadmeSays_AndTheCloseBoxSaves()
        CopyPrograms()
        Dim program = Start("mono", "korosulist.exe")
        WaitFor("xwininfo", "-root -children", """殺すリスト""")
        Dim kiruDir = Directory.CreateDirectory(Path.Combine(dir, "kiru")).FullName
        File.WriteAllText(Path.Combine(kiruDir, "list.xml"), "<Settings><TitleNameList><string>殺すリスト</string></TitleNameList></Settings>")
        Start("mono", Path.Combine(dir, "kiru.exe"), folder:=kiruDir)

        Assert.True(program.WaitForExit(20000))
        Dim saved = New Settings().SettingRead()
        Assert.Equal(2, saved.ListVersion)
        Assert.Equal(New Drawing.Point(615, 488), saved.WindowSize)
    End Sub

    <Fact>
    Public Sub Start_WithNoList_OpensEmptyAtTheDesignedSize()
        OnForm(Sub(form)
                   Assert.Empty(Rows(form))
                   Assert.Equal(New Drawing.Size(615, 488), form.Size)
               End Sub)
    End Sub

    ' The rule that draws matching candidates in bold italic.
    <Fact>
    Public Sub Highlight_MatchesPatternsAnywhere_SkippingAnInvalidOne()
        OnForm(Sub(form)
                   form.ProcessAddLayer("note", -1)
                   form.ProcessAddLayer("(", -1)
                   form.TaskAddLayer("^ba", -1)
                   Dim find = Function(name As String, text As String) GetType(frmList).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {text})
                   Assert.True(find("FindProcessNames", "my notepad"))
                   Assert.False(find("FindProcessNames", "memo"))
                   Assert.True(find("FindTaskNames", "bash"))
                   Assert.False(find("FindTaskNames", "dbash"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Add_ThroughTheMenuAndTheRightClickMenu()
        OnForm(Sub(form)
                   AnswerName("a", False)
                   form.mnuMainLayerAdd.PerformClick()
                   AnswerName("b", True)
                   form.mnuProcessAdd.PerformClick()
                   Assert.Equal({"a" & WindowType, "b" & TaskType}, Rows(form))
                   Assert.Equal({WindowType, WindowType}, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub Add_RefusesAnEmptyNameOrADuplicate_AndCancelAddsNothing()
        SaveList({"a"}, {})
        OnForm(Sub(form)
                   AnswerName("", False)
                   AnswerMessage()
                   form.mnuMainLayerAdd.PerformClick()
                   AnswerName("a", False)
                   AnswerMessage()
                   form.mnuMainLayerAdd.PerformClick()
                   AnswerName("b", True, False)
                   form.mnuMainLayerAdd.PerformClick()
                   Assert.Equal({"a" & WindowType}, Rows(form))
                   Assert.Equal({WindowType, "名前が入力されていません" & vbCrLf & "追加は取り消されました",
                                 WindowType, "そのIDは既存です" & vbCrLf & "追加は取り消されました", WindowType}, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub Change_RenamesOneEntryAndMovesAnotherToTheOtherType()
        SaveList({"a"}, {"b"})
        OnForm(Sub(form)
                   SelectRow(form, "a")
                   AnswerName("a2", False)
                   form.mnuMainLayerChange.PerformClick()
                   SelectRow(form, "b")
                   AnswerName("b", False)
                   form.mnuProcessChn.PerformClick()
                   Assert.Equal({"b" & WindowType, "a2" & WindowType}, Rows(form))
                   Assert.Empty(form.lstTaskSearchList.Items)
                   Assert.Equal({"a" & WindowType, "b" & TaskType}, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChangeAndDelete_WantOneRow_AndChangeRefusesADuplicate()
        SaveList({"a", "b"}, {})
        OnForm(Sub(form)
                   form.grdSearchList.ClearSelection()
                   AnswerMessage()
                   form.mnuMainLayerChange.PerformClick()
                   AnswerMessage()
                   form.mnuProcessDel.PerformClick()
                   SelectRow(form, "a")
                   AnswerName("b", False)
                   AnswerMessage()
                   form.mnuProcessChn.PerformClick()
                   Assert.Equal({"a" & WindowType, "b" & WindowType}, Rows(form))
                   Assert.Equal({"一行だけ選択してください", "一行だけ選択してください",
                                 "a" & WindowType, "そのIDは既存です" & vbCrLf & "変更は取り消されました"}, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub Delete_AsksAndDeletesOnYes()
        SaveList({"a"}, {"b"})
        OnForm(Sub(form)
                   SelectRow(form, "b")
                   AnswerMessage(DialogResult.No)
                   form.mnuMainLayerDelete.PerformClick()
                   Assert.Equal({"a" & WindowType, "b" & TaskType}, Rows(form))
                   SelectRow(form, "b")
                   AnswerMessage(DialogResult.Yes)
                   form.mnuProcessDel.PerformClick()
                   Assert.Equal({"a" & WindowType}, Rows(form))
                   Assert.Equal({"bを消してもよろしいですか", "bを消してもよろしいですか"}, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClick_AddsTheCandidateOfEachTab_Once()
        Window(title)
        Sleeper("kl" & tag)
        OnForm(Sub(form)
                   form.lstProcessList.SelectedItem = title
                   DoubleClick(form.lstProcessList)
                   form.lstTaskList.SelectedItem = "kl" & tag
                   DoubleClick(form.lstTaskList)
                   AnswerMessage()
                   DoubleClick(form.lstTaskList)
                   Assert.Equal({title & WindowType, "kl" & tag & TaskType}, Rows(form))
                   Assert.Equal({"そのIDは既存です" & vbCrLf & "追加は取り消されました"}, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub Reload_ListsAWindowOpenedAfterTheStart_AndKeepsTheList()
        SaveList({"a"}, {})
        OnForm(Sub(form)
                   Assert.DoesNotContain(title, form.lstProcessList.Items.Cast(Of String))
                   Window(title)
                   form.btnReload.PerformClick()
                   Assert.Contains(title, form.lstProcessList.Items.Cast(Of String))
                   Assert.Equal({"a" & WindowType}, Rows(form))
               End Sub)
    End Sub

    <Fact>
    Public Sub Test_SavesTheList_AndKiruClosesTheWindowAndKillsTheProcess()
        CopyPrograms()
        Dim target = Window(title)
        Dim other = Window("korosulist-test other")
        Dim task = Sleeper("kl" & tag)
        OnForm(Sub(form)
                   form.ProcessAddLayer("test " & tag, -1)
                   form.TaskAddLayer("^kl" & tag, -1)
                   form.btnTest.PerformClick()
                   Assert.True(target.WaitForExit(20000))
                   Assert.True(task.WaitForExit(20000))
                   Assert.False(other.HasExited)
               End Sub)
    End Sub

    <Fact>
    Public Sub Test_WithNoKiruInTheFolder_SaysSo()
        OnForm(Sub(form)
                   AnswerMessage()
                   form.btnTest.PerformClick()
                   Assert.Equal({"kiru.exeが見つかりませんでした"}, shown)
                   Assert.True(File.Exists("list.xml"))
               End Sub)
    End Sub

    <Theory>
    <InlineData("CloseButton")>
    <InlineData("mnuMenuEnd")>
    Public Sub Close_SavesBothListsAndTheSizeAsVersion2(way As String)
        File.WriteAllText("list.xml", "<Settings>") ' unreadable: the start reads an empty list, and the close replaces it
        OnForm(Sub(form)
                   form.ProcessAddLayer("a", -1)
                   form.TaskAddLayer("b", -1)
                   form.Size = New Drawing.Size(700, 520)
                   If way = "CloseButton" Then form.CloseButton.PerformClick() Else form.mnuMenuEnd.PerformClick()
                   Assert.True(form.IsDisposed)
               End Sub)
        Dim saved = New Settings().SettingRead()
        Assert.Equal(2, saved.ListVersion)
        Assert.Equal({"a"}, saved.TitleNameList)
        Assert.Equal({"b"}, saved.ProcessNameList)
        Assert.Equal(New Drawing.Point(700, 520), saved.WindowSize)
    End Sub
End Class
