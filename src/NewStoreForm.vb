Public Class NewStoreForm
    'Public variables to hold the store attribute info for the new store
    Public strNewStoreName, strNewStoreCity, strNewStoreState, strNewStoreZip As String

    Private booOKClicked As Boolean = False

    'Constants for dialog strings
    Private Const DIALOG_INFO_FIELDS_TITLE As String = "Store Details"
    Private Const DIALOG_INFO_FIELDS_MISSING As String = "The Store Name and City fields must both be filled in to create the store."
    Private Const DIALOG_INFO_FIELDS_DUPE As String = "An existing store already has the Store Name entered. Enter a different Store Name for the new store you are creating."

    Private Sub NewStoreForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.txtStoreName.Focus()
    End Sub

    Private Sub rbDuplicate_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbDuplicate.CheckedChanged
        'Enable the duplicate options panel when duplicate store radio button is checked
        Me.panelDupeOptions.Enabled = Me.rbDuplicate.Checked
    End Sub

    ''' <summary>
    ''' This only clears the highlight; setting it is left to LostFocus and the OK check.
    ''' </summary>
    Private Sub StoreInfoFields_TextChanged(sender As System.Windows.Forms.TextBox, e As System.EventArgs) Handles txtStoreName.TextChanged, txtStoreCity.TextChanged
        'Remove red background once the store name or city has content
        If Len(sender.Text) > 0 Then
            HighlightTextBox(sender, False)
        End If
    End Sub

    Private Sub TextBoxes_LostFocus(sender As System.Windows.Forms.TextBox, e As System.EventArgs) Handles txtStoreName.LostFocus, txtStoreCity.LostFocus, txtStoreState.LostFocus, txtStoreZip.LostFocus
        'Flag required fields that are empty
        If sender.Name = Me.txtStoreName.Name _
            Or sender.Name = Me.txtStoreCity.Name Then
            ' A box holding only spaces passes here but is trimmed to empty below; the OK check
            ' still rejects it.
            If Len(sender.Text) = 0 Then
                HighlightTextBox(sender, True)
            Else
                HighlightTextBox(sender, False)
            End If
        End If

        'Trim spaces from the text values
        Me.strNewStoreName = Trim(txtStoreName.Text)
        ' The strNew fields are set only here; OK runs this too, for the box that still has the
        ' focus when Enter is pressed.
        Me.txtStoreName.Text = strNewStoreName
        Me.strNewStoreCity = Trim(txtStoreCity.Text)
        Me.txtStoreCity.Text = strNewStoreCity
        Me.strNewStoreState = Trim(txtStoreState.Text)
        Me.txtStoreState.Text = strNewStoreState
        Me.strNewStoreZip = Trim(txtStoreZip.Text)
        Me.txtStoreZip.Text = strNewStoreZip
    End Sub

    Private Sub butOK_Click(sender As System.Object, e As System.EventArgs) Handles butOK.Click
        booOKClicked = True
    End Sub

    ''' <summary>
    ''' FormClosing runs for every close, so validation applies only when OK closes the form; Cancel
    ''' and the close box skip it. (Some runtimes raise FormClosing before butOK_Click.)
    ''' </summary>
    Private Sub NewStoreForm_FormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.FormClosing
        If Me.booOKClicked Or Me.DialogResult = DialogResult.OK Then
            TextBoxes_LostFocus(txtStoreName, e)
            If strNewStoreName = "" Or strNewStoreCity = "" Then 'Verify required information is entered
                'If user clicks OK but isn't done entering information, keep form open and highlight blank fields
                ShowAlert(DIALOG_INFO_FIELDS_MISSING, DIALOG_INFO_FIELDS_TITLE)

                'Keep the form from closing
                Me.booOKClicked = False
                ' Cancelling overrides the OK DialogResult of butOK and keeps the dialog open; the
                ' flag is cleared so a later Cancel is not validated.
                e.Cancel = True
                Me.DialogResult = DialogResult.None

                'Highlight required fields if empty when OK clicked
                If strNewStoreCity = "" Then
                    HighlightTextBox(txtStoreCity, True)
                    txtStoreCity.Focus()
                End If
                ' Name is checked after city so focus lands on the name when both are blank.
                If strNewStoreName = "" Then
                    HighlightTextBox(txtStoreName, True)
                    txtStoreName.Focus()
                End If

            ElseIf TableLookUp(StoreInfo, "StoreName", strNewStoreName, "StoreID") <> "" Then 'Verify that there are not duplicate stores
                ' A non-empty StoreID from the lookup means the trimmed name is already in use.
                ShowAlert(DIALOG_INFO_FIELDS_DUPE, DIALOG_INFO_FIELDS_TITLE)

                'Keep the form from closing
                Me.booOKClicked = False
                e.Cancel = True
                Me.DialogResult = DialogResult.None

                'Highlight the duplicate field
                HighlightTextBox(txtStoreName, True)
                txtStoreName.Focus()

            End If
        End If
    End Sub

    Private Sub NewStoreForm_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        'Display help topic
        ShowWebHelp(Me, "Stores_CreateNewStore")
        ' Handled here, so the form leaves its question-mark help mode.
        e.Cancel = True
    End Sub
End Class
