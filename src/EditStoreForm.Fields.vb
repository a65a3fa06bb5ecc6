' Holds the edit form's shared state flags and selection indexes, plus its constructor and
' disposal, which builds the designer's controls and later releases them.
Option Explicit On
Imports System.Math

Partial Public Class EditStoreForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public booStoreFileModified As Boolean = False
    Public booSuspendItemCheck As Boolean = False
    Dim booUnsavedChanges As Boolean = False
    Dim intSortColumn As Integer = -1
    Dim booCurrentlyUpdatingAisleCombos As Boolean = False
    Dim booDisableStoreInfoTextChangedEvent As Boolean = False
    Dim strSelectedAislesAfterAisle As String = ""
    Dim strSelectedCategoryImageFilespec As String = ""
    Dim booImageChanged As Boolean = False
    Dim boochklistCategoriesClickEvent As Boolean = False
    Dim booSuspendItemClick As Boolean = False
    ''' <summary>
    ''' The previous-selection indexes start at -1, which is below any zero-based list index.
    ''' </summary>
    Dim PreviouslySelectedItem As Integer = -1

    Dim booSuspendAisleClick As Boolean = False
    Dim PreviouslySelectedAisle As Integer = -1
    Dim booFirstNewCharacterInAisleBox As Boolean = False

    Dim booSuspendCategoryClick As Boolean = False
    Dim PreviouslySelectedCategory As Integer = -1

    Dim booFirstTimeAislesTab As Boolean = True
    Dim booFirstTimeCategoriesTab As Boolean = True
    Dim booFirstTimeStoreInfoTab As Boolean = True

    ''' <summary>
    ''' A Visual Basic Collection, so its items are indexed from one, not zero.
    ''' </summary>
    Public colCategoriesToDelete As New Collection

    ''' <summary>
    ''' InitializeComponent must run first, before any code touches the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed components
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
