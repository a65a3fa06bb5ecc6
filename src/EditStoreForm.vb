' Declares the state of a Windows Forms window for editing one store: its WithEvents controls, a
' working DataSet with its DataTables, the current store's text fields, and the fixed strings for
' captions and confirmation dialogs. The class is Partial and marked DesignerGenerated, so these
' members belong to the same class as its other parts, which read and write them. Many dialog
' texts hold numbered placeholders such as {0} and {1}, so each formatting call needs at least
' that many arguments. Several messages begin or end mid-sentence and only read correctly once a
' name or count is joined between them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EditStoreForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these controls are declared WithEvents, handlers elsewhere in the class can attach
    ''' to their events through Handles clauses. Friend access makes them reachable from any code in
    ''' the same assembly, not only this form.
    ''' </summary>
    Friend WithEvents txtAisle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents butAisleDown As System.Windows.Forms.Button
    Friend WithEvents butAisleUp As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lstAisles As System.Windows.Forms.ListView
    Friend WithEvents GroupBoxCategoryDetails As System.Windows.Forms.GroupBox
    Friend WithEvents butCategoryClear As System.Windows.Forms.Button
    Friend WithEvents butCategoryAdd As System.Windows.Forms.Button
    Friend WithEvents butCategoryUpdate As System.Windows.Forms.Button
    Friend WithEvents txtCategoryName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCategories As System.Windows.Forms.GroupBox
    Friend WithEvents lstCategories As System.Windows.Forms.ListView
    Friend WithEvents butCategoryMoveDown As System.Windows.Forms.Button
    Friend WithEvents butCategoryRemove As System.Windows.Forms.Button
    Friend WithEvents butCategoryMoveUp As System.Windows.Forms.Button
    Friend WithEvents butCategoryAppearance As System.Windows.Forms.Button
    Friend WithEvents GroupBoxCategoriesThisStore As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A CheckedListBox keeps a checked state for each entry separately from which entry is
    ''' selected, so reading the checked entries and reading the selection give different results.
    ''' </summary>
    Friend WithEvents chklistCategories As System.Windows.Forms.CheckedListBox
    Friend WithEvents butCategoryRemoveImage As System.Windows.Forms.Button
    Friend WithEvents butCategorySelectImage As System.Windows.Forms.Button
    Friend WithEvents timerHelp As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statuslabelHelp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statuslabelItems As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statuslabelAisles As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statuslabelListCategories As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtStoreCategories As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents butAddExistingItems As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtStorePrintNote As System.Windows.Forms.TextBox
    Friend WithEvents comboSavedList As System.Windows.Forms.ComboBox

#Region " Declaration of Variables: Tasks Performed by Main Window "
#End Region

#Region " Declaration of Variables: EditStore Form "
    ''' <summary>
    ''' A Date field holds Date.MinValue until it is assigned, so any elapsed-time check against it
    ''' gives a very large span before the first assignment.
    ''' </summary>
    Private HelpLabelStartTime As Date

    ''' <summary>
    ''' There is one Control field for each tab name constant below (TAB_ITEMS, TAB_AISLES,
    ''' TAB_CATEGORIES, TAB_STOREINFO). Each is Nothing until assigned, so code that calls Focus on
    ''' it must check for Nothing first.
    ''' </summary>
    Private ItemsTabFieldWithFocus As Control
    Private AislesTabFieldWithFocus As Control
    Private CategoriesTabFieldWithFocus As Control
    Private StoreInfoTabFieldWithFocus As Control

    ''' <summary>
    ''' An Integer field starts at 0 until it is assigned.
    ''' </summary>
    Private intNextAvailableItemID As Integer

    ''' <summary>
    ''' All of these references are Nothing until assigned. Under ADO.NET a DataTable can belong to
    ''' only one DataSet at a time, so a table already in another DataSet must be removed or copied
    ''' before it is added to dsetEdit.
    ''' </summary>
    Private dsetEdit As DataSet
    Private editMasterListItems As DataTable
    Private editItemAisleMappings As DataTable
    Private editStoreInfo As DataTable
    Private editDefinedCategories As DataTable
    Private editCategoryStoreMappings As DataTable
    Private editSavedLists As DataTable
    Private editSavedListItems As DataTable
    ''' <summary>
    ''' Unlike the fields around it, this table is Shared, so every open EditStoreForm uses the same
    ''' reference. Assigning it in one instance replaces it for all the others.
    ''' </summary>
    Private Shared editDefinedAisles As DataTable
