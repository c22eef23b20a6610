' Startup reads two stored paths from the per-user VB settings store and settles the data folder.
' If no data folder is stored, it reuses one under the first path, or else creates one at the root
' that rootDrive picks, and saves the choice. RootFolderAssignSub then checks that the folder's
' drive is ready and that the folder exists, letting the user pick another folder or ending the
' program. The database file path is built only after the folder is final, because each step may
' replace IDPasswordFolder. A second launch only shows a message.
Imports System.IO
Imports TALNOREL_ClassLibrary
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup


            'データフォルダの存在をチェックし、なかったら作成する
            mdメイン.TALNOREL_Path = GetSetting("TALNOREL_Diary.NP", "Startup", "PATH")
            ' GetSetting returns "" when the key was never saved, which is what the empty check
            ' below tests for.
            mdメイン.IDPasswordFolder = GetSetting("BelneRix.NP", "Startup", "PATH")

            'TALNOREL_Pathレジストリ取得し、存在していればそのドライブ割り当て
            mdメイン.RegistryGetSub()

            ' A stored value is taken as it is, even if the folder has since gone;
            ' RootFolderAssignSub deals with that case.
            If mdメイン.IDPasswordFolder = "" Then
                '現在有効なドライブに存在するならそれを使用
                mdメイン.IDPasswordFolder = mdメイン.TALNOREL_Path & "\IDPasswordFolderNP\"
                If Directory.Exists(mdメイン.IDPasswordFolder) Then
                    ' The path is saved only when the folder already exists, so later runs skip
                    ' this whole branch.
                    SaveSetting("BelneRix.NP", "Startup", "PATH", mdメイン.IDPasswordFolder)
                Else
                    'rootDriveが返すドライブに作成
                    mdメイン.IDPasswordFolder = rootDrive() & "IDPasswordFolderNX\"
                    SaveSetting("BelneRix.NP", "Startup", "PATH", mdメイン.IDPasswordFolder)
                    If Not Directory.Exists(mdメイン.IDPasswordFolder) Then
                        Directory.CreateDirectory(mdメイン.IDPasswordFolder)
                    End If

                End If
            End If

            ' This must run after the folder is chosen, because it may swap in a folder the user
            ' picks or end the process.
            RootFolderAssignSub()

            'Archive属性を解除する
            If Directory.Exists(mdメイン.IDPasswordFolder) Then
                mdメイン.FileAttrResetSub(mdメイン.IDPasswordFolder)
            End If

            ' For example, "D:\IDPasswordFolderNX\" plus the file name gives
            ' "D:\IDPasswordFolderNX\IDPasswordFileNP.mdb".
            mdメイン.IDPasswordFile = mdメイン.IDPasswordFolder & "IDPasswordFileNP.mdb"

            SaveSetting("BelneRix.NP", "Startup", "App_Path", System.Windows.Forms.Application.StartupPath)

            ' The default Form1 instance has these controls hidden before it is first shown.
            Form1.Panel1.Visible = False
            Form1.SplitContainer1.Visible = False
        End Sub

        ''' <summary>
        ''' Raised in the running instance when the app is single-instance and launched again;
        ''' nothing else is done.
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(sender As Object, e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            MsgBox("既に起動されています。２重起動はできません", MsgBoxStyle.Information, Application.Info.AssemblyName)

        End Sub

        Public Function rootDrive() As String
            ' Drive D is used only when it exists and is ready. Otherwise the root of the start
            ' folder is used, such as "C:\", which already ends in "\".
            Dim driveInfo As System.IO.DriveInfo = Nothing
            Try
                ' "D" is a valid drive name even when no such drive exists; the drive is then
                ' reported as not ready.
                driveInfo = New System.IO.DriveInfo("D")
            Catch ex As ArgumentException
            End Try
            ' IsReady is also False for a removable drive with no media.
            If driveInfo IsNot Nothing AndAlso driveInfo.IsReady Then
                Return "D:\"
            Else
                ' For example, a start folder of "C:\Apps\Tool" returns "C:\".
                Return System.IO.Path.GetPathRoot(System.Windows.Forms.Application.StartupPath)
            End If

        End Function

        ''' <summary>
        ''' Checks the drive first, then the folder. End stops the process at once, so nothing after
        ''' this call runs in those cases.
        ''' </summary>
        Private Sub RootFolderAssignSub()


            'ルートフォルダがあるはずの割り当てドライブへのアクセスに失敗した場合に対応
            Try
                ' GetDriveInfo uses the root of the path, so "D:\Data\" gives drive D.
                Dim driveInfo As System.IO.DriveInfo = My.Computer.FileSystem.GetDriveInfo(mdメイン.IDPasswordFolder)
                Dim message As String

                If Not driveInfo.IsReady Then
                    'あるはずのRootFolderのドライブにアクセスできない場合
                    'ユーザーが管理する媒体への保存につき、手動でドライブを抜き差しする等の事態が想定されるため、
                    '取り外されていることを（失敗したイベントの）原因として単純に決めつけることはできない
                    'エラーログへの記録は行えないため警告を表示して、選択肢による２択とする
                    message = "ルートフォルダがあるドライブ（" & Left(driveInfo.ToString, 2) & "）が利用可能な状態ではありません" & vbCrLf & vbCrLf
                    ' Left(...,2) of the drive's text gives a label such as "D:".
                    message &= "他のフォルダをルートフォルダとして割り当てる場合は「はい」、" & vbCrLf
                    message &= "起動を中止する場合は「いいえ」をクリックして下さい。"

                    Select Case MsgBox(message, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Application.Info.AssemblyName)
                        Case MsgBoxResult.No
                            'ユーザーの意思による起動中止（起動中止）
                            End
                        Case MsgBoxResult.Yes
                            'ユーザーの意思によりルートフォルダの再指定が行われる
                            Using fbd As New FolderBrowserDialog
                                fbd.RootFolder = Environment.SpecialFolder.MyComputer
                                fbd.ShowNewFolderButton = True
                                fbd.Description = "ルートフォルダとして割り当てるフォルダを指定して下さい"
                                ' Cancelling the picker ends startup; a chosen folder gets "\"
                                ' appended and is saved for later runs.
                                If fbd.ShowDialog() = DialogResult.OK Then
                                    mdメイン.IDPasswordFolder = fbd.SelectedPath & "\"
                                    SaveSetting("BelneRix.NP", "Startup", "PATH", mdメイン.IDPasswordFolder)
                                Else
                                    End
                                End If
                            End Using
                    End Select
                ElseIf Not Directory.Exists(mdメイン.IDPasswordFolder) Then
                    'レジストリに保存されていたルートフォルダ名が現在のフォルダ名と異なる場合
                    'ルートフォルダがあるドライブへの割り当てには成功している事からユーザーのフォルダ名の誤認やフォルダ消失等が原因として想定できるため、フォルダ消失を理由に事前に削除をしている場合でも誤判定になることは無い
                    '従ってルートフォルダの復旧作業が行われることを前提として警告を表示する
                    'Descriptionの②項目は、ユーザーが自らルートフォルダを削除することは想定していない
                    message = Left(driveInfo.ToString, 2) & "ドライブにルートフォルダが存在しません。" & vbCrLf & vbCrLf
                    message &= "現在のフォルダ名で新しくルートフォルダを作成する場合は「はい」、" & vbCrLf
                    message &= "他のフォルダをルートフォルダとして割り当てる場合は「いいえ」、" & vbCrLf
                    message &= "起動を中止する場合は「キャンセル」をクリックして下さい。"

                    ' Yes matches no Case, so the stored folder is kept and startup simply
                    ' continues.
                    Select Case MsgBox(message, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Application.Info.AssemblyName)
                        Case MsgBoxResult.Cancel
                            'ユーザーの意思による起動中止（起動中止）
                            End
                        Case MsgBoxResult.No
                            'ユーザーの意思によりルートフォルダの再指定が行われる
                            Using fbd As New FolderBrowserDialog
                                fbd.RootFolder = Environment.SpecialFolder.MyComputer
                                fbd.ShowNewFolderButton = True
                                fbd.Description = "ルートフォルダとして割り当てるフォルダを指定して下さい"
                                If fbd.ShowDialog() = DialogResult.OK Then
                                    mdメイン.IDPasswordFolder = fbd.SelectedPath & "\"
                                    SaveSetting("BelneRix.NP", "Startup", "PATH", mdメイン.IDPasswordFolder)
                                Else
                                    End
                                End If
                            End Using
                    End Select
                End If
                '現在あるはずのドライブにあるはずのルートフォルダが存在しない場合
                '言い換えればRootIDが設定されていない場合
                '新たに再指定するかどうか、を問い、ユーザーの選択肢に応じて保存すべきルートフォルダの指定を行う


            Catch ex As Exception
                '起動を中止する
                Dim message As String
                ' Any exception from the drive checks or the dialogs lands here and ends the
                ' program.
                message = "データ用のルートフォルダを割り当てることができませんでした。起動を中止します 。"
                MsgBox(message, MsgBoxStyle.Exclamation, Application.Info.AssemblyName)
                End
            End Try
        End Sub

    End Class
End Namespace
