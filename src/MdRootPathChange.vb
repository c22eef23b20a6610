' Copies everything under one root folder into another after asking the user to confirm, checking
' free space on the destination drive and showing progress. RootPathChange runs the dialogs and
' the space check, using GetDirectorySize to total the source tree. It then calls
' directoryCopySub, which recurses through the tree. It returns True only after the whole copy
' finishes, and the source folder is left in place.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Data.OleDb

Module MdRootPathChange
    ''' <summary>
    ''' Returns False when the user declines or cancels, when space is short, or when the copy
    ''' throws. lbl only shows a progress message, which is cleared after either copy outcome.
    ''' </summary>
    Public Function RootPathChange(ByRef sourceFolder As String, ByRef destFolder As String, ByRef lbl As Label) As Boolean


        If MsgBox("ルートフォルダの変更が指定されました。" & vbCrLf & vbCrLf _
                  & "このまま続行すると、" & vbCrLf _
                  & "現在のルートフォルダ " & sourceFolder & " に含まれる全てのデータを、" & vbCrLf _
                  & "新しいルートフォルダ " & destFolder & " にコピーします。" & vbCrLf _
                  & vbCrLf & "このまま続行してもよろしいですか？", MsgBoxStyle.Information Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.No Then  'フォルダ変更の確認を行なう
            Return False
        End If

        MsgBox("他の徒然シリーズが起動中の場合は停止して下さい｡ ", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)    'ユーザーへ通知

        If MsgBox("容量が十分か否かチェックします", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Return False '中止の場合は、関数を抜ける
        End If

        Dim DestDrv As New DriveInfo(destFolder)    '参照先のドライブ
        ' Free space and source size are compared in whole kilobytes, truncated by Int; for
        ' example, 5,000 bytes free and a 4,100-byte source both give 4, so the check passes.
        Dim SourceInfo As New DirectoryInfo(sourceFolder)  'コピー元のディレクトリオブジェクト生成

        '新しいルートと現在のドライブ割当状況を確認
        If Int(DestDrv.AvailableFreeSpace / 1024) < Int(GetDirectorySize(SourceInfo) / 1024) Then
            MsgBox("新しいルートフォルダを作成するための十分な空き容量がありません。処理を中断します", _
                   MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, _
                   My.Application.Info.ProductName)
            Return False
        End If

        MsgBox("ＯＫボタンを押すと、ルートフォルダの変更処理を開始します｡ ", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)    'ユーザーへ通知
        lbl.Text = "ルートフォルダを変更しています。暫くお待ち下さい。"
        ' DoEvents lets the label repaint before the copy blocks the UI thread.
        Application.DoEvents()

        Cursor.Current = Cursors.WaitCursor

        Try
            ' If the copy throws partway, the function returns False and the files already copied
            ' stay in the destination.
            directoryCopySub(sourceFolder, destFolder)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            lbl.Text = ""
            MsgBox("新ルートフォルダへのコピー中に異常が発生しました（" & Err.Number & "）。処理を中断します｡", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)    'ユーザーへ通知
            Return False
        End Try

        Cursor.Current = Cursors.Default
        lbl.Text = ""
        Dim ans As String = "ルートフォルダの変更処理が正常に終了しました｡ " & vbCrLf
        ans = ans & "これからは " & destFolder & " をルートフォルダとして利用します。" & vbCrLf & vbCrLf
        ans = ans & "徒然IDKeeper.NXが自動的に閉じられますので、利用を続ける場合は再起動して下さい。"
        MsgBox(ans, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)    'ユーザーへ通知

        Return True

    End Function


    '指定されたディレクトリの容量（直下ファイルとサブディレクトリ内のファイルサイズの和）を取得する
    Function GetDirectorySize(ByVal dirInfo As DirectoryInfo) As Long

        ' The recursion adds file lengths at every depth, so an empty tree gives 0.
        Dim size As Long = 0

        'ディレクトリ直下のすべてのファイルのファイルサイズを合計する
        For Each f As FileInfo In dirInfo.GetFiles()
            size = size + f.Length
        Next

        'さらにサブディレクトリ内のファイルサイズを合計する
        For Each d As DirectoryInfo In dirInfo.GetDirectories()
            size = size + GetDirectorySize(d)
        Next

        Return size
    End Function

    'ディレクトリをコピーする
    Public Sub directoryCopySub(ByVal sourceDirName As String, ByVal destDirName As String)
        'コピー先のディレクトリがないときは作成する
        If Not Directory.Exists(destDirName) Then
            ' Attributes are copied from the source only when the destination folder is new; an
            ' existing folder keeps its own.
            Directory.CreateDirectory(destDirName)
            'コピー先のディレクトリに、コピー元の属性をコピーする
            File.SetAttributes(destDirName, File.GetAttributes(sourceDirName))
        End If

        ' Appending the separator lets names be joined by plain concatenation: "D:\New" becomes
        ' "D:\New\" before "a.txt" is added.
        If destDirName(destDirName.Length - 1) <> Path.DirectorySeparatorChar Then
            'コピー先のディレクトリ名の末尾に"\"をつける
            destDirName = destDirName + Path.DirectorySeparatorChar
        End If

        'コピー元のディレクトリにあるファイルをコピー
        Dim fs As String()
        fs = Directory.GetFiles(sourceDirName)
        Dim f As String
        For Each f In fs
            ' Passing True overwrites files that already exist at the destination.
            File.Copy(f, destDirName + Path.GetFileName(f), True)
        Next f

        'コピー元のディレクトリにあるサブディレクトリについて、再帰的に処理
        Dim dirs As String()
        dirs = Directory.GetDirectories(sourceDirName)
        Dim dir As String
        For Each dir In dirs
            ' Each subdirectory is copied under the same name inside the destination and is
            ' created on the way down.
            directoryCopySub(dir, destDirName + Path.GetFileName(dir))
        Next dir

    End Sub


End Module