#End Region

#Region " Declaration of Highest Category and Aisle Numbers "
    ''' <summary>
    ''' These are Public fields rather than properties, so any code holding the form can change them
    ''' without validation.
    ''' </summary>
    Public intHighestCategorySequence As Integer
    Public intHighestAisleNumber As Integer
#End Region

#Region " Declaration of Variables for Interacting with DB for Current Store "
    ''' <summary>
    ''' String fields are Nothing until assigned, so these must be set before calling instance
    ''' methods such as Trim on them.
    ''' </summary>
    Private strEditCurrentStoreName As String
    Private strEditCurrentStoreCity As String
    Private strEditCurrentStoreState As String
    Private strEditCurrentStoreZip As String
    Private strEditCurrentStoreDefaultSavedList As String
    Private strEditCurrentStorePrintNote As String
#End Region

#Region " Declaration of Constants Used in Querying of Other Databases "
    ''' <summary>
    ''' The seven codes only need to be distinct, for example as Select Case labels. Three of them,
    ''' the saved-list, recipe and category queries, come as a THISSTORE and ALLSTORES pair that
    ''' differ only in scope.
    ''' </summary>
    Const QUERY_SAVEDLISTS_WITH_ITEM_THISSTORE As Integer = 1
    Const QUERY_SAVEDLISTS_WITH_ITEM_ALLSTORES As Integer = 2
    Const QUERY_RECIPES_WITH_ITEM_THISSTORE As Integer = 3
    Const QUERY_RECIPES_WITH_ITEM_ALLSTORES As Integer = 4
    Const QUERY_ITEMS_IN_AISLE_THISSTORE As Integer = 5
    Const QUERY_ITEMS_IN_CATEGORY_THISSTORE As Integer = 6
    Const QUERY_ITEMS_IN_CATEGORY_ALLSTORES As Integer = 7
#End Region

#Region " Declaration of Constants Used in Moving Categories "
    ''' <summary>
    ''' Constants declared without an access modifier in a class are Private. A plain = comparison
    ''' of strings is case-sensitive by default (Option Compare Binary), so "Up" would not match
    ''' STR_UP.
    ''' </summary>
    Const STR_DOWN As String = "down"
    Const STR_UP As String = "up"
#End Region

#Region " Declaration of Constants Used for Tab Names and Button Names "
    ''' <summary>
    ''' These are text values, not tab indexes. TAB_STOREINFO contains a space, so any comparison
    ''' against it has to include that space.
    ''' </summary>
    Const TAB_ITEMS As String = "Items"
    Const TAB_AISLES As String = "Aisles"
    Const TAB_CATEGORIES As String = "Categories"
    Const TAB_STOREINFO As String = "Store Info"

    ''' <summary>
    ''' These are two different captions for the same closing action.
    ''' </summary>
    Const BUTTON_CLOSE As String = "Close"
    Const BUTTON_CANCEL As String = "Cancel"
#End Region

#Region " Declaration of Constants Used to Set Text in Multiple Fields at Once "
    ''' <summary>
    ''' The trailing space lets a store name be appended directly: "Editing " &amp; "Corner Market"
    ''' gives "Editing Corner Market".
    ''' </summary>
    Const WINDOW_TITLE_EDIT_STORE As String = "Editing "

    ''' <summary>
    ''' Each label ends in ": " so that a count can be appended, for example LABEL_ITEMS &amp; 42
    ''' gives "Items: 42".
    ''' </summary>
    Const LABEL_ITEMS As String = "Items: "
    Const LABEL_AISLES As String = "Aisles: "

    ' For GroupBoxCategoryDetails
    Const LABEL_CATEGORIES_SELECT_ICON1 As String = "Select &Icon..."
    Const LABEL_CATEGORIES_REMOVE_ICON1 As String = "Remo&ve Icon"
    Const LABEL_CATEGORIES_SELECT_ICON2 As String = "&Icon..."
    Const LABEL_CATEGORIES_REMOVE_ICON2 As String = "Remo&ve"
    Const LABEL_CATEGORIES_SELECT_ICON3 As String = "&Icon"
    Const LABEL_CATEGORIES_REMOVE_ICON3 As String = "&X"
#End Region

#Region " Declaration of Constants Used for Images "
    ' For Searching the Hard Drive for Replacement Image Selected 
#End Region

#Region " Declaration of Constants Used in Dialog Box Confirming Whether You Want to Cancel without Saving Changes "
    ''' <summary>
    ''' Each doubled vbNewLine leaves a blank line between the three paragraphs of the message.
    ''' </summary>
    Const DIALOG_CONFIRM_CANCEL_CHANGES_TITLE As String = "Discard All Changes?"
    Const DIALOG_CONFIRM_CANCEL_CHANGES As String = "You have made changes that have not yet been saved." & vbNewLine & vbNewLine & _
                                                    "Close this window anyway and discard your recent changes?" & vbNewLine & vbNewLine & _
                                                    "(Tip: Answering No will allow you to continue editing this store.)"
