' Keeps two pattern lists, one matched against window titles and one against process names, and
' shows the system's current windows and processes beside them, with any entry that matches a
' pattern drawn in bold italic. Listload fills the two source lists from EnumWindows and
' Process.GetProcesses. The patterns live in lstProcessSearchList (window titles) and
' lstTaskSearchList (process names), and grdRefresh copies both into grdSearchList after every
' edit. The add, change and delete commands choose the list to edit from the kind label in the
' selected grid row. The pattern lists are restored from Settings on load and written back on
' dispose and before kiru.exe is started.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices

Public Class frmList
    ''' <summary>
    ''' Filled by EnumerateWindows while Listload runs, through frmList.WindowListName, and then
    ''' copied into lstProcessList; Listload clears it first so each reload holds only the windows
    ''' that exist now.
    ''' </summary>
    Public WindowListName As New ArrayList
    ''' <summary>
    ''' Kind label written into the grid's second column for window-title patterns; ProcessChange
    ''' and ProcessDelete compare the selected row's label with this text to pick
    ''' lstProcessSearchList, so both sides always use this one field.
    ''' </summary>
    Private strWindowNameDisp As String = "タイトル斬り"
    ''' <summary>
    ''' Kind label for process-name patterns; the edit commands treat any label other than
    ''' strWindowNameDisp as this kind.
    ''' </summary>
    Private strTaskNameDisp As String = "プロセス斬り"

    ''' <summary>
    ''' Invokes the callback once per top-level window before it returns, so WindowListName is
    ''' complete as soon as this call finishes.
    ''' </summary>
    <DllImport("user32")> _
    Private Shared Function EnumWindows(ByVal lpEnumFunc As EnumerateWindowsCallback, ByVal lParam As Integer) As Integer
    End Function

    <DllImport("user32")> _
    Private Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Copies at most nMaxCount minus one characters of the window title into the buffer and
    ''' returns the copied length, which is 0 for an empty title or when the text cannot be read.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Auto)> _
    Private Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function
    ''' <summary>
    ''' Callback shape expected by EnumWindows; returning nonzero asks for the next window and
    ''' returning zero ends the enumeration early.
    ''' </summary>
    Private Delegate Function EnumerateWindowsCallback(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' Owner-draw painter for the window list, attached in frmList_Load and raised only when the
    ''' list box uses an owner-draw mode. A title is drawn bold italic when any window-title pattern
    ''' matches it. The text is centred vertically: with a bounds height of 20 and a measured text
    ''' height of 14, yText is (20 - 14) / 2 = 3.
    ''' </summary>
    Private Sub lstProcessList_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        '背景の描画
        e.DrawBackground()
        Dim objListAll As ListBox = CType(sender, ListBox)
        Dim strText As String
        Dim objFont As Font
        Dim boolSearch As Boolean

        ' Index is -1 when there is no item to paint, for example in an empty list, so the
        ' control's Text is drawn and tested instead.
        If e.Index > -1 Then
            strText = objListAll.Items(e.Index).ToString()
        Else
            strText = objListAll.Text
        End If

        '検索して該当項目をフォントを変えて目立つようにする
        boolSearch = FindProcessNames(strText)

        If boolSearch = True Then
            'フォントを太字+斜体にする
            objFont = New Font(lstProcessList.Font.Name, _
                lstProcessList.Font.Size, _
                FontStyle.Bold Or FontStyle.Italic)
        Else
            ' A clone is used so the Dispose call below frees only this copy and never the font
            ' the control itself is still using.
            objFont = CType(lstProcessList.Font.Clone(), Font)
        End If

        '描画するブラシを決定する
        Dim brush As New SolidBrush(e.ForeColor)
        'y座標中央になるよう調節する
        Dim yText As Single = _
            (e.Bounds.Height - e.Graphics.MeasureString( _
             strText, objFont).Height) / 2
        '文字を描画する
        e.Graphics.DrawString(strText, _
            objFont, brush, e.Bounds.X, e.Bounds.Y + yText)
        ' Both the font and the brush are created fresh for every item painted, so they are
        ' disposed here to avoid building up GDI handles while the list repaints.
        objFont.Dispose()
        brush.Dispose()
        'フォーカスを表すための四角を描く
        e.DrawFocusRectangle()
    End Sub
    ''' <summary>
    ''' Same painting as the window list, but highlighting is decided by FindTaskNames against the
    ''' process-name patterns.
    ''' </summary>
    Private Sub lstTaskList_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        '背景の描画
        e.DrawBackground()
        Dim objListAll As ListBox = CType(sender, ListBox)
        Dim strText As String
        Dim objFont As Font
        Dim boolSearch As Boolean

        If e.Index > -1 Then
            strText = objListAll.Items(e.Index).ToString()
        Else
            strText = objListAll.Text
        End If

        '検索して該当項目をフォントを変えて目立つようにする
        boolSearch = FindTaskNames(strText)

        If boolSearch = True Then
            'フォントを太字+斜体にする
            objFont = New Font(lstTaskList.Font.Name, _
                lstTaskList.Font.Size, _
                FontStyle.Bold Or FontStyle.Italic)
        Else
            objFont = CType(lstProcessList.Font.Clone(), Font)
        End If

        '描画するブラシを決定する
        Dim brush As New SolidBrush(e.ForeColor)
        'y座標中央になるよう調節する
        Dim yText As Single = _
            (e.Bounds.Height - e.Graphics.MeasureString( _
             strText, objFont).Height) / 2
        '文字を描画する
        e.Graphics.DrawString(strText, _
            objFont, brush, e.Bounds.X, e.Bounds.Y + yText)
        objFont.Dispose()
        brush.Dispose()
        'フォーカスを表すための四角を描く
        e.DrawFocusRectangle()
    End Sub
    ''' <summary>
    ''' Callback run by EnumWindows for each top-level window. Windows whose title is empty or
    ''' unreadable are skipped; every other title, visible window or not, is appended to
    ''' WindowListName and echoed to the console.
    ''' </summary>
    Public Shared Function EnumerateWindows(ByVal hWnd As IntPtr, ByVal lParam As Integer) _
    As Integer
        Dim objText As StringBuilder = New StringBuilder(4096)
        If GetWindowText(hWnd, objText, 4096) <> 0 Then
            Console.WriteLine(objText.ToString())
            frmList.WindowListName.Add(objText.ToString)
        End If
        ' Nonzero keeps the enumeration going, so every top-level window is visited.
        Return -1
    End Function

    ''' <summary>
    ''' Saves the lists whenever the form is disposed, so closing through the menu or the close
    ''' button both keep the current edits.
    ''' </summary>
    Private Sub frmList_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        '終了前の処理
        SettingSave()
    End Sub
    ''' <summary>
    ''' Writes both pattern lists and the window size to list.xml as version 2, the version that
    ''' kiru reads as regular expressions and whose process list it uses.
    ''' </summary>
    Private Sub SettingSave()
        Dim objSetting As New Settings
        ' For an empty list this declares an array with upper bound -1, which is a zero-length
        ' array, so CopyTo and the save still work when no patterns exist.
        Dim strTitleItems(lstProcessSearchList.Items.Count - 1) As String
        Dim strTaskItems(lstTaskSearchList.Items.Count - 1) As String

        lstProcessSearchList.Items.CopyTo(strTitleItems, 0)
        lstTaskSearchList.Items.CopyTo(strTaskItems, 0)
        objSetting.TitleNameList = strTitleItems
        objSetting.ProcessNameList = strTaskItems
        objSetting.WindowSize = New Point(Me.Width, Me.Height)
        objSetting.ListVersion = 2
        objSetting.SettingWrite()
    End Sub

    ''' <summary>
    ''' Restores the pattern lists and window size, then fills the source lists and the grid. The
    ''' order matters: the patterns are added before Listload so that the first paint of the source
    ''' lists can already highlight matches.
    ''' </summary>
    Private Sub frmList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim VerStr As String = My.Application.Info.Version.ToString
        Dim VerRe As String()
        VerRe = VerStr.Split("."c)
        Me.lblVer.Text = "Ver. " & VerRe(0) & "." & VerRe(1)
        ' The DrawItem handlers are attached here rather than with Handles, so both lists start
        ' using custom painting once the form has loaded.
        AddHandler lstProcessList.DrawItem, AddressOf lstProcessList_DrawItem
        AddHandler lstTaskList.DrawItem, AddressOf lstTaskList_DrawItem

        'リストの復元
        Dim objSetting As New Settings
        Dim SettingState As Settings = objSetting.SettingRead

        Dim strTitleItem As String
        Dim strTaskItem As String

        'ここでリストボックスへ追加の処理
        For Each strTitleItem In SettingState.TitleNameList
            lstProcessSearchList.Items.Add(strTitleItem)
        Next strTitleItem
        'ここでリストボックスへ追加の処理
        For Each strTaskItem In SettingState.ProcessNameList
            lstTaskSearchList.Items.Add(strTaskItem)
        Next strTaskItem

        Listload()

        ' The size is applied after the lists are filled, using the width and height that
        ' SettingSave stored as a Point.
        Me.Width = SettingState.WindowSize.X
        Me.Height = SettingState.WindowSize.Y

        grdRefresh()
    End Sub
    ''' <summary>
    ''' Rebuilds both source lists from the live system: window titles through EnumWindows, then
    ''' process names through Process.GetProcesses. The pattern lists are not touched, so reloading
    ''' only refreshes what can be matched.
    ''' </summary>
    Private Sub Listload()
        'タイトルの方
        '過去の検索データを消す
        WindowListName.Clear()

        'ウィンドウを検索し、WindowListNameに保存
        EnumWindows(AddressOf EnumerateWindows, 0)

        ' ウィンドウデータをリストボックスに追加
        Dim intCount As Integer
        lstProcessList.Items.Clear()
        For intCount = 0 To WindowListName.Count - 1
            lstProcessList.Items.Add(WindowListName(intCount))
        Next

        'ここからプロセスの方
        Dim plist As Process()
        plist = Process.GetProcesses()

        'リストボックスをクリア
        lstTaskList.Items.Clear()

        'リストボックスにプロセス名を追加する
        Dim p As Process
        For Each p In plist
            'データがない場合抜ける
            Try
                ' A process that exits or cannot report its name throws here; the empty Catch
                ' skips that entry and keeps the rest of the list.
                lstTaskList.Items.Add(p.ProcessName)
            Catch
            End Try
        Next
    End Sub

    Private Sub mnuProcessAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProcessAdd.Click
        ProcessAdd()
    End Sub
    Private Sub mnuMainLayerAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainLayerAdd.Click
        ProcessAdd()
    End Sub
    ''' <summary>
    ''' Asks for a new pattern in frmName and adds it to the list chosen by the dialog's radio
    ''' button. Cancelling, leaving the name empty, or typing an exact duplicate of an entry already
    ''' in that list ends the command without any change.
    ''' </summary>
    Private Sub ProcessAdd()
        Dim frmSmall As New frmName
        Dim strTextResult As String

        frmSmall.ShowDialog()

        If frmSmall.DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        If frmSmall.txtLayerName.Text = "" Then
            MsgBox("名前が入力されていません" & Chr(13) & Chr(10) & _
                   "追加は取り消されました", vbOKOnly)
            Exit Sub
        End If

        'もし「タイトル斬り」なら既存の名前ならだめ。ここでチェック
        If frmSmall.radProcess.Checked Then
            ' chkProcessExisting returns False when the name is already present, so False here
            ' means the name is a duplicate.
            If chkProcessExisting(frmSmall.txtLayerName.Text) = False Then
                MsgBox("そのIDは既存です" & Chr(13) & Chr(10) & _
                       "追加は取り消されました", vbOKOnly)
                Exit Sub
            End If
        Else
            If chkTaskExisting(frmSmall.txtLayerName.Text) = False Then
                MsgBox("そのIDは既存です" & Chr(13) & Chr(10) & _
                       "追加は取り消されました", vbOKOnly)
                Exit Sub
            End If
        End If
        '結果受け取った文字列とデータを加える
        strTextResult = frmSmall.txtLayerName.Text
        '順調なら、ここで追加される
        'まあ今発生しないから動くでしょう
        If frmSmall.radProcess.Checked Then
            ' The new entry goes in front of the current selection, or at the top when nothing is
            ' selected, and then becomes the selection.
            ProcessAddLayer(strTextResult, lstProcessSearchList.SelectedIndex)
            lstProcessList.Refresh()
        Else
            TaskAddLayer(strTextResult, lstTaskSearchList.SelectedIndex)
            lstTaskList.Refresh()
        End If

        grdRefresh()
    End Sub
    ''' <summary>
    ''' Inserts at intLocation, with -1 mapped to 0. For example, with index 2 selected the new name
    ''' takes index 2, the old item 2 moves to 3, and the new item is selected.
    ''' </summary>
    Public Sub ProcessAddLayer(ByVal strName As String, ByVal intLocation As Integer)
        If intLocation = -1 Then intLocation = 0
        lstProcessSearchList.Items.Insert(intLocation, strName)
        lstProcessSearchList.SelectedIndex = intLocation
    End Sub
    Private Sub mnuProcessChn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProcessChn.Click
        ProcessChange()
    End Sub
    Private Sub mnuMainLayerChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainLayerChange.Click
        ProcessChange()
    End Sub
    ''' <summary>
    ''' Edits the pattern in the selected grid row. The row's text is found in the matching list box
    ''' with SetListBox, the dialog opens prefilled, and the entry is replaced in place. If the user
    ''' switches the kind radio button, the entry is instead removed from its old list and inserted
    ''' into the other one.
    ''' </summary>
    Private Sub ProcessChange()
        Dim strTextSelected As String
        Dim strType As String = ""
        Dim strChange As String = ""
        ' The grid row gives column 0 as the pattern text and column 1 as the kind label, in the
        ' column order built by grdRefresh.
        If grdSearchList.SelectedRows.Count() = 1 Then
            strChange = CType(grdSearchList.SelectedCells(0).Value, String)
            strType = CType(grdSearchList.SelectedCells(1).Value, String)

            If strType = strWindowNameDisp Then
                ' SetListBox returns 0 when the text is not found, so a missing text selects the
                ' first entry rather than -1.
                lstProcessSearchList.SelectedIndex = SetListBox(lstProcessSearchList, strChange)
            Else
                lstTaskSearchList.SelectedIndex = SetListBox(lstTaskSearchList, strChange)
            End If
        Else
            MsgBox("一行だけ選択してください", vbOKOnly)
            Exit Sub
        End If

        If strType = strWindowNameDisp Then
            Dim frmSmall As New frmName
            Dim varSelected = lstProcessSearchList.SelectedIndex
            If varSelected = -1 Then Exit Sub

            strTextSelected = CType(lstProcessSearchList.Items(lstProcessSearchList.SelectedIndex), String)

            '現在の選択を持っていく
            frmSmall.txtLayerName.Text = CType(lstProcessSearchList.Items(varSelected), String)
            frmSmall.radProcess.Checked = True

            frmSmall.ShowDialog()
            If frmSmall.txtLayerName.Text = "" Then
                MsgBox("名前が入力されていません" & Chr(13) & Chr(10) & _
                       "追加は取り消されました", vbOKOnly)
                Exit Sub
            End If

            If frmSmall.DialogResult = DialogResult.Cancel Then
                Exit Sub
            End If

            If frmSmall.radProcess.Checked Then
                ' The duplicate check still includes the entry being edited, so confirming the
                ' same name unchanged is reported as existing and nothing changes.
                If chkProcessExisting(frmSmall.txtLayerName.Text) = False Then
                    MsgBox("そのIDは既存です" & Chr(13) & Chr(10) & _
                           "変更は取り消されました", vbOKOnly)
                    Exit Sub
                End If
                ProcessChnLayer(frmSmall.txtLayerName.Text, strTextSelected, varSelected)
                lstProcessList.Refresh()
            Else
                If chkTaskExisting(frmSmall.txtLayerName.Text) = False Then
                    MsgBox("そのIDは既存です" & Chr(13) & Chr(10) & _
                           "変更は取り消されました", vbOKOnly)
                    Exit Sub
                End If
                ' Moves the entry from window-title to process-name patterns: it is removed here
                ' and inserted at the current process-list selection, or at the top when none is
                ' selected.
                ProcessDelLayer(varSelected)
                TaskAddLayer(frmSmall.txtLayerName.Text, lstTaskSearchList.SelectedIndex)
                lstProcessList.Refresh()
                lstTaskList.Refresh()
            End If
            '変えるとタスク目になるので削除
            '削除後それを追加すればよい
        Else
            '同じことをプロセス用に
            Dim frmSmall As New frmName
            Dim varSelected = lstTaskSearchList.SelectedIndex
            If varSelected = -1 Then Exit Sub

            strTextSelected = CType(lstTaskSearchList.Items(lstTaskSearchList.SelectedIndex), String)

            '現在の選択を持っていく
            frmSmall.txtLayerName.Text = CType(lstTaskSearchList.Items(varSelected), String)
            frmSmall.radTask.Checked = True

            frmSmall.ShowDialog()

            If frmSmall.txtLayerName.Text = "" Then
                MsgBox("名前が入力されていません" & Chr(13) & Chr(10) & _
                       "追加は取り消されました", vbOKOnly)
                Exit Sub
            End If

            If frmSmall.DialogResult = DialogResult.Cancel Then
                Exit Sub
            End If
            'もし「プロセス斬り」なら既存の名前ならだめ。ここでチェック
            If frmSmall.radTask.Checked Then
                If chkTaskExisting(frmSmall.txtLayerName.Text) = False Then
                    MsgBox("そのIDは既存です" & Chr(13) & Chr(10) & _
                           "変更は取り消されました", vbOKOnly)
                    Exit Sub
                End If
                TaskChnLayer(frmSmall.txtLayerName.Text, strTextSelected, varSelected)
                lstTaskList.Refresh()
            Else
                If chkProcessExisting(frmSmall.txtLayerName.Text) = False Then
                    MsgBox("そのIDは既存です" & Chr(13) & Chr(10) & _
                           "変更は取り消されました", vbOKOnly)
                    Exit Sub
                End If
                ' Opposite move: the entry leaves the process-name list and is inserted into the
                ' window-title list at that list's selection, or at the top.
                TaskDelLayer(varSelected)
                ProcessAddLayer(frmSmall.txtLayerName.Text, lstProcessSearchList.SelectedIndex)
                lstProcessList.Refresh()
                lstTaskList.Refresh()
            End If
        End If
        grdRefresh()
    End Sub
    ''' <summary>
    ''' Replaces by removing and inserting at the same index, so the entry keeps its position and
    ''' stays selected.
    ''' </summary>
    Public Sub ProcessChnLayer(ByVal strName As String, ByVal strSelected As String, ByVal intSelected As Integer)

        lstProcessSearchList.Items.RemoveAt(intSelected)
        lstProcessSearchList.Items.Insert(intSelected, strName)
        lstProcessSearchList.SelectedIndex = intSelected
    End Sub

    Private Sub mnuProcessDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProcessDel.Click
        ProcessDelete()
    End Sub
    Private Sub mnuMainLayerDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainLayerDelete.Click
        ProcessDelete()
    End Sub
    ''' <summary>
    ''' Deletes the pattern in the selected grid row after a Yes/No confirmation. Afterwards the
    ''' first entry of that list is selected if any remain, and the grid is rebuilt whether or not
    ''' the deletion was confirmed.
    ''' </summary>
    Private Sub ProcessDelete()

        Dim varSelected As Object
        Dim strType As String = ""
        Dim strChange As String = ""

        If grdSearchList.SelectedRows.Count() = 1 Then
            strChange = CType(grdSearchList.SelectedCells(0).Value, String)
            strType = CType(grdSearchList.SelectedCells(1).Value, String)

            If strType = strWindowNameDisp Then
                lstProcessSearchList.SelectedIndex = SetListBox(lstProcessSearchList, strChange)
            Else
                lstTaskSearchList.SelectedIndex = SetListBox(lstTaskSearchList, strChange)
            End If
        Else
            MsgBox("一行だけ選択してください", vbOKOnly)
            Exit Sub
        End If


        If strType = strWindowNameDisp Then
            varSelected = lstProcessSearchList.SelectedIndex
            If varSelected = -1 Then Exit Sub

            If MsgBox(lstProcessSearchList.Items(CType(varSelected, Integer)) & "を消してもよろしいですか", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "確認") = MsgBoxResult.Yes Then
                ProcessDelLayer(CInt(varSelected))
            End If

            '0番目を選択させる
            If lstProcessSearchList.Items.Count <> 0 Then
                lstProcessSearchList.SelectedIndex = 0
            End If
            lstProcessList.Refresh()
        Else
            varSelected = lstTaskSearchList.SelectedIndex
            If varSelected = -1 Then Exit Sub

            If MsgBox(lstTaskSearchList.Items(CType(varSelected, Integer)) & "を消してもよろしいですか", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "確認") = MsgBoxResult.Yes Then
                TaskDelLayer(CInt(varSelected))
            End If
            '0番目を選択させる
            If lstTaskSearchList.Items.Count <> 0 Then
                lstTaskSearchList.SelectedIndex = 0
            End If
            lstTaskList.Refresh()
        End If
        grdRefresh()
    End Sub
    Public Sub ProcessDelLayer(ByVal intSelected As Integer)
        lstProcessSearchList.Items.RemoveAt(intSelected)
    End Sub
    Public Sub TaskAddLayer(ByVal strName As String, ByVal intLocation As Integer)
        If intLocation = -1 Then intLocation = 0
        lstTaskSearchList.Items.Insert(intLocation, strName)
        lstTaskSearchList.SelectedIndex = intLocation
    End Sub
    Public Sub TaskChnLayer(ByVal strName As String, ByVal strSelected As String, ByVal intSelected As Integer)

        lstTaskSearchList.Items.RemoveAt(intSelected)
        lstTaskSearchList.Items.Insert(intSelected, strName)
        lstTaskSearchList.SelectedIndex = intSelected
    End Sub
    Public Sub TaskDelLayer(ByVal intSelected As Integer)
        lstTaskSearchList.Items.RemoveAt(intSelected)
    End Sub
    ''' <summary>
    ''' Returns True when strCheck is not yet in the window-title list, using exact, case-sensitive
    ''' string equality, and False at the first equal entry.
    ''' </summary>
    Public Function chkProcessExisting(ByVal strCheck As String) As Boolean

        Dim strExisting As String
        Dim intSearchCount As Integer = 0

        chkProcessExisting = True
        For intSearchCount = 0 To lstProcessSearchList.Items.Count() - 1
            strExisting = CType(lstProcessSearchList.Items(intSearchCount), String)
            If strExisting = strCheck Then
                chkProcessExisting = False
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Same test against the process-name pattern list.
    ''' </summary>
    Public Function chkTaskExisting(ByVal strCheck As String) As Boolean
        Dim strExisting As String
        Dim intSearchCount As Integer = 0

        chkTaskExisting = True
        For intSearchCount = 0 To lstTaskSearchList.Items.Count() - 1
            strExisting = CType(lstTaskSearchList.Items(intSearchCount), String)
            If strExisting = strCheck Then
                chkTaskExisting = False
                Exit For
            End If
        Next
    End Function
    Private Sub mnuMenuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMenuEnd.Click
        Me.Close()
    End Sub
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Treats each window-title entry as a regular expression and returns True at the first one
    ''' that matches anywhere in the text. An entry that is not a valid pattern throws here and is
    ''' skipped, and an empty pattern list gives False.
    ''' </summary>
    Private Function FindProcessNames(ByVal strProcessName As String) As Boolean
        FindProcessNames = False
        For Each SearchName As Object In lstProcessSearchList.Items
            Try
                ' IsMatch is unanchored and case-sensitive by default: the pattern "pad" matches
                ' "Untitled - Notepad", but "note" does not.
                If Regex.IsMatch(strProcessName, SearchName) Then
                    FindProcessNames = True
                    Exit For
                End If
            Catch ex As Exception
            End Try
        Next
    End Function
    ''' <summary>
    ''' Same matching as FindProcessNames, against the process-name patterns.
    ''' </summary>
    Private Function FindTaskNames(ByVal strTaskName As String) As Boolean
        FindTaskNames = False
        For Each SearchName As Object In lstTaskSearchList.Items
            Try
                If Regex.IsMatch(strTaskName, SearchName) Then
                    FindTaskNames = True
                    Exit For
                End If
            Catch ex As Exception

            End Try
        Next
    End Function
    ''' <summary>
    ''' Adds the double-clicked window title as a new pattern, after the same duplicate check as the
    ''' dialog. The title is used verbatim, so any regex characters in it, such as parentheses, act
    ''' as pattern syntax when highlighting.
    ''' </summary>
    Private Sub lstProcessList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProcessList.DoubleClick
        Dim strTextResult As String
        strTextResult = CType(lstProcessList.SelectedItem, String)
        If strTextResult = "" Then Exit Sub

        If chkProcessExisting(strTextResult) = False Then
            MsgBox("そのIDは既存です" & Chr(13) & Chr(10) & _
                   "追加は取り消されました", vbOKOnly)
            Exit Sub
        End If

        '順調なら、ここで追加される
        'まあ今発生しないから動くでしょう
        ProcessAddLayer(strTextResult, lstProcessSearchList.SelectedIndex)
        lstProcessList.Refresh()

        grdRefresh()
    End Sub
    ''' <summary>
    ''' Adds the double-clicked process name as a process-name pattern, following the same rules as
    ''' the window-title version.
    ''' </summary>
    Private Sub lstTaskList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTaskList.DoubleClick

        Dim strTextResult As String
        strTextResult = CType(lstTaskList.SelectedItem, String)
        If strTextResult = "" Then Exit Sub

        If chkTaskExisting(strTextResult) = False Then
            MsgBox("そのIDは既存です" & Chr(13) & Chr(10) & _
                   "追加は取り消されました", vbOKOnly)
            Exit Sub
        End If

        '順調なら、ここで追加される
        'まあ今発生しないから動くでしょう
        TaskAddLayer(strTextResult, lstTaskSearchList.SelectedIndex)
        lstTaskList.Refresh()
        grdRefresh()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch using a new two-column table, with window-title patterns
    ''' first and process-name patterns after them. Each row holds the pattern and its kind label,
    ''' which the change and delete commands read back to find the list.
    ''' </summary>
    Private Sub grdRefresh()

        Dim rowSearchList As DataRow

        Dim tblSearchListAll As New DataTable
        tblSearchListAll.Columns.Add(New DataColumn("斬る対象", GetType(String)))
        tblSearchListAll.Columns.Add(New DataColumn("斬り方", GetType(String)))

        Dim intCount As Integer = 0

        For intCount = 0 To lstProcessSearchList.Items.Count() - 1
            rowSearchList = tblSearchListAll.NewRow()
            rowSearchList(0) = lstProcessSearchList.Items(intCount)
            rowSearchList(1) = strWindowNameDisp
            tblSearchListAll.Rows.Add(rowSearchList)
        Next
        For intCount = 0 To lstTaskSearchList.Items.Count() - 1
            rowSearchList = tblSearchListAll.NewRow()
            rowSearchList(0) = lstTaskSearchList.Items(intCount)
            rowSearchList(1) = strTaskNameDisp
            tblSearchListAll.Rows.Add(rowSearchList)
        Next

        Dim viewSearchListAll As New DataView(tblSearchListAll)
        grdSearchList.DataSource = viewSearchListAll

    End Sub
    ''' <summary>
    ''' Returns the index of the first item equal to strID, or 0 when there is none. With items "a"
    ''' and "b", "b" gives 1 and "z" gives 0, which cannot be told apart from a match on the first
    ''' item.
    ''' </summary>
    Private Function SetListBox(ByVal lstObject As ListBox, ByVal strID As String) As Integer

        Dim intCount As Integer = 0
        Dim objItem As Object
        Dim boolExisting As Boolean = False

        For Each objItem In lstObject.Items
            If objItem = strID Then
                boolExisting = True
                Exit For
            End If
            intCount += 1
        Next
        If boolExisting Then
            SetListBox = intCount
        Else
            SetListBox = 0
        End If
    End Function
    ''' <summary>
    ''' Saves first, so that the kiru.exe started here reads the current lists; the file name is
    ''' relative and so resolves against the current working directory.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim kiirun As String = "kiru.exe"
        SettingSave()
        If System.IO.File.Exists(kiirun) = True Then
            Process.Start(kiirun)
        Else
            MsgBox("kiru.exeが見つかりませんでした")
        End If
    End Sub

    ''' <summary>
    ''' Re-enumerates windows and processes on request; the patterns and the grid stay as they are.
    ''' </summary>
    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        Listload()
    End Sub
End Class
