Option Infer Off
Option Strict Off

Imports System.Security.Cryptography
Imports System.Management
Imports System.Text

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Shopping List"

#Region "Class Scope Variables"

    ' * * *  p r i v a t e   D E C L A R A T I O N S  * * *

    ' variables for passing values to and from SaveListForm

    ' Error Constants

#End Region

#Region "Nested Classes"

    ' These objects are used to bind to combo boxes
    Public Class ListItem
        Public ItemName As String
        Public ItemID As Integer
        Public Sub New(ByVal ThisName As String, ByVal ThisID As Integer)
            ItemName = ThisName
            ItemID = ThisID
        End Sub
        ''' <summary>
        ''' A combo box bound to these objects shows ToString, so this returns only the name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return ItemName
        End Function
    End Class

    Private Class ShoppingListItem

        Public ItemName As String
        Public ItemID As Integer
        Public ItemComment As String

        Public Sub New(ByVal ThisName As String, ByVal ThisID As Integer, ByVal ThisComment As String)
            ItemName = ThisName
            ItemID = ThisID
            ItemComment = ThisComment
        End Sub

        Public Overrides Function ToString() As String
            ' A Nothing comment compares equal to "" in Visual Basic, so it shows just the name
            ' with no brackets.
            If ItemComment <> "" Then
                Return ItemName & " [" & ItemComment & "]"
            Else
                Return ItemName
            End If
        End Function
    End Class

#End Region

#Region "Shopping List Menu"

    Private Sub SaveCurrentListMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentListMenuItem.Click, butSaveList.Click

        ' need to save a copy of the pre-save data table, in case we need to revert
        Dim ThisSavedListsTable As DataTable
        Dim ThisSavedLists As DataRow
        Dim ThisSavedListItemsTable As DataTable
        Dim ThisSavedListItems As DataRow
        Dim ThisStrippedListName As String
        Dim intM As Integer
        Dim booListItemHasComment As Boolean
        Dim ThisNewListID As Integer
        Dim intN As Integer
        Dim objException As Exception

        ' save the shopping list as a list in the database
        ' but only if there's at least one shopping list item
        pintListItemsToSave = lstShoppingList.Items.Count

        If pintListItemsToSave > 0 Then

            SetMouseCursor(Me, enumMouseCursor.Hourglass)

            pbooListItemsHaveComments = False
            ' cycle through the list items to see if any of them have comments; if so, the user
            ' has to option to save only the names, not the comments
            For intN = 0 To lstShoppingList.Items.Count - 1
                ' Len of Nothing is 0 in Visual Basic, so a missing comment counts as none. This
                ' is late-bound access, so every list item must expose ItemComment.
                booListItemHasComment = Len(lstShoppingList.Items(intN).ItemComment) > 0
                If booListItemHasComment = True Then
                    pbooListItemsHaveComments = True
                    Exit For
                End If
            Next
            SetMouseCursor(Me, enumMouseCursor.Arrow)

            ' Any result other than Cancel counts as confirmation.
            If SaveListForm.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

                SetMouseCursor(Me, enumMouseCursor.Hourglass)

                Try

                    ThisStrippedListName = Trim(SaveListForm.txtListName.Text)
                    ' From here on this flag means "save comments", taken from the dialog's check
                    ' box.
                    booListItemHasComment = SaveListForm.chkWithComments.Checked

                    ' The snapshots are taken before any row is added, so a rollback returns both
                    ' tables to their state before the save.
                    ThisSavedListsTable = SavedLists.Copy
                    ThisSavedListItemsTable = SavedListItems.Copy

                    ' cannot rely on identity for new values...
                    ThisNewListID = (GetHighColVal(SavedLists, "ListID") + 1)

                    ThisSavedLists = SavedLists.NewRow
                    ThisSavedLists.Item("ListID") = ThisNewListID
                    ThisSavedLists.Item("ListName") = ThisStrippedListName
                    ThisSavedLists.Item("StoreID") = gintCurrentStoreID
                    ThisSavedLists.Item("ListType") = enumListType.ShoppingList
                    ThisSavedLists.Item("LastUsed") = Now
                    ThisSavedLists.Item("LastModified") = Now
                    SavedLists.Rows.Add(ThisSavedLists)

                    ' add each list item to the items table
                    For intM = 0 To lstShoppingList.Items.Count - 1
                        ThisSavedListItems = SavedListItems.NewRow
                        ThisSavedListItems("ListID") = ThisNewListID
                        ThisSavedListItems("ItemID") = lstShoppingList.Items(intM).ItemID
                        If booListItemHasComment = True Then
                            ThisSavedListItems("Comment") = lstShoppingList.Items(intM).ItemComment
                        Else
                            ' When comments are left out, an empty string is stored rather than a
                            ' null.
                            ThisSavedListItems("Comment") = ""
                        End If
                        SavedListItems.Rows.Add(ThisSavedListItems)
                    Next

                    SetMouseCursor(Me, enumMouseCursor.Arrow)

                    ' The backup runs before the disk save. If it aborts, the new list and item
                    ' rows are discarded from memory.
                    If AbortAfterUnsuccessfulDataFileBackup(Me) Then
                        ' restore old versions from copies
                        SavedLists.Clear()
                        SavedLists.Merge(ThisSavedListsTable)
                        SavedListItems.Clear()
                        SavedListItems.Merge(ThisSavedListItemsTable)
                    Else
                        ' The list counts as saved only once the backup went ahead.
                        booShoppingListChanged = False

                        SetMouseCursor(Me, enumMouseCursor.Hourglass)

                        ' A failed disk save is only reported. The new rows stay in memory.
                        If SaveDataFileSuccessful(dSet, objException) = False Then
                            SetMouseCursor(Me, enumMouseCursor.Arrow)  ' done
                            ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", objException)
                        Else
                            SetMouseCursor(Me, enumMouseCursor.Arrow)  ' done
                        End If

                    End If

                Catch exp As Exception
                    SetMouseCursor(Me, enumMouseCursor.Arrow) ' done
                    ShowUnexpectedError(ERROR_UNABLE_TO_SAVE_LIST, exp)
                    ' restore old versions from copies
                    SavedLists.Clear()
                    SavedLists.Merge(ThisSavedListsTable)
                    SavedListItems.Clear()
                    SavedListItems.Merge(ThisSavedListItemsTable)
                End Try

            End If

            ' whether successful or not, dispose of the form now
            SaveListForm.Dispose()

            SetMouseCursor(Me, enumMouseCursor.Arrow) ' done

        Else
            ' With nothing to save, no dialog is shown.
            Beep()
        End If

    End Sub

    Private Sub DeleteSavedListMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSavedListMenuItem.Click
        GoSelectOrDeleteListOrRecipe(enumListType.ShoppingList, False)
    End Sub