#End Region

#Region " Declaration of Constants Used in Troubleshooting Images "
    ''' <summary>
    ''' The message holds one placeholder, {0}, so formatting it needs one argument.
    ''' </summary>
    Const DIALOG_CANT_COPY_IMAGE_FILE As String = "Unable to copy the selected image file to this application's categories folder. It is recommended that you select an image file that is already located in the categories folder ({0})."
    Const DIALOG_FRAME_CATEGORIES_TITLE As String = "Categories in Use with this Store"
#End Region

#Region " Declaration of Constants Used in Adding an Item "
    Const DIALOG_CONFIRM_ADD_ITEM_TITLE As String = "Add Item"
    ''' <summary>
    ''' {0} and {2} each appear twice. String.Format repeats the same argument at each place it is
    ''' used, so String.Format(DIALOG_CONFIRM_ADD_ITEM, "Milk", "Dairy", "Drinks") names Milk three
    ''' times and Drinks twice.
    ''' </summary>
    Const DIALOG_CONFIRM_ADD_ITEM As String = "'{0}' already exists in another store, but in a different category, '{1}'. If you proceed, the category for '{0}' will be changed to '{2}' across all stores." & vbNewLine & vbNewLine & _
                "Do you want to proceed anyway?" & vbNewLine & vbNewLine & _
                "(Tip: To add this item to this store in the category '{2}' without changing the item's category in other stores, select No now and then give this item a slightly different name before adding it.)"
    ''' <summary>
    ''' This message takes two arguments, with {0} appearing twice.
    ''' </summary>
    Const DIALOG_CONFIRM_ADD_ITEM_CAPITALIZATION As String = "'{0}' already exists in the current store, but with different capitalization ('{1}'). Are you sure want to add '{0}' anyway?"
#End Region

#Region " Declaration of Constants Used in Renaming an Item "
    Const DIALOG_RENAME_ITEM_TITLE As String = "Rename Item"
    ''' <summary>
    ''' Here {1} is a count of stores, so 3 reads "another 3 stores". The SINGLE form below uses {1}
    ''' for a store's name instead, so the caller must pick the form by count and pass the matching
    ''' kind of value.
    ''' </summary>
    Const DIALOG_RENAME_ITEM_PLURAL As String = "The item you are renaming, '{0}', also exists in another {1} stores besides the current one. Do you want to rename it to '{2}' across all stores?" & vbNewLine & vbNewLine & _
                                                "(Tip: Answering No will only rename it in the store you are currently editing.)"
    Const DIALOG_RENAME_ITEM_SINGLE As String = "The item you are renaming, '{0}', also exists in another store, '{1}'. Do you want to rename it to '{2}' in both stores?" & vbNewLine & vbNewLine & _
                                                "(Tip: Answering No will only rename it in the store you are currently editing.)"
#End Region

