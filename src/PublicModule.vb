Imports System.IO
Imports System.Text

''' <summary>
''' The data set, the current store, the paths and the helpers that every form shares.
''' </summary>
Public Module PublicModule

#Region "Enums"
    Public Enum enumMouseCursor
        Arrow = 0
        Hourglass = 1
    End Enum

    ' The values are the tab indexes of TabControlEditStore.
    Public Enum enumEditStoreTabs
        Items = 0
        Aisles = 1
        Categories = 2
        StoreInfo = 3
    End Enum

    ' The values stored in SavedList.ListType.
    Public Enum enumListType
        ShoppingList = 1
        Recipe = 2
    End Enum
#End Region

#Region "Global Variables"
    ''' <summary>
    ''' Shared by every form for the life of the process. The DataTable fields below start as
    ''' Nothing and must be assigned before helpers are called: GetStoreUnknownAisleID reads
    ''' DefinedAisles directly, and UpdateCurrentStoreLastModifiedDate reads StoreInfo directly.
    ''' </summary>
    Public dSet As New DataSet
    Public StoreInfo As DataTable
    Public MasterListItems As DataTable
    Public ItemAisleMappings As DataTable
    Public DefinedAisles As DataTable
    Public DefinedCategories As DataTable
    Public CategoryStoreMappings As DataTable
    Public SavedLists As DataTable
    Public SavedListItems As DataTable

    ''' <summary>
    ''' Filters GetStoreAisleID and UpdateCurrentStoreLastModifiedDate, so it has to hold the
    ''' selected store's ID before either runs; changing it switches which store's rows they touch.
    ''' </summary>
    Public gintCurrentStoreID As Integer
    Public gintNumberOfStores As Integer
    Public gstrCurrentStoreName As String
    Public gstrCurrentStoreCity As String
    Public gstrCurrentStoreState As String
    Public gstrCurrentStoreZip As String
    Public gstrCurrentStoreDefaultSavedList As String
    Public gstrCurrentStorePrintNote As String
    Public gdateCurrentStoreLastModifiedDate As Date

    Public gbooShowWarningMessages As Boolean = True
    Public gbooRunningAsTrial As Boolean = True
    Public gstrThisPCsInstallCode As String = ""

    ' The install folder holds the shipped slm.xml, slm-default.xml and category images; the
    ' user data folder holds the working data file, its backups and the category images in use.
    Public gstrExecPath As String = Application.StartupPath
    Public gstrUserDataFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Shopping List Manager")
    ''' <summary>
    ''' Module field initializers run in declaration order, so gstrUserDataFolder is already set
    ''' when this line and the next combine it; placed above it, they would pass Nothing to
    ''' Path.Combine, which throws.
    ''' </summary>
    Public gstrAppDataFilePath As String = Path.Combine(gstrUserDataFolder, "slm.xml")
    Public gstrCategoryImagesFolder As String = Path.Combine(gstrUserDataFolder, "Categories")

    Private Const APP_TITLE As String = "Shopping List Manager"
    ''' <summary>
    ''' GetStoreAisleID matches this name using the aisle table's own case rules, so "?unknown" also
    ''' matches when that table is not case sensitive.
    ''' </summary>
    Private Const UNKNOWN_AISLE As String = "?Unknown"
    Private Const HELP_URL As String = "https://www.vendor-site.example/help/"
#End Region

#Region "User Interface"
    ' 0 = normal arrow, 1 = busy (hourglass)
    Public Sub SetMouseCursor(ByVal frm As Form, ByVal intCursor As Integer)
        ' Only the Hourglass value (1) gives the wait cursor; 0 and any other integer fall back to
        ' the default arrow.
        frm.Cursor = If(intCursor = enumMouseCursor.Hourglass, Cursors.WaitCursor, Cursors.Default)
    End Sub

    ' A "{0}" in the message receives the exception's message; otherwise it is appended.
    Public Sub ShowUnexpectedError(ByVal strMsg As String, Optional ByVal ex As Exception = Nothing)
        ' Without an exception the message is shown unchanged, even if it contains "{0}". Example:
        ' "Could not open {0}" with an exception whose message is "Access denied" becomes "Could
        ' not open Access denied"; a message without the marker gets the exception text after a
        ' blank line.
        If ex IsNot Nothing Then
            If strMsg.Contains("{0}") Then
                strMsg = String.Format(strMsg, ex.Message)
            Else
                strMsg = strMsg & vbCrLf & vbCrLf & ex.Message
            End If
        End If
        MessageBox.Show(strMsg, APP_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub ShowAlert(ByVal strMsg As String, ByVal strTitle As String)
        MessageBox.Show(strMsg, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Public Sub ShowMessageBox(ByVal strMsg As String, ByVal strTitle As String)
        MessageBox.Show(strMsg, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub ShowFlashMessage(ByVal strMsg As String, ByVal strTitle As String)
        ' ShowDialog blocks until the flash form is closed, and Using disposes it afterwards, so
        ' the caller resumes only after the user dismisses it.
        Using frmFlash As New FlashMessage
            frmFlash.lblMsg.Text = strMsg
            frmFlash.Text = strTitle
            frmFlash.ShowDialog()
        End Using
    End Sub

    Public Function UserAnsweredQuestionYes(ByVal strMsg As String, ByVal strTitle As String) As Boolean
        Return MessageBox.Show(strMsg, strTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
    End Function

    Public Function UserAnsweredAlertYes(ByVal strMsg As String, ByVal strTitle As String) As Boolean
        Return MessageBox.Show(strMsg, strTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes
    End Function

    Public Function UserAnsweredCriticalAlertYes(ByVal strMsg As String, ByVal strTitle As String) As Boolean
        Return MessageBox.Show(strMsg, strTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes
    End Function

    Public Function UserAnsweredYesAfterError(ByVal strMsg As String, ByVal strQuestion As String, ByVal ex As Exception, ByVal strTitle As String) As Boolean
        ' ex must not be Nothing because its Message is read. The text shown is the message, a
        ' blank line, the exception text, another blank line and then the question.
        Return UserAnsweredCriticalAlertYes(strMsg & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & strQuestion, strTitle)
    End Function

    ' Opens this app's online help page for the topic; an empty topic opens the contents.
    Public Sub ShowWebHelp(ByVal frm As Form, ByVal strTopic As String)
        Dim strURL As String = HELP_URL
        ' A topic such as "Stores" appends "Stores.htm" to the base address; an empty topic leaves
        ' the base address as it is.
        If strTopic <> "" Then strURL &= strTopic & ".htm"
        Try
            ' A failure to open the browser is reported instead of propagated; the message has no
            ' "{0}", so ShowUnexpectedError appends the exception text.
            Process.Start(strURL)
        Catch ex As Exception
            ShowUnexpectedError("Unable to open the online help page " & strURL, ex)
        End Try
    End Sub

    ' Marks a required or invalid field with a red background, or restores the normal one.
    Public Sub HighlightTextBox(ByVal txt As TextBox, ByVal booHighlight As Boolean)
        txt.BackColor = If(booHighlight, Color.LightPink, SystemColors.Window)
    End Sub

    Public Sub SetFocusToTextBox(ByVal txt As TextBox)
        txt.Focus()
        txt.SelectAll()
    End Sub

    Public Sub SetControlFontSize(ByVal ctl As Control, ByVal intSize As Integer)
        ctl.Font = New Font(ctl.Font.FontFamily, intSize, ctl.Font.Style)
    End Sub
#End Region

#Region "Data"
    Private Function SameText(ByVal tbl As DataTable, ByVal strA As String, ByVal strB As String) As Boolean
        ' Follows the table's CaseSensitive and Locale settings, so these lookups agree with the
        ' table's own Select filters; with CaseSensitive False, "Milk" equals "milk".
        Return String.Compare(strA, strB, Not tbl.CaseSensitive, tbl.Locale) = 0
    End Function

    Private Function LiveRows(ByVal tbl As DataTable) As IEnumerable(Of DataRow)
        ' Rows marked Deleted stay in Rows until AcceptChanges, and reading their current values
        ' throws DeletedRowInaccessibleException, so every lookup here walks only the remaining
        ' rows.
        Return tbl.Rows.Cast(Of DataRow)().Where(Function(row) row.RowState <> DataRowState.Deleted)
    End Function

    ' Returns the return column of the first row whose search column holds the value, or "".
    Public Function TableLookUp(ByVal tbl As DataTable, ByVal strSearchColumn As String, ByVal value As Object, ByVal strReturnColumn As String) As String
        ' The search value and each cell are compared as text, so the number 5 matches a cell
        ' holding "5"; the first match in row order wins and later duplicates are ignored.
        Dim strValue As String = Convert.ToString(value)
        For Each row As DataRow In LiveRows(tbl)
            If SameText(tbl, Convert.ToString(row(strSearchColumn)), strValue) Then
                Return Convert.ToString(row(strReturnColumn))
            End If
        Next
        Return ""
    End Function

    ' The highest value in an ID column, or 0 for an empty table.
    Public Function GetHighColVal(ByVal tbl As DataTable, ByVal strColumn As String) As Integer
        ' Example: IDs 3, 7 and 5 give 7. With no rows, DefaultIfEmpty supplies 0 so that Max does
        ' not throw on an empty sequence. A DBNull in the column makes CInt throw.
        Return LiveRows(tbl).Select(Function(row) CInt(row(strColumn))).DefaultIfEmpty(0).Max()
    End Function

    ' The AisleID of the named aisle in the current store, or 0 when there is none.
    Public Function GetStoreAisleID(ByVal tblAisles As DataTable, ByVal strAisleName As String) As Integer
        For Each row As DataRow In LiveRows(tblAisles)
            ' Only the first matching row in the current store is returned; aisles with the same
            ' name in other stores fail the StoreID test.
            If CInt(row("StoreID")) = gintCurrentStoreID AndAlso SameText(tblAisles, CStr(row("AisleName")), strAisleName) Then
                Return CInt(row("AisleID"))
            End If
        Next
        Return 0
    End Function

    Public Function GetStoreUnknownAisleID() As Integer
        Return GetStoreAisleID(DefinedAisles, UNKNOWN_AISLE)
    End Function

    Public Sub UpdateCurrentStoreLastModifiedDate()
        gdateCurrentStoreLastModifiedDate = Now
        ' Select takes a filter expression, so the ID is written into it as a number. The rows
        ' change in memory only and reach disk at the next SaveDataFileSuccessful.
        For Each row As DataRow In StoreInfo.Select("StoreID=" & gintCurrentStoreID)
            row("LastModified") = gdateCurrentStoreLastModifiedDate
        Next
    End Sub
#End Region

#Region "Files"
    ' Writes the data set with its schema to the data file.
    Public Function SaveDataFileSuccessful(ByRef ds As DataSet, ByRef exSave As Exception) As Boolean
        Try
            ' WriteSchema puts the table definitions in the file, so reading it back restores
            ' column types instead of inferring them. exSave is left untouched on success.
            ds.WriteXml(gstrAppDataFilePath, XmlWriteMode.WriteSchema)
            Return True
        Catch ex As Exception
            exSave = ex
            Return False
        End Try
    End Function

    ' Backs up the data file; True means the backup failed and the user chose not to save.
    Public Function AbortAfterUnsuccessfulDataFileBackup(ByVal frm As Form) As Boolean
        SetMouseCursor(frm, enumMouseCursor.Hourglass)
        Try
            ' Overwrites the slot chosen by NextBackupFileName. A missing data file or an
            ' unwritable folder raises an exception here and leads to the question below.
            My.Computer.FileSystem.CopyFile(gstrAppDataFilePath, Path.Combine(gstrUserDataFolder, NextBackupFileName("slm.xml")), True)
        Catch ex As Exception
            SetMouseCursor(frm, enumMouseCursor.Arrow)
            ' The cursor is reset first so the question is not shown under a wait cursor. Yes
            ' (proceed anyway) returns False so the caller goes on saving; No returns True so it
            ' stops.
            Return Not UserAnsweredYesAfterError("Whoops, a problem occurred trying to back up your data before saving your latest changes to disk.",
                                                 "Proceed with saving changes anyway?", ex, APP_TITLE)
        End Try
        SetMouseCursor(frm, enumMouseCursor.Arrow)
        Return False
    End Function

    ' Backups rotate through slm-backup1.xml to slm-backup9.xml: the first free slot, else the oldest.
    Public Function NextBackupFileName(ByVal strDataFileName As String) As String
        Dim strOldest As String = ""
        Dim dateOldest As Date = Date.MaxValue
        ' Slots are checked in order 1 to 9 in the user data folder, and the first missing one is
        ' returned at once. When all nine exist, the one with the earliest last-write time is
        ' reused: if slot 4 is oldest, "slm.xml" gives "slm-backup4.xml". Only the file name is
        ' returned; the caller adds the folder.
        For intSlot As Integer = 1 To 9
            ' Name and extension are split around the slot number: "slm.xml" and slot 3 give
            ' "slm-backup3.xml".
            Dim strName As String = Path.GetFileNameWithoutExtension(strDataFileName) & "-backup" & intSlot & Path.GetExtension(strDataFileName)
            Dim strPath As String = Path.Combine(gstrUserDataFolder, strName)
            If Not File.Exists(strPath) Then Return strName
            If File.GetLastWriteTime(strPath) < dateOldest Then
                dateOldest = File.GetLastWriteTime(strPath)
                strOldest = strName
            End If
        Next
        Return strOldest
    End Function

    Public Function ParentFolder(ByVal strPath As String) As String
        Return Path.GetDirectoryName(strPath)
    End Function
#End Region

#Region "Strings"
    Public Function InApostrophes(ByVal s As String) As String
        Return "'" & s & "'"
    End Function

    ''' <summary>
    ''' Builds DataTable.Select filter literals, where a quote inside quotes is written twice:
    ''' InApostrophes(EscapeApostrophes("O'Brien")) gives 'O''Brien'.
    ''' </summary>
    Public Function EscapeApostrophes(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function

    Public Function DoubleAmpersands(ByVal s As String) As String
        ' A single & in WinForms label or menu text marks an access key and is not shown, so "Fish
        ' & Chips" must become "Fish && Chips" to display as typed.
        Return Replace(s, "&", "&&")
    End Function

    Public Function EncloseInQuotesIfContainsComma(ByVal s As String) As String
        ' CSV quoting: only text containing a comma is quoted, and its own double quotes are
        ' doubled, so flour, "white" becomes "flour, ""white""". Quotes in text without a comma
        ' pass through unchanged.
        If s.Contains(",") Then Return """" & Replace(s, """", """""") & """"
        Return s
    End Function

    Public Function ReplaceInvalidFilenameCharsWithDashes(ByVal s As String) As String
        ' Replaces each character the platform forbids in file names, so "Milk/Eggs" becomes
        ' "Milk-Eggs"; the forbidden set differs between Windows and other systems.
        For Each c As Char In Path.GetInvalidFileNameChars()
            s = s.Replace(c, "-"c)
        Next
        Return s
    End Function

    Public Function StringIsAnInteger(ByVal s As String) As Boolean
        Dim intValue As Integer
        ' Uses the current culture and the Integer range: " 12 " and "-4" pass, while "12.5" and
        ' values beyond Int32 fail.
        Return Integer.TryParse(s, intValue)
    End Function

    Public Function StringRepeat(ByVal s As String, ByVal n As Integer) As String
        ' n = 0 gives an empty string; a negative n makes Enumerable.Repeat throw
        ' ArgumentOutOfRangeException.
        Return String.Concat(Enumerable.Repeat(s, n))
    End Function

    Public Function ShortDate(ByVal d As Date) As String
        ' Formatted with the current culture, so the same date prints differently on machines with
        ' different regional settings.
        Return d.ToShortDateString()
    End Function

    Public Function StoreNameWithCityAndState(ByVal strName As String, ByVal strCity As String, ByVal strState As String) As String
        ' Example: "Second Shop", "Shelbyville" and no state give "Second Shop (Shelbyville)";
        ' with a state, city and state are joined by ", ".
        If strState = "" Then Return strName & " (" & strCity & ")"
        Return strName & " (" & strCity & ", " & strState & ")"
    End Function
#End Region

#Region "Passwords"
    ' Keeps a password or code out of plain sight in the settings file; not encryption.
    Public Function ScramblePassword(ByVal s As String) As String
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(s)
        For i As Integer = 0 To bytes.Length - 1
            ' Each byte is XORed with a key that depends only on its position: byte 0 with 90,
            ' byte 1 with 121, and byte 9 with (279 + 90) Mod 256 = 113. Mod 256 keeps the key
            ' within Byte range for CByte.
            bytes(i) = bytes(i) Xor CByte((i * 31 + 90) Mod 256)
        Next
        ' Base64 turns the arbitrary bytes into text that a settings file can hold.
        Return Convert.ToBase64String(bytes)
    End Function

    ' Reverses ScramblePassword; text it did not make gives "".
    Public Function UnscramblePassword(ByVal s As String) As String
        Try
            Dim bytes() As Byte = Convert.FromBase64String(s)
            For i As Integer = 0 To bytes.Length - 1
                ' XOR with the same position key undoes ScramblePassword, so a round trip returns
                ' the original text.
                bytes(i) = bytes(i) Xor CByte((i * 31 + 90) Mod 256)
            Next
            ' This UTF8Encoding throws on invalid byte sequences instead of substituting
            ' characters; that error and a FormatException from bad Base64 both land in the Catch.
            Return New UTF8Encoding(False, True).GetString(bytes)
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

End Module
