' Lets the user pick a backup data file from the user data folder and returns its name through the
' public strSelectedBackupFileName field. Load lists matching files newest first and Shown
' preselects the top entry. OK or a double-click rebuilds the file name from the one character
' shown in the chosen entry. Cancel, or finding no backups, leaves the field empty, which callers
' can read as no selection.
Option Explicit On
Option Strict On

Imports System.IO

Public Class SelectBackupFile
    '
    ' Public variable
    '
    Public strSelectedBackupFileName As String
    '
    ' Local constants
    '
    Private Const ALERT_NO_BACKUP_FILES_AVAILABLE As String = "No valid backup app data files available."

    Private Sub SelectBackupFile_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The ? wildcard holds the place of the single-character backup identifier between prefix
        ' and extension.
        Dim strBackupFilePattern As String = _
            String.Format("slm-backup{0}.xml", _
                          "?")
        Dim filterListFileInfo As FileInfo()
        filterListFileInfo = _
            (New DirectoryInfo(gstrUserDataFolder)) _
                .GetFiles(strBackupFilePattern, _
                          SearchOption.TopDirectoryOnly)
        Dim sortedBackupFiles As IOrderedEnumerable(Of FileInfo) = _
            From BackupFile In filterListFileInfo _
            Order By BackupFile.LastWriteTime Descending
        If sortedBackupFiles.Count > 0 Then
            For Each intFile As FileInfo In sortedBackupFiles
                ' A file whose details cannot be read is left out of the list instead of stopping
                ' the load.
                Try
                    Dim backupFileInfo As FileInfo
                    backupFileInfo = My.Computer.FileSystem.GetFileInfo(intFile.FullName)
                    ' The 10-character prefix slm-backup puts the identifier at position 11, so
                    ' slm-backup3.xml is listed as Backup 3: followed by its save time.
                    lstBackupFiles.Items.Add("Backup " & Mid(intFile.Name, 11, 1) & ": " & backupFileInfo.LastWriteTime)
                Catch ex As Exception
                    '
                    ' Do nothing
                    '
                End Try
            Next
        End If

        If lstBackupFiles.Items.Count = 0 Then

            ShowAlert(ALERT_NO_BACKUP_FILES_AVAILABLE, "Shopping List Manager")
            strSelectedBackupFileName = ""
            Me.Close()
        End If
    End Sub

    Private Sub SelectBackupFile_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Given the descending sort, index 0 is the most recently saved file. Mono raises Shown even
        ' after Load has closed the empty dialog.
        If lstBackupFiles.Items.Count = 0 Then Return
        lstBackupFiles.SetSelected(0, True)
        lstBackupFiles.Focus()
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        ' Reverses the entry format: "Backup " is 7 characters, so position 8 holds the
        ' identifier, turning Backup 3: back into slm-backup3.xml.
        strSelectedBackupFileName = _
            String.Format("slm-backup{0}.xml", _
                          Mid(CStr(lstBackupFiles.SelectedItem), 8, 1))
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        strSelectedBackupFileName = ""
        Me.Close()

    End Sub

    Private Sub lstBackupFiles_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstBackupFiles.SelectedIndexChanged
        ' OK can only be clicked while one entry is selected, so its handler has an item to read.
        If lstBackupFiles.SelectedItems.Count = 1 Then
            cmdOK.Enabled = True
        Else
            cmdOK.Enabled = False
        End If
    End Sub

    Private Sub lstBackupFiles_DoubleClick(sender As Object, e As System.EventArgs) Handles lstBackupFiles.DoubleClick
        strSelectedBackupFileName = _
            String.Format("slm-backup{0}.xml", _
                          Mid(CStr(lstBackupFiles.SelectedItem), 8, 1))
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


End Class