#Region " Declaration of Constants Used in Removing an Item "
    Const DIALOG_CONFIRM_REMOVE_ITEM_TITLE As String = "Remove Item"
    ''' <summary>
    ''' The ONE forms take a single argument, while the MULTIPLE forms also take a count in {1}.
    ''' None ends in a question, so DIALOG_CONFIRM_REMOVE_ITEM_ENDING, which has no placeholders, is
    ''' the text that supplies one.
    ''' </summary>
    Const DIALOG_CONFIRM_REMOVE_ITEM_ONELIST_THISSTORE As String = "The selected item ('{0}') is included in a list saved while using this store. If you proceed, this item will also be removed from that saved list."
    Const DIALOG_CONFIRM_REMOVE_ITEM_MULTIPLELISTS_THISSTORE As String = "The selected item ('{0}') is included in {1} lists saved while using this store. If you proceed, this item will also be removed from those saved lists."

    Const DIALOG_CONFIRM_REMOVE_ITEM_ONERECIPE_THISSTORE As String = "The selected item ('{0}') is included in a recipe saved while using this store. If you proceed, this item will also be removed from that recipe."
    Const DIALOG_CONFIRM_REMOVE_ITEM_MULTIPLERECIPES_THISSTORE As String = "The selected item ('{0}') is included in {1} recipes saved while using this store. If you proceed, this item will also be removed from those recipes."

    Const DIALOG_CONFIRM_REMOVE_ITEM_ENDING As String = "Proceed with removing this item anyway?"
#End Region

#Region " Declaration of Constants Used in Removing an Aisle "
    Const DIALOG_CONFIRM_REMOVE_AISLE_TITLE As String = "Remove Aisle"
    ''' <summary>
    ''' These are fragments meant to surround a count and an aisle: "5" &amp;
    ''' DIALOG_CONFIRM_REMOVE_AISLE1 &amp; "7" &amp; DIALOG_CONFIRM_REMOVE_AISLE2 gives "5 items are
    ''' currently located in aisle 7. If you proceed...".
    ''' </summary>
    Const DIALOG_CONFIRM_REMOVE_AISLE1 As String = " items are currently located in aisle "
    Const DIALOG_CONFIRM_REMOVE_AISLE2 As String = ". If you proceed, these items will no longer be located in any aisle." & vbNewLine & vbNewLine & "Remove this aisle anyway?"
#End Region

#Region " Declaration of Constants Used in Setting Last Numbered Aisle "
    ''' <summary>
    ''' Both messages end with "0 and " so the upper bound can be appended, for example "...between
    ''' 0 and 30".
    ''' </summary>
    Const DIALOG_INVALID_INT_AISLE_NUM As String = "Numbered aisles must be between 0 and "
    Const DIALOG_INVALID_INT_AISLE_NUM_TITLE As String = "Invalid Numbered Aisle"
    Const DIALOG_INVALID_LNA As String = "The Last Numbered Aisle most be a whole number from 0 to "
    Const DIALOG_INVALID_LNA_TITLE As String = "Invalid Last Numbered Aisle"

    Const DIALOG_CONFIRM_REMOVE_AISLES_TITLE As String = "Remove Aisles"
    ''' <summary>
    ''' These build one message in three pieces: AISLES1 &amp; 10 &amp; AISLES2 &amp; 3 &amp;
    ''' AISLES3 reads "...larger than 10 will be removed..." and then "...remove these 3 aisles?".
    ''' </summary>
    Const DIALOG_CONFIRM_REMOVE_AISLES1 As String = "If you proceed, all numbered aisles in this store larger than "
    Const DIALOG_CONFIRM_REMOVE_AISLES2 As String = " will be removed from this store, and any items located in those aisles will no longer be located in any aisle." & vbNewLine & vbNewLine & "Are you sure you want to remove these "
    Const DIALOG_CONFIRM_REMOVE_AISLES3 As String = " aisles?"

    ''' <summary>
    ''' This is the single-aisle form. It has only two pieces, AISLES1a &amp; 10 &amp; AISLES2A,
    ''' because "this one aisle" replaces the count.
    ''' </summary>
    Const DIALOG_CONFIRM_REMOVE_AISLES1a As String = "If you proceed, the one numbered aisle in this store larger than "
    Const DIALOG_CONFIRM_REMOVE_AISLES2A As String = " will be removed from this store, and any items located in this aisle will no longer be located in any aisle." & vbNewLine & vbNewLine & "Are you sure you want to remove this one aisle?"
#End Region