#End Region

#Region "Recipe Menu"

    Private Sub DeletedSavedRecipeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletedSavedRecipeMenuItem.Click
        GoSelectOrDeleteListOrRecipe(enumListType.Recipe, False)
    End Sub

    Private Sub butSaveRecipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveRecipe.Click, SaveRecipeEntireListMenuItem.Click
        Dim booSelectedOnly As Boolean = False
        SaveRecipe(booSelectedOnly)
    End Sub

    Private Sub SaveRecipeSelectedMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveRecipeSelectedMenuItem.Click
        Dim booSelectedOnly As Boolean = True
        SaveRecipe(booSelectedOnly)
    End Sub

    Private Sub SaveRecipe(ByRef booSelectedOnly As Boolean)

        ' need to save a copy of the pre-save data table, in case we need to revert
        Dim ThisSavedListsTable As DataTable
        Dim ThisSavedLists As DataRow
        Dim ThisSavedListItemsTable As DataTable
        Dim ThisSavedListItems As DataRow
        Dim ThisStrippedListName As String
        Dim intM As Integer
        Dim ThisNewListID As Integer
        Dim objException As Exception

        ' save the shopping list as a recipe in the database
        ' but only if there's at least one item to save

        If booSelectedOnly Then
            ' Only highlighted items count, so a selection-only save with nothing selected just
            ' beeps.
            pintRecipeItemsToSave = lstShoppingList.SelectedItems.Count
        Else
            pintRecipeItemsToSave = lstShoppingList.Items.Count
        End If

        pbooSelectedItemsOnly = booSelectedOnly

        If pintRecipeItemsToSave > 0 Then

            If SaveRecipeForm.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

                Try

                    SetMouseCursor(Me, enumMouseCursor.Hourglass)

                    ThisStrippedListName = Trim(SaveRecipeForm.txtRecipeName.Text)

                    ThisSavedListsTable = SavedLists.Copy
                    ThisSavedListItemsTable = SavedListItems.Copy

                    ThisNewListID = (GetHighColVal(SavedLists, "ListID") + 1)

                    ThisSavedLists = SavedLists.NewRow
                    ThisSavedLists.Item("ListID") = ThisNewListID
                    ThisSavedLists.Item("ListName") = ThisStrippedListName
                    ThisSavedLists.Item("StoreID") = gintCurrentStoreID
                    ThisSavedLists.Item("ListType") = enumListType.Recipe
                    ThisSavedLists.Item("LastUsed") = Now
                    ThisSavedLists.Item("LastModified") = Now
                    SavedLists.Rows.Add(ThisSavedLists)

                    ' add each recipe item to the items table
                    For intM = 0 To pintRecipeItemsToSave - 1
                        ThisSavedListItems = SavedListItems.NewRow
                        ThisSavedListItems.Item("ListID") = ThisNewListID
                        If booSelectedOnly Then
                            ThisSavedListItems.Item("ItemID") = lstShoppingList.SelectedItems(intM).ItemID
                            ' Recipes always keep item comments, unlike shopping lists, which
                            ' leave it to the user.
                            ThisSavedListItems.Item("Comment") = lstShoppingList.SelectedItems(intM).ItemComment
                        Else
                            ThisSavedListItems.Item("ItemID") = lstShoppingList.Items(intM).ItemID
                            ThisSavedListItems.Item("Comment") = lstShoppingList.Items(intM).ItemComment
                        End If
                        SavedListItems.Rows.Add(ThisSavedListItems)
                    Next

                    SetMouseCursor(Me, enumMouseCursor.Arrow)

                    ' exit if there's a problem making a backup
                    If AbortAfterUnsuccessfulDataFileBackup(Me) Then
                        ' restore old versions from copies
                        SavedLists.Clear()
                        SavedLists.Merge(ThisSavedListsTable)
                        SavedListItems.Clear()
                        SavedListItems.Merge(ThisSavedListItemsTable)
                    Else

                        SetMouseCursor(Me, enumMouseCursor.Hourglass)

                        If SaveDataFileSuccessful(dSet, objException) = False Then
                            SetMouseCursor(Me, enumMouseCursor.Arrow)  ' done
                            ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", objException)
                        Else
                            SetMouseCursor(Me, enumMouseCursor.Arrow)  ' done
                        End If

                        ' Cleared only when the backup went ahead, even if the disk save then
                        ' failed.
                        booShoppingListChanged = False

                    End If

                Catch exp As Exception
                    SetMouseCursor(Me, enumMouseCursor.Arrow) ' done
                    ShowUnexpectedError(ERROR_UNABLE_TO_SAVE_RECIPE, exp)
                    ' restore old versions from copies

                    SavedLists.Clear()
                    SavedLists.Merge(ThisSavedListsTable)
                    SavedListItems.Clear()
                    SavedListItems.Merge(ThisSavedListItemsTable)

                End Try

            End If

            ' whether successful or not, dispose of the form now
            SaveRecipeForm.Dispose()

        Else
            Beep()
        End If

    End Sub

