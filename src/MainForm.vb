' Declares the main window of a Windows Forms app as a designer-managed partial class: its control
' references, private state fields, public fields open to other code, and the message text and
' numeric constants its UI uses. The controls are declared WithEvents, so event handlers can
' attach to them with Handles clauses. Many message constants are composite format strings whose
' numbered placeholders must be filled with String.Format-style calls. Others are joined at
' compile time from literals and vbCrLf. The Imports bring in file I/O, component model, printing
' and WMI namespaces.
Imports System.IO
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Management
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Under the usual designer convention, this container collects components created for the form
    ''' so they can be disposed together with it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly. WithEvents means
    ''' assigning a new object to the field moves any Handles-bound handlers to that object, so
    ''' these fields should be reassigned only on purpose.
    ''' </summary>
    Friend WithEvents panelMasterListControls As System.Windows.Forms.Panel
    Friend WithEvents panelShoppingListButtons As System.Windows.Forms.Panel
    Friend WithEvents pictTriangle As System.Windows.Forms.PictureBox
    Friend WithEvents ImportStoreDataMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportStoreDataMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpTipsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpGettingStartedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterRegistrationCodeMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Each Boolean field starts as False until code sets it, so each related option starts
    ''' switched off.
    ''' </summary>
    Private booShowCategories As Boolean
    Private booShowHoverHelp As Boolean
    ''' <summary>
    ''' Both references stay Nothing until assigned, so any read must allow for Nothing before the
    ''' first button or label is stored.
    ''' </summary>
    Private LastCatButton As System.Windows.Forms.Button
    Private CurrentJumpLetter As System.Windows.Forms.Label
    ''' <summary>
    ''' Integer state starts at 0, so an index or count held here begins at the first position or at
    ''' zero.
    ''' </summary>
    Private intFlashIndex As Integer
    Private HighestShownCategory As Integer
    ''' <summary>
    ''' Until it is set, this holds DateTime.MinValue, so an elapsed time measured from it before
    ''' assignment would be huge.
    ''' </summary>
    Private HelpLabelStartTime As DateTime
    Private intMasterListColumnWidthFactor As Integer
    ''' <summary>
    ''' Starts False, so a freshly created form counts as having no unsaved change to its shopping
    ''' list.
    ''' </summary>
    Private booShoppingListChanged As Boolean
    ''' <summary>
    ''' These four fields are Public and have no property wrapper, so any code holding a MainForm
    ''' reference can read or overwrite them with no validation.
    ''' </summary>
    Public pintListItemsToSave As Integer
    Public pbooListItemsHaveComments As Boolean
    Public pintRecipeItemsToSave As Integer
    Public pbooSelectedItemsOnly As Boolean

    ''' <summary>
    ''' Literal button caption. Its wording must match wherever the caption text is compared or
    ''' shown.
    ''' </summary>
    Private Const REMOVE_BUTTON_TEXT_SINGULAR As String = "Remove Item"
    Private Const STR_COUPON As String = "COUPON"
    Private Const REMOVE_COMMENT As String = "Remove Comment"
    Private Const REMOVE_ALL_COMMENTS As String = "Remove All Comments"
    Private Const STR_COMMENT_FOR_SINGLE As String = "Comment for "
    ''' <summary>
    ''' {0} takes the count, so String.Format with 3 yields "Comment for 3 Selected Items".
    ''' STR_COMMENT_FOR_SINGLE instead ends in a space, ready for a name to be appended.
    ''' </summary>
    Private Const STR_COMMENT_FOR_MULTIPLE As String = "Comment for {0} Selected Items"
    Private Const ALL_ITEMS_LIST_LABEL As String = "Store: "
    Private Const SHOPPING_LIST_LABEL As String = "Shopping list: "
    ''' <summary>
    ''' The leading space lets this follow a number directly, and STR_S adds the plural: "5" &amp;
    ''' LABEL_ITEM &amp; STR_S gives "5 items".
    ''' </summary>
    Private Const LABEL_ITEM As String = " item"
    Private Const STR_S As String = "s"
    Private Const STR_UNITS As String = "(units)"
    ''' <summary>
    ''' Two lengths of the same label text, so a caller can pick whichever fits the space available.
    ''' </summary>
    Private Const STR_QUICK_AMOUNT As String = "Quick amount:"
    Private Const STR_QUICK_AMT As String = "Quick amt:"
    Private Const SAVED_LIST_DETAILS As String = "List Details"
    Private Const SAVED_RECIPE_DETAILS As String = "Recipe Details"
    Private Const SELECT_SAVED_LIST_1 As String = "Select a Saved List"
    Private Const SELECT_SAVED_LIST_2 As String = "Select a saved list to add into your current shopping list."
    Private Const SELECT_SAVED_LIST_3 As String = "Show lists saved from:"
    Private Const SELECT_SAVED_RECIPE_1 As String = "Select a Recipe"
    Private Const SELECT_SAVED_RECIPE_2 As String = "Select a recipe to add into your current shopping list."
    Private Const SELECT_SAVED_RECIPE_3 As String = "Show recipes saved from:"
    Private Const DELETE_SAVED_LIST_1 As String = "Delete a Saved List"
    Private Const DELETE_SAVED_LIST_2 As String = "Select the saved list you wish to delete."
    Private Const DELETE_SAVED_LIST_3 As String = "Show lists saved from:"
    Private Const DELETE_SAVED_RECIPE_1 As String = "Delete a Saved Recipe"
    Private Const DELETE_SAVED_RECIPE_2 As String = "Select the saved recipe you wish to delete."
    Private Const DELETE_SAVED_RECIPE_3 As String = "Show recipes saved from:"
    Private Const DIALOG_DATAFILE_NOT_FOUND As String = "App Data File Not Found"
    ''' <summary>
    ''' {0} takes the file name. {1} appears between every sentence, so one argument value serves as
    ''' each separator.
    ''' </summary>
    Private Const DIALOG_NO_DATAFILE_REVERT_TO_BACKUP As String = "Whoops, the app's data file ({0}) seems to be missing, but a backup was found.{1}Do you want to try revert to an earlier version of your data file?{1}(Tip: If you answer No, the app will try restore its default data file.)"
    Private Const DIALOG_DATAFILE_PROBLEM As String = "There's a Problem with the App Data File"
    ''' <summary>
    ''' Placeholders need not appear in numeric order. Here {2} separates the sentences and {1}
    ''' carries the reported error text, so callers must pass arguments in index order (file name,
    ''' error, separator), not in the order they appear in the text.
    ''' </summary>
    Private Const DIALOG_LOAD_ERROR_REVERT_TO_BACKUP As String = "Whoops, a problem occurred while trying to load the app's data file '{0}'.{2}The reported error is: {1}{2}Do you want to try revert to an earlier version of your data file (and abandon the current one)?{2}(Tip: If you answer Yes, the above-named file will not be recoverable. If you think you may be able to solve the problem yourself, click No to close the app now.)"
    ''' <summary>
    ''' Only {2} is used. String.Format still throws FormatException unless at least three arguments
    ''' are passed, because every placeholder index must be lower than the argument count.
    ''' </summary>
    Private Const DIALOG_INIT_DATASET_FILE_LOAD As String = "As a last resort, SLM can revert to the default data file that ships with the app. Do you want to do this?{2}(Tip: If you think you can solve the problem yourself to retain your existing data, click No to close the app now. If you click Yes, all your existing data will be lost.)"
    Private Const DIALOG_NO_STORE_DATA_FOUND As String = "No store information found."
    ''' <summary>
    ''' vbCrLf is itself a constant, so this concatenation is legal in a Const. Each doubled vbCrLf
    ''' leaves a blank line between paragraphs.
    ''' </summary>
    Private Const DIALOG_SELECT_STORE_WARN_SHOPPING_LIST As String = "You are currently working on a shopping list. If you select a different store now, some or all of the items in your current shopping list may not have associated aisles in the other store you select." & vbCrLf & vbCrLf & "Do you want to select a different store anyway?" & vbCrLf & vbCrLf & "(Tip: You can turn off warning messages such as this one in Settings.)"
    Private Const DIALOG_EDIT_STORE_TITLE As String = "Edit Store"
    Private Const DIALOG_CONFIRM_CLEAR_SHOPPING_LIST As String = "Are you sure you want to clear your current shopping list?" & vbCrLf & vbCrLf & "(Tip: You can turn off warning messages such as this one in Settings.)"
    Private Const DIALOG_CONFIRM_CLEAR_SHOPPING_LIST_TITLE As String = "Clear Shopping List"
    Private Const DIALOG_CONFIRM_DELETE_LIST As String = "Are you sure you want to permanently delete saved list '{0}'?" & vbCrLf & vbCrLf & "(Tip: You can turn off warning messages such as this one in Settings.)"
    Private Const DIALOG_CONFIRM_DELETE_RECIPE As String = "Are you sure you want to permanently delete recipe '{0}'?" & vbCrLf & vbCrLf & "(Tip: You can turn off warning messages such as this one in Settings.)"
    Private Const DIALOG_CONFIRM_REMOVE_ITEMS As String = "Are you sure you want to remove the selected items?" & vbCrLf & vbCrLf & "(Tip: You can turn off warning messages such as this one in Settings.)"
    Private Const DIALOG_CONFIRM_REMOVE_ITEMS_TITLE As String = "Remove Items"
    ''' <summary>
    ''' These three parts are meant to be joined. DATA1 ends in a trailing space so appended text
    ''' follows it directly, and DATA2 ends with a blank line before the tip in DATA3.
    ''' </summary>
    Private Const ERROR_UNABLE_TO_EDIT_STORE_DATA1 As String = "Whoops, a problem occurred while trying to edit the current store. This is probably due to a corrupted app data file. This error occurred while processing "
    Private Const ERROR_UNABLE_TO_EDIT_STORE_DATA2 As String = "Do you want to try revert to an earlier version of your data file (and abandon the current one)?" & vbCrLf & vbCrLf
    Private Const ERROR_UNABLE_TO_EDIT_STORE_DATA3 As String = "(Tip: If you answer Yes, the current app data file will not be recoverable. If you think you may be able to solve the problem yourself, click No now.)"
    Private Const ERROR_UNABLE_TO_EDIT_STORE_DATA_TITLE As String = "Unable to Edit Store"
    ''' <summary>
    ''' Ends with ": " so an error description can be appended straight after it, as
    ''' DIALOG_CANT_ADD_EXTRA_ITEMS also allows.
    ''' </summary>
    Private Const DIALOG_CANT_RESTORE_ORIGINAL_DATA_FILE As String = "Whoops, a problem occurred while trying to restore the original app data file: "
    Private Const DIALOG_ADD_EXTRA_ITEMS As String = "Do you want to add any extra items to your shopping list? " & vbCrLf & vbCrLf & "This is intended for items that are not (yet) included in your store list." & vbCrLf & vbCrLf & "(Tip: You can prevent this question from appearing by changing the 'Add extra items' setting in Preferences.)"
    Private Const DIALOG_CANT_ADD_EXTRA_ITEMS As String = "Whoops, a problem occurred while trying to add additional items: "
    Private Const DIALOG_CANT_SELECT_STORE As String = "You are currently using the only defined store." & vbCrLf & vbCrLf & "(Tip: To create a new store, use the New Store toolbar button or menu option.)"
    Private Const DIALOG_SELECT_STORE_TITLE As String = "Select Store"
    Private Const DIALOG_NO_STORE_TO_DELETE As String = "You are currently using the only defined store - there are no other stores to delete."
    ''' <summary>
    ''' In a VB string literal, a doubled quote stands for one literal quote character, so the store
    ''' name that replaces {0} appears inside quotation marks.
    ''' </summary>
    Private Const DIALOG_CONFIRM_DELETE_STORE As String = "You are about to delete ""{0}"", including all its items and defined aisles." & vbCrLf & vbCrLf & "Are you sure?"
    Private Const DIALOG_DELETE_STORE_TITLE As String = "Delete Store"
    ''' <summary>
    ''' {0} takes a location. Unlike most other messages here, these hold no line breaks, so they
    ''' display as one paragraph.
    ''' </summary>
    Private Const ERROR_APP_USER_PERMISSIONS_FOLDER As String = "Unable to create a folder under User App Settings ({0}). This app requires write permissions to your computer's User App Settings area. Try running the app as Administrator."
    Private Const ERROR_APP_USER_PERMISSIONS_FILE As String = "Unable to create a file under User App Settings ({0}). This app requires write permissions to your computer's User App Settings area. Try running the app as Administrator."
    ''' <summary>
    ''' Needs two arguments, the source location for {0} and the destination for {1}, passed in that
    ''' order.
    ''' </summary>
    Private Const ERROR_APP_USER_PERMISSIONS_CATEGORY_IMAGES_COPY As String = "Unable to copy category images from {0} to {1}. This app requires write permissions to your computer's User App Settings area. Try running the app as Administrator."
    Private Const ERROR_UNABLE_TO_SAVE_LIST As String = "Whoops, a problem occurred while trying to save the list."
    Private Const ERROR_UNABLE_TO_SAVE_RECIPE As String = "Whoops, a problem occurred while trying to save the recipe."
    Private Const ERROR_UNABLE_TO_DELETE_LIST As String = "Whoops, a problem occurred while trying to delete the shopping list."
    Private Const ERROR_UNABLE_TO_DELETE_RECIPE As String = "Whoops, a problem occurred while trying to delete the recipe."
    Private Const ALERT_NO_SAVED_LISTS_AVAILABLE As String = "You don't have any saved shopping lists."
    Private Const ALERT_NO_RECIPES_AVAILABLE As String = "You don't have any saved recipes."
    Private Const ALERT_CURRENT_LIST_NOT_SAVED_OR_DELIVERED As String = "You haven't saved, printed or sent your current shopping list. Are you sure you want to exit now anyway?" & vbCrLf & vbCrLf & "(Tip: You can turn off warning messages such as this one in Settings.)"
    Private Const ALERT_CANT_EXPORT_TITLE As String = "Unable to Export Store Data"
    Private Const ALERT_NO_VALID_FOLDER As String = "Whoops! Unable to detect your system's My Documents or Desktop file locations."
    Private Const ALERT_NO_STORE_DATA As String = "Whoops! No items found to export in the current store."
    Private Const ALERT_EXPORT_ERROR As String = "Unable to export store data."
    ''' <summary>
    ''' {0} takes the store and {1} the exported file's path. STORE_EXPORTED2 is separate text for a
    ''' follow-up yes/no question.
    ''' </summary>
    Private Const STORE_EXPORTED1 As String = "The store data from {0} has been exported to file: {1}"
    Private Const STORE_EXPORTED2 As String = "Open file location now?"
    Private Const STORE_EXPORTED_TITLE As String = "Store Data Successfully Exported"
    Private Const CREATE_NEW_STORE_FAILED As String = "Whoops! The new store could not be created."
    Private Const DELETE_STORE_FAILED As String = "Whoops! Unable to delete the selected store."
    ''' <summary>
    ''' Integer limit kept as a named constant, so checks against it change in one place.
    ''' </summary>
    Private Const MAX_QUICK_COMMENT_LENGTH As Integer = 5
    Private Const NUM_CATEGORY_BUTTONS As Integer = 16
    ''' <summary>
    ''' These three distinct values work as a small enumeration of add modes. Any new mode needs a
    ''' value not already used here, or comparisons would confuse two modes.
    ''' </summary>
    Private Const ADD_MODE_REGULAR As Integer = 0
    Private Const ADD_MODE_COUPON As Integer = 1
    Private Const ADD_MODE_COMMENT As Integer = 2
End Class