#Region " Declaration of Constants Used in Removing a Category "
    ''' <summary>
    ''' Both texts open with a closing quote, so the text placed before them has to end with an
    ''' opening quote and the category name. The 2A form covers the current store only.
    ''' </summary>
    Const DIALOG_CONFIRM_REMOVE_CATEGORY2 As String = "' (across all stores). If you proceed, these items will no longer be assigned to any category." & vbNewLine & vbNewLine & "Remove this category anyway?" & vbNewLine & vbNewLine & "(Tip: To remove this category from the current store only, select No now and then uncheck this category's checkbox in the 'Categories Available for this Store' list, below.)"
    Const DIALOG_CONFIRM_REMOVE_CATEGORY2A As String = "' in the current store. If you proceed, these items will no longer be selectable by category." & vbNewLine & vbNewLine & "Remove this category from the current store anyway?"
#End Region

    ''' <summary>
    ''' This message has no placeholders, so it can be shown as it stands.
    ''' </summary>
    Const ERROR_UNABLE_TO_UPDATE_CATEGORY As String = "Whoops, a problem occurred while trying to update category."

#Region " Declaration of Constants Used in Adding an Existing Item "

    Const DIALOG_OTHER_ITEMS_TITLE As String = "Add Existing Items"
    ''' <summary>
    ''' This message takes no arguments.
    ''' </summary>
    Const DIALOG_NO_OTHER_ITEMS As String = "There are no items in other stores which can be added to this store."

#Region " Declaration of Constants Used in Adding an Aisle "
    ''' <summary>
    ''' This error text has no placeholders.
    ''' </summary>
    Const ERROR_UNABLE_TO_ADD_AISLE As String = "Whoops, a problem occurred while trying to add the aisle."
#End Region

#Region " Declaration of Constants Used in Adding an Item "
    ''' <summary>
    ''' This error text has no placeholders.
    ''' </summary>
    Const ERROR_UNABLE_TO_ADD_ITEM As String = "Whoops, a problem occurred while trying to add the item."
#End Region

#End Region

#Region " Declaration of Constants Used in Updating an Item "
    Const DIALOG_CONFIRM_UPDATE_ITEM_TITLE As String = "Update Item"
    ''' <summary>
    ''' This text takes four arguments: {0} is the old name, {1} the new name, {2} the existing
    ''' category and {3} the chosen category.
    ''' </summary>
    Const DIALOG_CONFIRM_UPDATE_ITEM_NEW_NAME_EXISTS_IN_ANOTHER_STORE As String = "You are renaming this item from '{0}' to '{1}'. '{1}' already exists in at least one other store, but in category '{2}', which is different from the category you selected here, '{3}'. If you proceed, the category for '{1}' will be changed to '{3}' across all stores." & vbNewLine & vbNewLine & _
                                                            "Do you want to proceed anyway?" & vbNewLine & vbNewLine & _
                                                            "(Tip: To use item '{1}' in this store under category '{3}' without changing the item's category in other stores, select No now and then give this item a slightly different name before updating it.)"
    ''' <summary>
    ''' {3} here is a store count, so 4 gives "across all 4 stores". The DURING_RENAME variant drops
    ''' the item name and shifts its slots down to {0} through {2}.
    ''' </summary>
    Const DIALOG_CONFIRM_UPDATE_ITEM_CHANGING_CATEGORY As String = "You are changing the category for '{0}' from '{1}' to '{2}'. If you proceed, the category for '{0}' will be changed to '{2}' across all {3} stores that include this item." & vbNewLine & vbNewLine & _
                                                            "Do you want to proceed anyway?" & vbNewLine & vbNewLine & _
                                                            "(Tip: To use this item in this store under category '{2}' without changing the item's category in other stores, select No now and then give this item a slightly different name before updating it.)"
    Const DIALOG_CONFIRM_UPDATE_ITEM_CHANGING_CATEGORY_DURING_RENAME As String = "You are changing the category for this item from '{0}' to '{1}'. If you proceed, its category will be changed to '{1}' across all {2} stores that include this item." & vbNewLine & vbNewLine & _
                                                            "Do you want to proceed anyway?" & vbNewLine & vbNewLine & _
                                                            "(Tip: To use this item in this store under category '{1}' without changing the item's category in other stores, select No now and then give this item a slightly different name before updating it.)"

    ''' <summary>
    ''' These are fragments joined around counts. ERROR_UNABLE_TO_UPDATE_ITEM &amp;
    ''' ERROR_UNABLE_TO_UPDATE_ITEM1 &amp; 2 &amp; ERROR_UNABLE_TO_UPDATE_ITEM2 reads "Unable to
    ''' update item. Its index appears 2 times in the Items database.". ITEM3 is the other ending,
    ''' ITEM4 stands alone, and ITEM5 starts with a space so it can be appended last.
    ''' </summary>
    Const ERROR_UNABLE_TO_UPDATE_ITEM As String = "Unable to update item."
    Const ERROR_UNABLE_TO_UPDATE_ITEM1 As String = " Its index appears "
    Const ERROR_UNABLE_TO_UPDATE_ITEM2 As String = " times in the Items database."
    Const ERROR_UNABLE_TO_UPDATE_ITEM3 As String = " times in the Aisles Mapping database."
    Const ERROR_UNABLE_TO_UPDATE_ITEM4 As String = " Its index does not appear in the Item-Aisles Mapping database."
    Const ERROR_UNABLE_TO_UPDATE_ITEM5 As String = " NOTE: Due this error, all changes made in the Edit Store window thus far will be discarded, to avoid further corrupting your Shopping List Manager database."

