''' <summary>
''' Dialog that previews items from a CSV file and, on OK, adds them to MasterListItems and
''' ItemAisleMappings for the current store. Nothing is changed until cmdOK_Click.
''' </summary>
Public Class frmImportData

   Private Const FILE_MUST_BE_SPECIFIED As String = "A valid CSV file must be specified."
   Private Const FILE_DOESNT_EXIST As String = "The specified CSV file does not exist."
   Private Const NO_VALID_DATA As String = "No valid data was found in the selected CSV file."
   Private Const FILE_DOESNT_EXIST_ITEMS As String = "The specified items CSV file does not exist. If you " & _
                                                     "only want to import aisles, leave the items file field blank."
   Private Const AISLES_FILE_MUST_HAVE_TWO_COLUMNS As String = "The specified aisles CSV file must contain " & _
                                                               "two values, separated by a comma: aisle name,position"
   Private Const FILE_DIALOG_TITLE_AISLES As String = "Select a CSV File Containing your Aisles " & _
                                                      "(two comma-separated values per line: aisle name,position)"
   Private Const FILE_DIALOG_TITLE_ITEMS As String = "Select a CSV File Containing your Items " & _
                                                     "(two comma-separated values per line: item name,aisle)"

   Private Const IGNORED_LINES As String = "These items found in the CSV file were ignored:" & _
                                  vbNewLine & vbNewLine
   Private Const ALREADY_EXISTS As String = " already exsits in this store." & vbNewLine
   Private Const NOT_PROPERLY_DEFINED As String = " is not properly defined in the CSV file." & vbNewLine
   Private Const TOO_LONG As String = " is longer than {0} characters." & vbNewLine
   Private Const ALREADY_APPEARED_IN_THE_FILE As String = " previously appeared in the CSV file." & vbNewLine

   Private Const UPDATE_TABLE_FAILURE As String = "Whoops, a problem occurred while trying " & _
                                                  "to complete the import process ({0})."
   Private Const FOLLOWING_ITEMS_LABEL_TEXT As String = "The &following {0} item{1} will be " & _
                                                         "added to the current store when you click OK:"
   Private ItemsToImportTable As DataTable
   Private ItemsToImportTableForDisplay As DataTable
   Private intNextAvailableItemID As Integer

   Private Sub frmImportData_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Load
      Dim MyColumn As DataColumn

      txtItemsFile.Text = My.Settings.ImportItemsCSVFile

      'Create a new table to hold the items file for importing
      'These columns are meant to be assigned in this order
      'for later conversion to entry in tblItems
      ItemsToImportTable = New DataTable("TextFileTable")

      'Add a "ItemName (String)" column
      MyColumn = New DataColumn()
      ' All IDs in this table are held as strings. They are converted with CInt only when applied
      ' in cmdOK_Click.
      MyColumn.DataType = System.Type.GetType("System.String")
      MyColumn.ColumnName = "ItemName"
      ' The unique name column is what rejects repeats within the file. A DataTable compares
      ' strings case-insensitively by default, so "Milk" and "milk" count as the same item.
      MyColumn.Unique = True
      ItemsToImportTable.Columns.Add(MyColumn)

      'Add a "ItemID (Integer)" column
      MyColumn = New DataColumn()
      MyColumn.DataType = System.Type.GetType("System.String")
      MyColumn.ColumnName = "ItemID"
      MyColumn.Unique = False
      ItemsToImportTable.Columns.Add(MyColumn)

      'Add a "AisleID (integer)" column
      MyColumn = New DataColumn()
      MyColumn.DataType = System.Type.GetType("System.String")
      MyColumn.ColumnName = "AisleID"
      MyColumn.Unique = False
      ItemsToImportTable.Columns.Add(MyColumn)

      'Add a "CategoryID (integer)" column
      MyColumn = New DataColumn()
      MyColumn.DataType = System.Type.GetType("System.String")
      MyColumn.ColumnName = "CategoryID"
      MyColumn.Unique = False
      ItemsToImportTable.Columns.Add(MyColumn)

      'Create a new table that is essentially the same as
      'ItemsToImportTable, but contains values suitable
      'for display on the screen.  I.e., the IDs are not 
      'human readable.
      'These columns are meant to be assigned in this order
      ItemsToImportTableForDisplay = New DataTable("TextFileTable")

      'Add a "ItemName (String)" column
      MyColumn = New DataColumn()
      MyColumn.DataType = System.Type.GetType("System.String")
      MyColumn.ColumnName = "ItemName"
      MyColumn.Unique = True
      ItemsToImportTableForDisplay.Columns.Add(MyColumn)

      'Add a "AisleName (String)" column
      MyColumn = New DataColumn()
      MyColumn.DataType = System.Type.GetType("System.String")
      MyColumn.ColumnName = "AisleName"
      MyColumn.Unique = False
      ItemsToImportTableForDisplay.Columns.Add(MyColumn)

      'Add a "CategoryName (Sring)" column
      MyColumn = New DataColumn()
      MyColumn.DataType = System.Type.GetType("System.String")
      MyColumn.ColumnName = "CategoryName"
      MyColumn.Unique = False
      ItemsToImportTableForDisplay.Columns.Add(MyColumn)

   End Sub


   Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles cmdCancel.Click

      'No need for changes to the data tables.  Changes
      'to the tables are made only in cmdOK_Click.

      'Simply close the form (same as "ESC")
      Me.Close()

   End Sub

   Private Sub cmdOK_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles cmdOK.Click


      Dim MyRow As DataRow
      Dim ItemsRow As DataRow
      Dim ItemAisleMappingsRow As DataRow
      Dim intImportItemID As Integer
      Dim intHighItemIDInDB As Integer
      Dim MasterListItemsOriginal As DataTable
      Dim ItemAisleMappingsOriginal As DataTable
      Dim oDataRows As DataRowCollection
      Dim SaveException As Exception = Nothing

      'If the database needs to be fixed, repair it before 
      'embarking on adding the new items to the datatable.  If we 
      'wait until the save, some of out-of-range item ID's
      'may already have been used, forcing us to revise the CSV file
      'because unexpected items will have been inserted into
      'the table.
      intHighItemIDInDB = GetHighColVal(MasterListItems, "ItemID")
      SetMouseCursor(Me, enumMouseCursor.Hourglass)

      'There's no "undo" table operation, so let's store the original
      'datatable before we modify it.
      MasterListItemsOriginal = MasterListItems.Copy
      ' These snapshots are the only way back. Each failure path below restores both tables from
      ' them.
      ItemAisleMappingsOriginal = ItemAisleMappings.Copy

      'Update the database by looping through each row of
      'ItemsToImportTable and adding any new rows to MasterListItems
      'and ItemAisleMappings.
      '
      'For each row, set a common "ImportXXX" variable.
      'this way, the rest of the code can be converted the same way
      Try
         oDataRows = ItemsToImportTable.Rows
         For Each MyRow In oDataRows
            ' IDs in ItemsToImportTable are strings, so each is converted here. Existing items
            ' keep their database ID, and new ones were numbered from the highest ID plus one when
            ' the file was loaded. An ID above intHighItemIDInDB therefore marks a new item. This
            ' holds only while MasterListItems gains no rows between loading the file and clicking
            ' OK.
            intImportItemID = CInt(MyRow("ItemID"))

            'Only items that are new to the database go into MasterListItems
            If intImportItemID > intHighItemIDInDB Then
               ItemsRow = MasterListItems.NewRow()
               ItemsRow("ItemID") = intImportItemID
               ItemsRow("ItemName") = MyRow("ItemName")
               ItemsRow("CategoryID") = CInt(MyRow("CategoryID"))
               MasterListItems.Rows.Add(ItemsRow)
            End If

            'Every imported item gets an aisle in the current store
            ItemAisleMappingsRow = ItemAisleMappings.NewRow()
            ItemAisleMappingsRow("ItemID") = intImportItemID
            ItemAisleMappingsRow("StoreID") = gintCurrentStoreID
            ItemAisleMappingsRow("AisleID") = CInt(MyRow("AisleID"))
            ItemAisleMappings.Rows.Add(ItemAisleMappingsRow)
         Next

      Catch Ex As Exception
         SetMouseCursor(Me, enumMouseCursor.Arrow)
         ShowAlert(String.Format(UPDATE_TABLE_FAILURE, Ex.Message), "Shopping List Manager")

         'Save MasterListItemsOriginal to MasterListItems
         MasterListItems.Clear()
         ' Rows added before the failure are discarded by refilling each table of dSet from its
         ' snapshot.
         MasterListItems.Merge(MasterListItemsOriginal)
         ItemAisleMappings.Clear()
         ItemAisleMappings.Merge(ItemAisleMappingsOriginal)

         'Set DialogResult to None -- means we're not done yet.
         Me.DialogResult = DialogResult.None
         ' cmdOK has DialogResult OK set, so the click would close the dialog. Resetting it to
         ' None keeps the form open after a failure.
         Exit Sub
      End Try
      SetMouseCursor(Me, enumMouseCursor.Arrow)


      'Backup data file before making any more changes
      If AbortAfterUnsuccessfulDataFileBackup(Me) Then

         'Nope.  Revert to the original table.
         MasterListItems.Clear()
         MasterListItems.Merge(MasterListItemsOriginal)

         ItemAisleMappings.Clear()
         ItemAisleMappings.Merge(ItemAisleMappingsOriginal)

         ' The backup was refused or failed, so the tables are restored and the dialog stays open.
         Me.DialogResult = DialogResult.None
         Exit Sub

      End If

      SetMouseCursor(Me, enumMouseCursor.Hourglass)
      ' The save happens only after a backup exists. On failure the tables are restored and the
      ' dialog stays open so the user can retry or cancel.
      If Not SaveDataFileSuccessful(dSet, SaveException) Then

         'Ensure we have the regular mouse pointer
         SetMouseCursor(Me, enumMouseCursor.Arrow)

         'Let the user know we blew it
         ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", SaveException)

         'Revert to the original tables, so that OK again adds the rows once and Cancel drops them.
         MasterListItems.Clear()
         MasterListItems.Merge(MasterListItemsOriginal)
         ItemAisleMappings.Clear()
         ItemAisleMappings.Merge(ItemAisleMappingsOriginal)

         'Set the FromResult to None -- means we're not done yet.
         Me.DialogResult = DialogResult.None
         Exit Sub

      End If

      SetMouseCursor(Me, enumMouseCursor.Arrow)


   End Sub

   Private Sub butBrowseItems_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles butBrowseItems.Click
      Dim strSelectedFile As String = ""

      ' strSelectedFile is filled ByRef only when the user confirms a file.
      If SelectedFile(FILE_DIALOG_TITLE_ITEMS, strSelectedFile) Then
         txtItemsFile.Text = strSelectedFile
      End If


   End Sub
   Private Function SelectedFile(ByVal strTitle As String, _
                                 ByRef strSelectedFile As String) _
                                 As Boolean

      'Returns true if the user selected a file
      'The selected file name is put into strSelectedFile
      Dim oFileDialog As New OpenFileDialog

      With oFileDialog
         .Title = strTitle
         .Filter = "CSV Files|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*"
         .DefaultExt = ".csv"
         ' The dialog itself refuses names of files that do not exist.
         .CheckFileExists = True
         If .ShowDialog = Windows.Forms.DialogResult.OK Then
            strSelectedFile = .FileName
            Return True
         Else
            Return False
         End If
      End With

   End Function
   Private Sub cmdLoadCSVItems_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles cmdLoadCSVItems.Click
      Dim strItemsFile As String
      Dim strMsg As String = ""
      Dim strMsg2 As String

      Dim FieldInfo As String()
      Dim strName As String = ""
      Dim strAnAisle As String = ""
      Dim strACategory As String = ""
      Dim strItemID As String = ""
      Dim strAisleID As String = ""
      Dim strCategoryID As String = ""
      Dim MyRow As DataRow
      Dim ItemsOK As Integer
      Dim intUnknownAisleID As Integer

      ' Any earlier preview is hidden so a failed reload does not leave stale rows that could be
      ' confirmed.
      datagridItems.DataSource = Nothing
      datagridItems.Visible = False
      lblItemsOK.Visible = False

      strItemsFile = Trim(txtItemsFile.Text)

      If strItemsFile = "" Then

         'If no file is specified, abort
         ShowAlert(FILE_MUST_BE_SPECIFIED, "Shopping List Manager")
         SetFocusToTextBox(txtItemsFile)
         cmdOK.Enabled = False
         Exit Sub

      End If

      If strItemsFile <> "" Then

         'Make sure the items file exists
         If My.Computer.FileSystem.FileExists(strItemsFile) Then
            ' The path is remembered only once it is known to exist.
            My.Settings.ImportItemsCSVFile = strItemsFile
         Else
            ShowAlert(FILE_DOESNT_EXIST, "Shopping List Manager")
            SetFocusToTextBox(txtItemsFile)
            cmdOK.Enabled = False
            Exit Sub
         End If
      End If

      'Convert the comma-delimited line to an array
      'with this functionality, we're letting the framework 
      'handle all of the parsing, without having to worry about
      'double quotes, commas, etc.  If you read the file manually,
      'this is the kind of thing you have to worry about.
      Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strItemsFile)
      MyReader.TextFieldType = FileIO.FieldType.Delimited
      MyReader.SetDelimiters(",")
      ' Quoted fields let item names contain commas.
      MyReader.HasFieldsEnclosedInQuotes = True

      'Add the values to the table
      'each line will be essentially something like this:
      '   "Milk","Dairy","Milk and Cheese"

      'This table will represent what will go into MasterListItems
      'once the import and update is complete.
      ItemsToImportTable.Clear()

      'This table has a little more user-friendly information,
      'so we can build it now and bind it to the users
      'to show them what they're getting into.
      ItemsToImportTableForDisplay.Clear()

      'Keep track of the next item number to use for a new item.
      intNextAvailableItemID = GetHighColVal(MasterListItems, "ItemID") + 1
      strMsg2 = IGNORED_LINES


      'When binding the gridview below,
      'If we don't have at least one row, we get a 
      'complaint that Items should have a name.
      'so let's clear the binding in case
      'If there's only one row and you bind,
      'you get a complaint that a table
      'should have at least two columns
      datagridItems.DataSource = Nothing


      'Read each line of the file
      While Not MyReader.EndOfData
         Try
            'Read an array of fields from the line
            FieldInfo = MyReader.ReadFields()

            'If there are no errors reading from the file, process
            ' the line containing an item name, aisle name, and category name
            If Not (FieldInfo Is Nothing) Then

               'If the item name is completely bogus (length, 
               'number of items listed), this variable should remain
               'a zero-length string.  Its use if first tested below.
               strName = ""

               'It's ok to call these values 'Name' here even if they
               'refer to Aisle names or Category names.  They're just
               'names!  The variable 'strName' contains the 
               'item name for processing below.  
               strName = ""
               strAnAisle = ""
               strACategory = ""
               strItemID = ""
               strAisleID = ""
               strCategoryID = ""

               ' Extra fields beyond the third are ignored.
               strName = Trim(FieldInfo(0).ToString)

               'If we have at least one comma...
               If FieldInfo.GetUpperBound(0) > 0 Then

                  'We have aisle information
                  strAnAisle = Trim(FieldInfo(1).ToString)

               End If
               If FieldInfo.GetUpperBound(0) > 1 Then

                  'We have category information
                  strACategory = Trim(FieldInfo(2).ToString)

               End If

               'Make sure we don't have a name longer than allowed
               If Len(strName) > 50 Then
                  ' Example: a 60-character name is reported by its first 15 characters followed
                  ' by "...".
                  strMsg2 = strMsg2 & InApostrophes(Strings.Left(strName, 15) & "...") & String.Format(TOO_LONG, CStr(50))
                  strName = ""
               End If

               intUnknownAisleID = GetStoreUnknownAisleID()

               ' An empty first field, whether blank or cleared for length, drops the line. Only
               ' the too-long case adds a message.
               If strName <> "" Then

                  'OK, the item is OK thus far.  Do we already have it?
                  strItemID = TableLookUp(MasterListItems, "ItemName", strName, "ItemID")
                  ' An empty result from TableLookUp is treated as "not in the database".
                  If strItemID <> "" Then

                     'Does it appear in the current store?
                     If ItemAisleMappings.Select("ItemID=" & strItemID & _
                                                 " And StoreID=" & gintCurrentStoreID).Count > 0 Then
                        'Yes, don't add the item to the current list of additions,
                        ' otherwise you'll get constraint errors.
                        strMsg2 = strMsg2 & InApostrophes(strName) & ALREADY_EXISTS
                        strName = ""
                     End If

                  Else
                     'The item does not yet exist in the database.

                     'In this case, the item must have a new item index number,
                     ' because it is completely new as far as the database is concerned.
                     strItemID = intNextAvailableItemID
                     ' The ID is used up even if the row is later rejected as a repeat, which
                     ' leaves a gap. For example, with a highest ID of 120, "Milk", "milk", "Eggs"
                     ' get 121, 122 and 123. The second row is then dropped, and Eggs still gets
                     ' 123.
                     intNextAvailableItemID += 1
                  End If

                  If strName <> "" Then

                     'Now deal with the aisle...
                     strAisleID = CStr(GetStoreAisleID(DefinedAisles, strAnAisle))
                     ' A missing or unmatched aisle, including a line with only a name, falls back
                     ' to the store's unknown aisle.
                     If strAisleID = "0" Then
                        strAnAisle = "?Unknown"
                        strAisleID = intUnknownAisleID
                     End If

                     'Now deal with the category
                     strCategoryID = TableLookUp(DefinedCategories, "CategoryName", strACategory, "CategoryID")
                     ' A category is kept only if it exists and is mapped to the current store.
                     ' Otherwise it is stored as 0 and shown as "(none)".
                     If strCategoryID <> "" Then
                        If CategoryStoreMappings.Select("CategoryID=" & strCategoryID & _
                                                        " And StoreID=" & gintCurrentStoreID).Count = 0 Then

                           'No match
                           strACategory = "(none)"
                           strCategoryID = CStr(0)

                        End If
                     Else
                        strACategory = "(none)"
                        strCategoryID = CStr(0)
                     End If

                     Try
                        'Add the item, aisle, and category names to view in 
                        'the table being used as the data source for the list
                        'of imported data, showing the human readable
                        'item, aisle, and category names.
                        MyRow = ItemsToImportTableForDisplay.NewRow()
                        MyRow("ItemName") = strName
                        MyRow("AisleName") = strAnAisle
                        MyRow("CategoryName") = strACategory
                        ' The display row goes in first. Its ItemName column is unique, so a name
                        ' repeated in the file throws here, before the matching import row is
                        ' added, and both tables stay in step.
                        ItemsToImportTableForDisplay.Rows.Add(MyRow)

                        'Add the items, aisles, and cateogry IDs to the 
                        'itemto be used to update the MasterListItems table.
                        MyRow = ItemsToImportTable.NewRow()
                        MyRow("ItemName") = strName
                        MyRow("ItemID") = strItemID
                        MyRow("AisleID") = strAisleID
                        MyRow("CategoryID") = strCategoryID
                        ItemsToImportTable.Rows.Add(MyRow)

                     Catch Ex As ConstraintException
                        'Most likely, a duplicate entry was found in the file.
                        strMsg2 = strMsg2 & InApostrophes(strName) & ALREADY_APPEARED_IN_THE_FILE

                     Catch Ex As Exception
                        strMsg2 = strMsg2 & Ex.Message & vbNewLine
                     End Try
                  End If
               End If
            End If

         Catch Ex As Exception
            ' A line that cannot be read is named itself, not by the item of the line before.
            If TypeOf Ex Is FileIO.MalformedLineException Then strName = Trim(MyReader.ErrorLine)
            If strName <> "" Then
               strMsg2 = strMsg2 & InApostrophes(strName) & NOT_PROPERLY_DEFINED
            End If
         End Try

      End While
      MyReader.Dispose()
      ' The message is shown only if at least one line was reported.
      If strMsg2 <> IGNORED_LINES Then
         ShowAlert(strMsg2, "Shopping List Manager")
      End If

      ItemsOK = ItemsToImportTableForDisplay.Rows.Count
      If ItemsOK > 0 Then

         'Bind the table to the data grid on the represented form to 
         'allow the user to see a preview of the data being imported 
         datagridItems.DataSource = ItemsToImportTableForDisplay
         datagridItems.Visible = True

         'Update the caption of the label that says we can OK the list
         'Count must be at least 1 because of the test in the IF statement above
         If ItemsOK > 1 Then strMsg = "s"
         lblItemsOK.Text = String.Format(FOLLOWING_ITEMS_LABEL_TEXT, CStr(ItemsOK), strMsg)
         lblItemsOK.Visible = True
         ' OK is enabled only when at least one valid row is ready to import.
         cmdOK.Enabled = True
         cmdOK.Focus()

      Else

         'Inform the user
         ShowAlert(NO_VALID_DATA, "Shopping List Manager")
         datagridItems.Visible = False
         lblItemsOK.Visible = False
         SetFocusToTextBox(txtItemsFile)
         cmdOK.Enabled = False

      End If
   End Sub

   Private Sub frmImportData_Shown(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) _
                                   Handles MyBase.Shown
      SetFocusToTextBox(txtItemsFile)

   End Sub


   Private Sub frmImportData_HelpButtonClicked(ByVal sender As System.Object, _
                                               ByVal e As System.ComponentModel.CancelEventArgs) _
                                               Handles MyBase.HelpButtonClicked

      ShowWebHelp(Me, "Stores_ImportStoreData")
      e.Cancel = True

   End Sub

   Private Sub LinkLabelHelp_LinkClicked(ByVal sender As System.Object, _
                                         ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                         Handles LinkLabelHelp.LinkClicked
      ShowWebHelp(Me, "Stores_ImportStoreData")

   End Sub
End Class
