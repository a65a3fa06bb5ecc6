Public Class PreferencesForm

    ' Public variables to hold information about whether the Settings Form made changes requiring a refresh
    Public booNeedToRedrawMainListsDisplay As Boolean = False
    ''' <summary>
    ''' These flags are set as soon as the matching control changes, whether or not OK is pressed
    ''' afterwards.
    ''' </summary>
    Public booNeedToRedrawCategoriesDisplay As Boolean = False
    Public booNeedToRefreshQuickCommentUnitsList As Boolean = False

    ' This marked as true after Settings Form has completed loading, so that warning not triggered during final loading events.
    Private booAfterLoad As Boolean = False

    ' --------------------------------------------------------------
    ' Load form.
    ' --------------------------------------------------------------
    Private Sub PreferencesForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Ensure all variables are saved.
        My.Settings.Save()

        Dim strList As String
        Dim i As Integer

        ' Text Size drop-down list.
        i = 6
        ' Adds the sizes 6 through 24 inclusive (19 items), all numeric, so the CInt in
        ' butOK_Click always gets a number.
        Do
            Me.lstTextSize.Items.Add(CStr(i))
            i = i + 1
        Loop Until i > 24
        Me.lstTextSize.SelectedItem = CStr(My.Settings.Main_Window_Lists_FontSize)
        ' A stored size outside 6 to 24 matches no item, so the list falls back to 14.
        If Me.lstTextSize.SelectedIndex = -1 Then Me.lstTextSize.SelectedItem = CStr(14)

        ' Column Width drop-down list.
        Me.lstColumnWidth.Items.Add("Automatic")
        Me.lstColumnWidth.Items.Add("Narrow")
        Me.lstColumnWidth.Items.Add("Medium")
        Me.lstColumnWidth.Items.Add("Wide")
        Me.lstColumnWidth.Items.Add("Extra-Wide")
        ' Each factor here must match a mapping in butOK_Click. A stored value not listed shows as
        ' Medium, so pressing OK then saves 17.
        Select Case My.Settings.Master_List_Column_Width_Factor
            Case -1 : Me.lstColumnWidth.SelectedItem = "Automatic"
            Case 14 : Me.lstColumnWidth.SelectedItem = "Narrow"
            Case 17 : Me.lstColumnWidth.SelectedItem = "Medium"
            Case 21 : Me.lstColumnWidth.SelectedItem = "Wide"
            Case 25 : Me.lstColumnWidth.SelectedItem = "Extra-Wide"
            Case Else : Me.lstColumnWidth.SelectedItem = "Medium"
        End Select

        ' Add extra items dropdown.
        Me.lstAddExtraItems.Items.Add("Always Ask")
        Me.lstAddExtraItems.Items.Add("Yes")
        Me.lstAddExtraItems.Items.Add("No")
        ' The stored text must match an item exactly, or nothing is selected.
        Me.lstAddExtraItems.SelectedItem = My.Settings.Add_Extra_Items

        ' Default delivery method dropdown situated in the "Group Box #2" box.
        Me.lstDefaultDelivery.Items.Add("Last Used")
        Me.lstDefaultDelivery.Items.Add("Print")
        Me.lstDefaultDelivery.Items.Add("Send via Email")
        Me.lstDefaultDelivery.Items.Add("Copy to Clipboard")
        Me.lstDefaultDelivery.Items.Add("Save Text File")
        Me.lstDefaultDelivery.SelectedItem = My.Settings.Default_List_Delivery_Method

        ' Checkboxes situated in the "Group Box #2" box.
        Me.chkPrintSeparatorLines.Checked = My.Settings.Include_Aisle_Separator_Lines
        Me.chkReverseOrder.Checked = My.Settings.Reverse_List_Order

        ' Show Categories
        Me.chkShowCategories.Checked = My.Settings.Show_Categories

        ' Show Hover Help Tips
        Me.chkShowHoverHelp.Checked = My.Settings.ShowHoverHelp

        ' Both buttons are set so exactly one is checked. booAfterLoad is still False here, so the
        ' warning alert does not fire.
        Me.rbWarningOn.Checked = My.Settings.ShowWarningMessages
        Me.rbWarningOff.Checked = (Not My.Settings.ShowWarningMessages)

        ' Quick Comment Units.
        strList = ""
        ' Empty units are skipped, so gaps between slots close up. Each kept unit ends with
        ' vbCrLf, one unit per line.
        If My.Settings.Unit0 <> "" Then strList = My.Settings.Unit0 & vbCrLf
        If My.Settings.Unit1 <> "" Then strList = strList & My.Settings.Unit1 & vbCrLf
        If My.Settings.Unit2 <> "" Then strList = strList & My.Settings.Unit2 & vbCrLf
        If My.Settings.Unit3 <> "" Then strList = strList & My.Settings.Unit3 & vbCrLf
        If My.Settings.Unit4 <> "" Then strList = strList & My.Settings.Unit4 & vbCrLf
        If My.Settings.Unit5 <> "" Then strList = strList & My.Settings.Unit5 & vbCrLf
        If My.Settings.Unit6 <> "" Then strList = strList & My.Settings.Unit6 & vbCrLf
        If My.Settings.Unit7 <> "" Then strList = strList & My.Settings.Unit7 & vbCrLf
        If My.Settings.Unit8 <> "" Then strList = strList & My.Settings.Unit8 & vbCrLf
        If My.Settings.Unit9 <> "" Then strList = strList & My.Settings.Unit9 & vbCrLf
        Me.txtUnits.Text = strList

        ' Turn on flags as required.
        booAfterLoad = True ' used only to determine, on activating a radio button, whether it's a genuine change by the user or an initialisation by the app.

        ' Disable OK button.
        Me.butOK.Enabled = False

    End Sub

    ' ------------------------------------------------------------------------
    ' When the form is shown or re-shown, set the focus on the Cancel button.
    ' ------------------------------------------------------------------------
    Private Sub PreferencesForm_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' OK starts disabled, so focus goes to Cancel. An immediate Enter then closes without
        ' saving.
        Me.butCancel.Focus()
    End Sub

    ' ------------------------------------------------------------------------------------
    ' Click sub: OK button
    ' ------------------------------------------------------------------------------------
    Private Sub butOK_Click(sender As System.Object, e As System.EventArgs) Handles butOK.Click

        ' Save the selected settings.

        ' First Group Box box.
        Select Case Me.lstColumnWidth.SelectedItem
            Case "Automatic" : My.Settings.Master_List_Column_Width_Factor = -1
            Case "Narrow" : My.Settings.Master_List_Column_Width_Factor = 14
            Case "Medium" : My.Settings.Master_List_Column_Width_Factor = 17
            Case "Wide" : My.Settings.Master_List_Column_Width_Factor = 21
            Case "Extra-Wide" : My.Settings.Master_List_Column_Width_Factor = 25
        End Select

        My.Settings.Main_Window_Lists_FontSize = CInt(Me.lstTextSize.SelectedItem)

        ' Second Group Box box.
        My.Settings.Include_Aisle_Separator_Lines = Me.chkPrintSeparatorLines.Checked
        My.Settings.Reverse_List_Order = Me.chkReverseOrder.Checked
        My.Settings.Show_Categories = Me.chkShowCategories.Checked
        My.Settings.ShowHoverHelp = Me.chkShowHoverHelp.Checked
        My.Settings.Default_List_Delivery_Method = CStr(Me.lstDefaultDelivery.SelectedItem)
        My.Settings.Add_Extra_Items = CStr(Me.lstAddExtraItems.SelectedItem)

        ' Warning Messages Group Box box.
        gbooShowWarningMessages = Me.rbWarningOn.Checked
        My.Settings.ShowWarningMessages = gbooShowWarningMessages

        ' Quick Comment Units.
        My.Settings.Unit0 = ""
        My.Settings.Unit1 = ""
        My.Settings.Unit2 = ""
        My.Settings.Unit3 = ""
        My.Settings.Unit4 = ""
        My.Settings.Unit5 = ""
        My.Settings.Unit6 = ""
        My.Settings.Unit7 = ""
        My.Settings.Unit8 = ""
        My.Settings.Unit9 = ""
        ' Blank lines are dropped and the rest are trimmed, so " kg", "", "lb" becomes Unit0 =
        ' "kg" and Unit1 = "lb".
        If Me.txtUnits.Lines.Count > 0 Then
            Dim strArr(9) As String
            Dim x As Integer = 0
            For Each strLine As String In Me.txtUnits.Lines
                strLine = Trim(strLine)
                If Len(strLine) > 0 Then
                    strArr(x) = strLine
                    x += 1
                    ' Stops at ten units, matching strArr(0 To 9) and the ten settings. Without
                    ' this exit, an eleventh line would index past the array.
                    If x = 10 Then Exit For
                End If
            Next
            My.Settings.Unit0 = strArr(0)
            My.Settings.Unit1 = strArr(1)
            My.Settings.Unit2 = strArr(2)
            My.Settings.Unit3 = strArr(3)
            My.Settings.Unit4 = strArr(4)
            My.Settings.Unit5 = strArr(5)
            My.Settings.Unit6 = strArr(6)
            My.Settings.Unit7 = strArr(7)
            My.Settings.Unit8 = strArr(8)
            My.Settings.Unit9 = strArr(9)
        End If

        ' Settings are persisted only here. Cancel skips this, so nothing chosen in the dialog is
        ' written.
        My.Settings.Save()

    End Sub

    ' ------------------------------------------------------------------------------------
    ' Click sub: any combo box after a selected index change.
    ' ------------------------------------------------------------------------------------
    Private Sub ListBoxes_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstTextSize.SelectedIndexChanged, lstColumnWidth.SelectedIndexChanged
        Me.booNeedToRedrawMainListsDisplay = True
        ' Load-time selections also raise this event. The Load handler disables OK again once
        ' loading is done.
        Me.butOK.Enabled = True
    End Sub

    ' ------------------------------------------------------------------------------------
    ' Click sub: any checkbox that has been checked or unchecked.
    ' ------------------------------------------------------------------------------------
    Private Sub Checkboxes_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPrintSeparatorLines.CheckedChanged, chkReverseOrder.CheckedChanged
        Me.butOK.Enabled = True
    End Sub

    ' ------------------------------------------------------------------------------------
    ' Click sub: any radio button that has been checked or unchecked.
    ' ------------------------------------------------------------------------------------
    Private Sub RadioButtons_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbWarningOff.CheckedChanged, rbWarningOn.CheckedChanged
        Me.butOK.Enabled = True


        ' Warn user when turning warnings messages off.
        ' =============================================
        If booAfterLoad _
                And sender.name = "rbWarningOff" _
                    And Me.rbWarningOff.Checked Then
            ' CheckedChanged fires on both buttons when the choice flips. Checking the sender and
            ' booAfterLoad shows this alert once, only for a user switch to Off.
            ShowAlert("Please note! Turning off Warning Messages can result in lost data if you are not very careful! It is recommended to leave Warning Messages turned on.", "Shopping List Manager")
        End If

    End Sub

    ' ------------------------------------------------------------------------------------
    ' Click sub: the delivery method and extra items dropdown lists.
    ' ------------------------------------------------------------------------------------
    Private Sub ListListBoxes_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstDefaultDelivery.SelectedIndexChanged, lstAddExtraItems.SelectedIndexChanged
        Me.butOK.Enabled = True
    End Sub

    ' ------------------------------------------------------------------------------------
    ' Click sub: show categories.
    ' ------------------------------------------------------------------------------------
    Private Sub chkShowCategories_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkShowCategories.CheckedChanged
        Me.booNeedToRedrawCategoriesDisplay = True
        Me.butOK.Enabled = True
    End Sub

    ' ------------------------------------------------------------------------------------
    ' Click sub: any textboxes that have changed.
    ' ------------------------------------------------------------------------------------
    Private Sub txtUnits_TextChanged(sender As Object, e As System.EventArgs) Handles txtUnits.TextChanged
        ' Any edit raises this flag, even one that leaves the same units after trimming.
        Me.booNeedToRefreshQuickCommentUnitsList = True
        Me.butOK.Enabled = True
    End Sub

    ' ------------------------------------------------------------------------------------
    ' Click sub: the Help icon of the menu.
    ' ------------------------------------------------------------------------------------
    Private Sub PreferencesForm_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowWebHelp(Me, "Preferences")
        e.Cancel = True
    End Sub

    Private Sub chkShowHoverHelp_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkShowHoverHelp.CheckedChanged
        Me.butOK.Enabled = True
    End Sub

    Private Sub txtUnits_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnits.KeyPress

    End Sub

End Class