#End Region

#Region " Declaration of Constants Used in Adding a Category "
    Const DIALOG_ADD_CATEGORY_TITLE As String = "Add Category"
    ''' <summary>
    ''' This is a yes/no question with a tip paragraph, separated by blank lines.
    ''' </summary>
    Const DIALOG_ADD_CATEGORY_TO_ALL_STORES As String = "Do you want add this category to all stores?" & vbNewLine & vbNewLine & "(Tip: To add this category only to the current store, select No now. You can always edit other stores in future to make this category active for them.)"
    ''' <summary>
    ''' Joined with ERROR_ALREADY_EXISTS, which starts with a space, this reads "Unable to add
    ''' category. It already exists in this store."
    ''' </summary>
    Const ERROR_UNABLE_TO_ADD_CATEGORY As String = "Unable to add category."
    Const ERROR_ALREADY_EXISTS As String = " It already exists in this store."
#End Region

#Region " Declaration of Constants Used for Errors Related to Tab: Items "
    ''' <summary>
    ''' These two messages differ only in whether the category or the aisle is named.
    ''' </summary>
    Const ERROR_UNRECOGNIZED_CATEGORY As String = "Unable to add/update item - unrecognized category selected."
    Const ERROR_UNRECOGNIZED_AISLE As String = "Unable to add/update item - unrecognized aisle entered."
#End Region

    ''' <summary>
    ''' Built as DIALOG_SUCCESSFULLY_ADDED_ITEMS1 &amp; n &amp; an ending, with the title and ending
    ''' chosen by n. For n = 1 the singular parts give "Successfully added 1 item to the current
    ''' store...", and for n = 4 the plural parts give "Successfully added 4 items...".
    ''' </summary>
    Const DIALOG_SUCCESSFULLY_ADDED_ITEMS1 As String = "Successfully added "
    Const DIALOG_SUCCESSFULLY_ADDED_ITEMS_TITLE_PLURAL As String = "Items Added"
    Const DIALOG_SUCCESSFULLY_ADDED_ITEMS2_PLURAL As String = " items to the current store. Remember to set the aisle locations for these items in the current store!"
    Const DIALOG_SUCCESSFULLY_ADDED_ITEMS_TITLE_SINGULAR As String = "Item Added"
    Const DIALOG_SUCCESSFULLY_ADDED_ITEMS2_SINGULAR As String = " item to the current store. Remember to set the aisle location for this item in the current store!"


#Region " Declaration of Constants Used in Reporting Errors in Store Info Fields "
    Const DIALOG_INFO_FIELDS_TITLE As String = "Store Details"
    ''' <summary>
    ''' Neither the title nor the message has a placeholder, so both can be shown unchanged.
    ''' </summary>
    Const DIALOG_INFO_FIELDS As String = "The Store Name and City fields in the Store Info tab must be filled in before your changes may be saved."
#End Region

End Class