#End Region

#End Region

End Class

Module Protect

    ' I know, this is fugly.
    Public Function NumberOfMatchingHardwareIDs(ByVal strThisRegCode As String) As Integer
        Dim ThisCPU As String
        Dim ThisHDD As String
        Dim ThisMB As String
        Dim ThisMAC As String
        Dim strCPU As String
        Dim strHDD As String
        Dim strMB As String
        Dim intMatches As Integer = 0

        ' A reg code is four 5-character hashed groups in the order CPU, HDD, MB, MAC. Any other
        ' length returns 0 without reading the hardware.
        If Len(strThisRegCode) = 20 Then

            ' get current values
            gstrThisPCsInstallCode = ThisPCsInstallCode(ThisCPU, ThisHDD, ThisMB, ThisMAC)

            ' first, hash the current values for this PC
            strCPU = MiniHash(ThisCPU, 5)
            strHDD = MiniHash(ThisHDD, 5)
            strMB = MiniHash(ThisMB, 5)
            Dim strMAC As String = MiniHash(ThisMAC, 5)

            ' second, compare this PC to the values stored in the reg code,
            ' five hashed chars per hardware ID

            ' CPU
            If strCPU = Mid(strThisRegCode, 1, 5) Then intMatches += 1

            ' HDD
            If strHDD = Mid(strThisRegCode, 6, 5) Then intMatches += 1

            ' MB
            If strMB = Mid(strThisRegCode, 11, 5) Then intMatches += 1

            ' MAC
            If strMAC = Mid(strThisRegCode, 16, 5) Then intMatches += 1

            ' The result runs from 0 to 4, one point per group that matches.
            Return intMatches

        Else
            ' wrong length reg code
            Return 0
        End If

    End Function

    ' this hashes a string for use in a reg code
    ' returns the requested number of upper-case chars of an SHA256 Base64 hash,
    ' with the "=" padding char replaced by "Z"
    Private Function MiniHash(ByVal strInput As String, ByVal intLength As Integer) As String

        ' add a salt
        ' produce an SHA256 Base64 string wrt strInput
        ' and return the requested number of chars

        Dim ByteSaltAndPassword() As Byte
        Dim strThisHash As String

        ' The salt is prefixed to every input, so changing it changes every hash and no existing
        ' reg code would match any more.
        ByteSaltAndPassword = Encoding.UTF8.GetBytes("SALT_PLACEHOLDER" & strInput)

        Dim s As SHA256 = New SHA256CryptoServiceProvider()
        ' SHA-256 gives 32 bytes, which Base64 turns into 44 characters ending in one "=". With a
        ' length of 5, Right therefore keeps four hash characters plus that "=", so the last
        ' character of every group is always "Z" after the replace below.
        strThisHash = Convert.ToBase64String(s.ComputeHash(ByteSaltAndPassword))

        ' shorten or pad with Xs to fill requested length
        If Len(strThisHash) >= intLength Then
            strThisHash = Microsoft.VisualBasic.Right(strThisHash, intLength)
        Else
            ' pad
            strThisHash = StrDup(intLength - Len(strThisHash), "X") & strThisHash
        End If

        ' replace the padding char
        strThisHash = Replace(UCase(strThisHash), "=", "Z")

        Return strThisHash

    End Function

    Private Sub Get_HWIDs(ByRef ThisCPU As String, ByRef ThisHDD As String, ByRef ThisMB As String, ByRef ThisMAC As String)

        Dim NewComputer As clsComputerInfo = New clsComputerInfo() ' object to return all the info
        ThisCPU = NewComputer.GetProcessorId()
        ThisHDD = NewComputer.GetVolumeSerial()
        ThisMB = NewComputer.GetMotherBoardID()
        ThisMAC = NewComputer.GetMACAddress()

    End Sub

    Public Function ThisPCsInstallCode(Optional ByRef ThisCPU As String = "", Optional ByRef ThisHDD As String = "", Optional ByRef ThisMB As String = "", Optional ByRef ThisMAC As String = "") As String

        Dim strCPU As String
        Dim strHDD As String
        Dim strMB As String
        Dim strMAC As String

        ' Any WMI failure, including a property that returns Nothing and then has ToString called
        ' on it, ends up here.
        Try
            Get_HWIDs(strCPU, strHDD, strMB, strMAC)
        Catch ex As Exception
            ' End stops the application immediately after the alert, so no caller continues
            ' without hardware IDs.
            ShowAlert("This version of SLM is not compatible with this computer. For assistance, email help@listmaker.example and mention this information: {0}. SLM will now close.", ex.Message)
            End
        End Try

        ' CPU: 3 chars
        Select Case Len(strCPU)
            Case Is >= 3
                ' Only the last characters of a long ID count.
                strCPU = Shift7(Right(strCPU, 3))
            Case 2
                strCPU = Shift7(strCPU) & "J"
            Case 1
                strCPU = Shift7(strCPU) & "KE"
            Case 0
                strCPU = "CPM"
        End Select

        ' HDD: 5 chars
        Select Case Len(strHDD)
            Case Is >= 5
                strHDD = Shift7(Right(strHDD, 5))
            Case 4
                strHDD = Shift7(strHDD) & "T"
            Case 3
                strHDD = Shift7(strHDD) & "TR"
            Case 2
                strHDD = Shift7(strHDD) & "TRX"
            Case 1
                strHDD = Shift7(strHDD) & "TRXJ"
            Case 0
                strHDD = "ZEHDR"
        End Select

        ' MB: 3 chars
        Select Case Len(strMB)
            Case Is >= 3
                strMB = Shift7(Right(strMB, 3))
            Case 2
                strMB = Shift7(strMB) & "O"
            Case 1
                strMB = Shift7(strMB) & "OP"
            Case 0
                strMB = "NBD"
        End Select

        ' MAC: 4 chars
        Select Case Len(strMAC)
            Case Is >= 4
                strMAC = Shift7(Right(strMAC, 4))
            Case 3
                strMAC = Shift7(strMAC) & "A"
            Case 2
                strMAC = Shift7(strMAC) & "AD"
            Case 1
                strMAC = Shift7(strMAC) & "ADQ"
            Case 0
                strMAC = "MXGM"
        End Select

        ThisCPU = strCPU
        ThisHDD = strHDD
        ThisMB = strMB
        ThisMAC = strMAC

        ' The order here must match the group order checked against the reg code.
        Return strCPU & strHDD & strMB & strMAC

    End Function

    ' shifts each char by 7, keeping the result within A-Z and 1-9
    Public Function Shift7(ByVal strInput As String) As String

        Dim intN As Integer
        Dim intAsc As Integer
        Dim intLen As Integer
        Dim objChar As Object
        Dim strOutput As String = ""

        intLen = Len(strInput)

        If intLen > 0 Then
            ' Upper-casing first means "a" and "A" shift to the same output.
            strInput = UCase(strInput)
            For intN = 1 To intLen
                objChar = Mid(strInput, intN, 1)
                intAsc = Asc(objChar)
                intAsc += 7
                ' Each code is pushed back into A-Z (65-90) or 1-9 (49-57). For example, "Z" is
                ' 90+7=97, which becomes 97-26=71, "G". "5" is 53+7=60, which becomes 60-9=51,
                ' "3". "9" gives 64-9=55 and "0" gives 55, so both become "7". "0" is never
                ' produced.
                Do While Not (intAsc >= 65 And intAsc <= 90) And Not (intAsc >= 49 And intAsc <= 57)
                    If intAsc > 90 Then
                        intAsc -= 26
                    ElseIf intAsc < 65 And intAsc > 57 Then
                        intAsc -= 9
                    ElseIf intAsc < 49 Then
                        intAsc += 10
                    End If
                Loop
                strOutput &= Chr(intAsc)
            Next
        Else
            ' An empty input comes back empty. The callers never pass one, because length 0 gets a
            ' constant instead.
            strOutput = strInput
        End If

        Return strOutput

    End Function

    Private Class clsComputerInfo

        Friend Function GetProcessorId() As String
            ' Uses the last CPU identifier returned

            Dim strProcessorId As String = String.Empty

            Dim query As SelectQuery = New SelectQuery("Win32_processor")
            Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)

            For Each info As ManagementObject In search.Get()
                ' When there are several processors, the last one returned wins. With none, the
                ' result is empty.
                strProcessorId = info("processorId").ToString()
            Next

            Return strProcessorId
        End Function

        Friend Function GetMACAddress() As String
            ' Return MAC address of first IP-enabled card.  Not guaranteed to always be the same card.

            Dim mc As ManagementClass
            mc = New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            Dim strMACAddress As String = String.Empty

            For Each mo As ManagementObject In moc

                If (strMACAddress.Equals(String.Empty)) Then

                    ' Only the first IP-enabled adapter is used. With none, the result stays empty
                    ' and maps to the MAC constant.
                    If CBool(mo("IPEnabled")) Then

                        strMACAddress = mo("MacAddress").ToString()
                    End If
                    mo.Dispose()
                End If

                ' Colons are removed, so only the address characters reach the shifting step.
                strMACAddress = strMACAddress.Replace(":", String.Empty)

            Next

            Return strMACAddress

        End Function

        'Return HDD serial number
        Friend Function GetVolumeSerial(Optional ByVal strDriveLetter As String = "C") As String
            ' This reads the volume serial of drive C: unless another letter is given.
            Dim disk As ManagementObject = New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", strDriveLetter))
            disk.Get()

            Return disk("VolumeSerialNumber").ToString()

        End Function

        'Return Mother Board serial number of the last motherboard returned
        Friend Function GetMotherBoardID() As String
            ' Return motherboard serial number

            Dim strMotherBoardID As String = String.Empty

            Dim query As SelectQuery = New SelectQuery("Win32_BaseBoard")
            Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)

            For Each info As ManagementObject In search.Get()
                ' As with the CPU, the last board returned wins, and none gives an empty string.
                strMotherBoardID = info("SerialNumber").ToString()
            Next

            Return strMotherBoardID
        End Function

    End Class

End Module
