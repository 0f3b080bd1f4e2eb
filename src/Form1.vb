''' <summary>
''' A text editor for a set of Shift_JIS message files under the textdata folder, and it refuses to
''' start unless a companion executable sits in the working directory. Picking an item in sentaku
''' loads the matching file into henshu. The save button or menu writes henshu back to the same
''' file. The enabled state of save doubles as the unsaved-changes flag: henshu_TextChanged turns it
''' on, a load or successful save turns it off, and both exit paths read it to decide whether to ask
''' before quitting.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The path is relative, so it is resolved against the current working directory rather
        ' than the folder of this program. If the file is missing, End stops the program before
        ' the form is used.
        If System.IO.File.Exists("Ikusei Game.exe") = False Then
            MessageBox.Show("このアプリケーションは単体では動作しません。", "メッセージエディタ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
    End Sub

    ''' <summary>
    ''' The discard-changes menu item shares this handler, so discarding simply reloads the selected
    ''' file from disk over whatever is in henshu.
    ''' </summary>
    Private Sub sentaku_SelectedIndexChanged(sender As Object, e As EventArgs) Handles sentaku.SelectedIndexChanged, 変更の破棄ToolStripMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Each index maps to one file, so the branch order must follow the order of items in
            ' sentaku. For example, index 3 loads textdata\house.txt and index 11 loads
            ' textdata\clear.txt. Any other index, such as -1 with nothing selected, loads
            ' nothing, but the flags below are still cleared.
            If sentaku.SelectedIndex = 0 Then
                Dim reader As System.IO.StreamReader
                ' The file is read as Shift_JIS, and save_Click writes it with the same encoding,
                ' so a load and save round-trip does not change the encoding.
                reader = New System.IO.StreamReader("textdata\sentence1.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 1 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\choice.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 2 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\soto.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 3 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\house.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 4 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\game.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 5 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\study.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 6 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\training.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 7 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\business1.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 8 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\business2.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 9 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\gameover.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 10 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\gameover2.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            ElseIf sentaku.SelectedIndex = 11 Then
                Dim reader As System.IO.StreamReader
                reader = New System.IO.StreamReader("textdata\clear.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                henshu.Text = reader.ReadToEnd()
                henshu.ReadOnly = False
                reader.Close()
            End If
            ' Setting henshu.Text above raised TextChanged, which turned save on. These lines must
            ' come after the load to turn it off again, or a freshly loaded file would look
            ' unsaved.
            save.Enabled = False
            保存ToolStripMenuItem.Enabled = False
            変更の破棄ToolStripMenuItem.Enabled = False
        Catch ex As Exception
            ' Any exception lands here, not only a missing file. The editor is emptied and made
            ' read-only so nothing can be typed for a file that did not load. Emptying it raises
            ' TextChanged, so saving is turned off again, or the empty text could overwrite the file.
            MessageBox.Show("育成ゲームのファイルが欠落しています。" & vbCrLf & "お手数ですが育成ゲームを再インストール後に、ソフトウェアを起動してください。", "メッセージエディタ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            henshu.Text = ""
            henshu.ReadOnly = True
            save.Enabled = False
            保存ToolStripMenuItem.Enabled = False
        End Try
        ' This runs after both the success and failure paths, so the wait cursor set at the start
        ' is always cleared.
        Cursor = Cursors.Default
    End Sub

    Private Sub henshu_TextChanged(sender As Object, e As EventArgs) Handles henshu.TextChanged
        ' Any change to the text counts as an edit, including changes made by code, which is why
        ' the loader resets these flags afterward.
        save.Enabled = True
        保存ToolStripMenuItem.Enabled = True
        変更の破棄ToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' The save button and the save menu item share this handler. The file written is chosen from
    ''' the current sentaku index, not from the file that was loaded.
    ''' </summary>
    Private Sub save_Click(sender As Object, e As EventArgs) Handles save.Click, 保存ToolStripMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor
            ' The same index-to-file mapping as the loader is used, so index 0 writes
            ' textdata\sentence1.txt and index 10 writes textdata\gameover2.txt. The two lists
            ' must be kept in step.
            If sentaku.SelectedIndex = 0 Then
                ' The False argument overwrites the file instead of appending, so the file on disk
                ' becomes exactly the current text of henshu.
                Dim sw As New System.IO.StreamWriter("textdata\sentence1.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 1 Then
                Dim sw As New System.IO.StreamWriter("textdata\choice.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 2 Then
                Dim sw As New System.IO.StreamWriter("textdata\soto.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 3 Then
                Dim sw As New System.IO.StreamWriter("textdata\house.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 4 Then
                Dim sw As New System.IO.StreamWriter("textdata\game.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 5 Then
                Dim sw As New System.IO.StreamWriter("textdata\study.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 6 Then
                Dim sw As New System.IO.StreamWriter("textdata\training.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 7 Then
                Dim sw As New System.IO.StreamWriter("textdata\business1.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 8 Then
                Dim sw As New System.IO.StreamWriter("textdata\business2.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 9 Then
                Dim sw As New System.IO.StreamWriter("textdata\gameover.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 10 Then
                Dim sw As New System.IO.StreamWriter("textdata\gameover2.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            ElseIf sentaku.SelectedIndex = 11 Then
                Dim sw As New System.IO.StreamWriter("textdata\clear.txt", False, _
    System.Text.Encoding.GetEncoding("shift_jis"))
                ' 文字列を書き込む
                sw.Write(henshu.Text)
                ' 閉じる
                sw.Close()
            End If
            ' The flags are cleared only after the write, so a failed save skips these lines and
            ' leaves save enabled. The exit prompts will then still warn about unsaved work.
            save.Enabled = False
            保存ToolStripMenuItem.Enabled = False
            変更の破棄ToolStripMenuItem.Enabled = False
        Catch ex As Exception
            ' The message says that saving failed. The text stays in henshu, so the user can try
            ' again.
            MessageBox.Show("保存に失敗しました。", "メッセージエディタ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Quits from the menu. If there are unsaved edits, the user is asked to confirm, and answering
    ''' No leaves the editor open.
    ''' </summary>
    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        ' save.Enabled being True means there have been edits since the last load or successful
        ' save.
        If save.Enabled = True Then
            ' End stops the program at once rather than closing the form, so the FormClosing
            ' prompt below is not shown a second time.
            If MessageBox.Show("保存されていない項目があります。" & vbCrLf & "終了しますか？", "メッセージエディタ", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                End
            End If
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Covers closing the window directly. When there are no unsaved edits, nothing is done and the
    ''' form closes normally.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If save.Enabled = True Then
            If MessageBox.Show("保存されていない項目があります。" & vbCrLf & "終了しますか？", "メッセージエディタ", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                End
            Else
                ' Answering No cancels the close, which keeps the window and its unsaved text
                ' open.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ヘルプToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ヘルプToolStripMenuItem1.Click
        Try
            ' Starting a .txt file opens it in whatever program the system associates with text
            ' files. The relative name is looked up in the working directory, and any exception is
            ' reported as the file being missing.
            System.Diagnostics.Process.Start("Message editor for Read Me.txt")
        Catch ex As System.Exception
            MessageBox.Show("""Message editor for Read Me.txt""が欠落しています。", "メッセージエディタ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a fixed about box with the program's version and developer text.
    ''' </summary>
    Private Sub バージョン情報AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報AToolStripMenuItem.Click
        MessageBox.Show("メッセージエディタ：Version 1.0.0 " & vbCrLf & "開発者：見本工房 ", "バージョン情報", MessageBoxButtons.OK)
    End Sub
End Class
