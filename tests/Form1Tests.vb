<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test shows Form1 as the program does, with the current folder set to a fresh copy of the
''' stand-in game folder (stubs/game).
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Scene files are compared as Shift-JIS, so each expected text is decoded exactly as the
    ''' editor is expected to read and write it.
    ''' </summary>
    Private Shared ReadOnly ShiftJis As Encoding = Encoding.GetEncoding("shift_jis")
    ''' <summary>
    ''' The order must match the items of sentaku: selecting index i is expected to load Files(i),
    ''' which the first test checks for every entry.
    ''' </summary>
    Private Shared ReadOnly Files As String() = {"sentence1.txt", "choice.txt", "soto.txt", "house.txt", "game.txt", "study.txt", "training.txt", "business1.txt", "business2.txt", "gameover.txt", "gameover2.txt", "clear.txt"}
    Private ReadOnly startFolder As String = Environment.CurrentDirectory
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own random temporary
    ''' folder and cannot see another test's edits.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The form is only shown at the end of the constructor, after the current directory points at
    ''' the copy, so the relative textdata paths resolve inside it.
    ''' </summary>
    Private ReadOnly form As New Form1()

    Public Sub New()
        Dim game As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "game")
        Directory.CreateDirectory(Path.Combine(folder, "textdata"))
        For Each file As String In Directory.GetFiles(game, "*", SearchOption.AllDirectories)
            ' The substring keeps the leading separator and the relative path, so
            ' "<game>/textdata/house.txt" becomes folder & "/textdata/house.txt"; only textdata is
            ' created beforehand, so files must sit directly in game or in textdata.
            System.IO.File.Copy(file, folder & file.Substring(game.Length))
        Next
        Environment.CurrentDirectory = folder
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' With saving disabled, Close should not stop on the unsaved-edits question that the
        ' closing test shows.
        form.save.Enabled = False
        form.Close()
        ' The directory is restored first so the folder is no longer current when it is deleted
        ' recursively.
        Environment.CurrentDirectory = startFolder
        Directory.Delete(folder, True)
    End Sub

    Private Shared Function ScenePath(index As Integer) As String
        Return Path.Combine("textdata", Files(index))
    End Function

    Private Shared Function ReadScene(index As Integer) As String
        Return System.IO.File.ReadAllText(ScenePath(index), ShiftJis)
    End Function

    ''' <summary>
    ''' The button and both menu items must always agree, because saving and discarding are offered
    ''' together.
    ''' </summary>
    Private Sub AssertSaveEnabled(enabled As Boolean)
        Assert.Equal(enabled, form.save.Enabled)
        Assert.Equal(enabled, form.保存ToolStripMenuItem.Enabled)
        Assert.Equal(enabled, form.変更の破棄ToolStripMenuItem.Enabled)
    End Sub

    ''' <summary>Runs the action, answers the first dialog it shows and returns that dialog's caption.</summary>
    Private Function Answer(result As DialogResult, action As Action) As String
        Dim caption As String = Nothing
        ' This WinForms timer ticks on the UI thread, and the modal dialog's message loop keeps
        ' pumping it while action() is blocked; it polls every 100 ms.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms
                                       ' Any open form other than the main one is taken as the
                                       ' dialog, and stopping first keeps a later tick from
                                       ' answering a second dialog.
                                       If dialog IsNot form Then
                                           timer.Stop()
                                           caption = dialog.Text
                                           ' Setting DialogResult closes the modal dialog and
                                           ' returns result to its caller; if no dialog appears,
                                           ' caption stays Nothing.
                                           dialog.DialogResult = result
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return caption
    End Function

    <Fact>
    Public Sub ChoosingASceneLoadsItsOwnFile()
        For index As Integer = 0 To Files.Length - 1
            ' The selection change is handled synchronously, so the text is already loaded when it
            ' is checked.
            form.sentaku.SelectedIndex = index
            Assert.Equal(ReadScene(index), form.henshu.Text)
            Assert.False(form.henshu.ReadOnly)
            AssertSaveEnabled(False)
        Next
    End Sub

    <Fact>
    Public Sub TypingEnablesSaving()
        form.sentaku.SelectedIndex = 1
        ' Inserting at the caret stands for typing and should mark the text as changed.
        form.henshu.SelectedText = "あ"
        AssertSaveEnabled(True)
    End Sub

    <Fact>
    Public Sub SavingWritesTheTextBackInShiftJis()
        form.sentaku.SelectedIndex = 3
        form.henshu.Text = "家の中で本を読みました。"
        form.save.PerformClick()
        ' The bytes must match exactly, so no byte-order mark or extra newline may be written.
        Assert.Equal(ShiftJis.GetBytes("家の中で本を読みました。"), System.IO.File.ReadAllBytes(ScenePath(3)))
        AssertSaveEnabled(False)
    End Sub

    <Fact>
    Public Sub DiscardingRereadsTheFile()
        form.sentaku.SelectedIndex = 5
        form.henshu.Text = "書きかけ"
        form.変更の破棄ToolStripMenuItem.PerformClick()
        Assert.Equal(ReadScene(5), form.henshu.Text)
        AssertSaveEnabled(False)
    End Sub

    <Fact>
    Public Sub AMissingFileShowsTheErrorAndLocksTheEditor()
        form.sentaku.SelectedIndex = 0
        ' The file is deleted only after scene 0 is loaded, so it is the switch to scene 2 that
        ' meets the missing file.
        System.IO.File.Delete(ScenePath(2))
        Assert.Equal("メッセージエディタ", Answer(DialogResult.OK, Sub() form.sentaku.SelectedIndex = 2))
        Assert.Equal("", form.henshu.Text)
        Assert.True(form.henshu.ReadOnly)
        form.save.PerformClick()
        ' Saving while locked must not create the missing file.
        Assert.False(System.IO.File.Exists(ScenePath(2)))
    End Sub

    <Fact>
    Public Sub AFailedSaveShowsTheErrorAndKeepsTheEdits()
        form.sentaku.SelectedIndex = 7
        form.henshu.Text = "書きかけ"
        ' A folder in the file's place cannot be written, even by root.
        System.IO.File.Delete(ScenePath(7))
        Directory.CreateDirectory(ScenePath(7))
        Assert.Equal("メッセージエディタ", Answer(DialogResult.OK, Sub() form.保存ToolStripMenuItem.PerformClick()))
        ' Saving stays enabled after a failure because the edits were not written.
        AssertSaveEnabled(True)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedEditsAsksAndNoKeepsTheWindow()
        form.sentaku.SelectedIndex = 9
        form.henshu.Text = "書きかけ"
        Assert.Equal("メッセージエディタ", Answer(DialogResult.No, AddressOf form.Close))
        ' Answering No must cancel the close and keep the window open.
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub VersionShowsItsDialog()
        Assert.Equal("バージョン情報", Answer(DialogResult.OK, Sub() form.バージョン情報AToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub HelpWithoutTheReadMeReportsItMissing()
        Assert.Equal("メッセージエディタ", Answer(DialogResult.OK, Sub() form.ヘルプToolStripMenuItem1.PerformClick()))
    End Sub
End Class
