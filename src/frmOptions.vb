Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports assemblyInfo
Imports DevComponents.DotNetBar.Controls
Imports cwDatabase
Imports cwLanguage
Imports System
Imports cwSetupWizardGui
Imports Microsoft.VisualBasic.CompilerServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Declared without an initializer, so it stays Nothing until something assigns it, and any
    ''' code that disposes it must check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents makes each control visible across the assembly. A Handles clause binds to
    ''' the field, not to the object, so assigning a new instance to a field detaches handlers from
    ''' the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' A FolderBrowserDialog is a component rather than a control, so it has no place in the form's
    ''' layout. ShowDialog blocks until the user closes it, and SelectedPath should only be read
    ''' when the result is OK.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnOK As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip instance can serve every control on the form, because each control gets its own
    ''' text through SetToolTip on this shared object.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tabBasic As DevComponents.DotNetBar.TabItem
    ''' <summary>
    ''' DevComponents tabs come in pairs, a TabItem for the header and a TabControlPanel for the
    ''' content. Renaming or removing one side of a pair without the other leaves a header with no
    ''' content or a panel that is never shown.
    ''' </summary>
    Friend WithEvents TabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabGeneral As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabSolidWorks As DevComponents.DotNetBar.TabItem
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen. Code that reads the selection should handle -1
    ''' rather than assume an item exists.
    ''' </summary>
    Friend WithEvents cboUnits As System.Windows.Forms.ComboBox
    Friend WithEvents lblDisplayUnits As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked is a plain Boolean unless ThreeState is enabled. With ThreeState on, CheckState can
    ''' also be Indeterminate, and Checked reports True in that state.
    ''' </summary>
    Friend WithEvents chkConstrainGeometry As System.Windows.Forms.CheckBox
    Friend WithEvents chkFixComponents As System.Windows.Forms.CheckBox
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabIDFExport As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel7 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents gbWarnings As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TextBox.Text returns an empty string rather than Nothing when the box is empty. Any number
    ''' typed into one of these warning boxes arrives as text and has to be converted before use.
    ''' </summary>
    Friend WithEvents txtNoteWarning As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtAreaWarning As System.Windows.Forms.TextBox
    Friend WithEvents lblFilledAreas As System.Windows.Forms.Label
    Friend WithEvents txtPadWarning As System.Windows.Forms.TextBox
    Friend WithEvents lblPads As System.Windows.Forms.Label
    Friend WithEvents txtTraceWarning As System.Windows.Forms.TextBox
    Friend WithEvents lblTraces As System.Windows.Forms.Label
    Friend WithEvents txtOutlineWarning As System.Windows.Forms.TextBox
    Friend WithEvents lblKeepout As System.Windows.Forms.Label
    Friend WithEvents txtHoleWarning As System.Windows.Forms.TextBox
    Friend WithEvents lblDrilledHoles As System.Windows.Forms.Label
    Friend WithEvents txtComponentWarning As System.Windows.Forms.TextBox
    Friend WithEvents lblNewComponents As System.Windows.Forms.Label
    Friend WithEvents lblWarnings As System.Windows.Forms.Label
    Friend WithEvents tabWarnings As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel5 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabFeatures As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel10 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabLibrary As DevComponents.DotNetBar.TabItem
    ''' <summary>
    ''' In a ListView, sub-item index 0 is the item's own text. The four headers declared below map
    ''' to indexes 0 to 3 in the order they were added to Columns, not in the order their fields are
    ''' declared.
    ''' </summary>
    Friend WithEvents lvColours As System.Windows.Forms.ListView
    Friend WithEvents colFeature As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControlPanel12 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents gbRotations As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A CheckedListBox tracks checked items apart from the selected item. CheckedItems and
    ''' CheckedIndices give the ticked entries, and SelectedIndex gives only the highlighted one.
    ''' </summary>
    Friend WithEvents clbSystems As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblReverse As System.Windows.Forms.Label
    Friend WithEvents TabIDFImport As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel13 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabPADSImport As DevComponents.DotNetBar.TabItem
    Friend WithEvents lblPADSPrefix As System.Windows.Forms.Label
    Friend WithEvents txtPADSHolePrefix As System.Windows.Forms.TextBox
    Friend WithEvents chkSwapName As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' RadioButtons only exclude one another within a single parent container. This pair, like
    ''' rbAddtoFile/rbCreateNew and rbIDZ/rbIDX, acts as one choice only while both buttons share a
    ''' parent.
    ''' </summary>
    Friend WithEvents rdColourByName As System.Windows.Forms.RadioButton
    Friend WithEvents rdColourByNumber As System.Windows.Forms.RadioButton
    Friend WithEvents gbPrompt As System.Windows.Forms.GroupBox
    Friend WithEvents chkComponentSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoardSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCreation As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetConfigurationToPart As System.Windows.Forms.CheckBox
    Friend WithEvents TabControlPanel6 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents gbNameNewParts As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' When DropDownStyle allows typing, Text can hold a value that is not in Items. Reading
    ''' SelectedItem instead would then give Nothing.
    ''' </summary>
    Friend WithEvents cboSecondaryName As System.Windows.Forms.ComboBox
    Friend WithEvents cboNameDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents lblFirstPart As System.Windows.Forms.Label
    Friend WithEvents gpChangeFiles As System.Windows.Forms.GroupBox
    Friend WithEvents rbAddtoFile As System.Windows.Forms.RadioButton
    Friend WithEvents rbCreateNew As System.Windows.Forms.RadioButton
    Friend WithEvents gpFileFormat As System.Windows.Forms.GroupBox
    Friend WithEvents rbIDZ As System.Windows.Forms.RadioButton
    Friend WithEvents rbIDX As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' DevComponents ButtonItem objects are items hosted by a DotNetBar container rather than
    ''' standalone controls, so they are sized and placed by that host.
    ''' </summary>
    Friend WithEvents btnThermal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TabControlPanel17 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabThermal As DevComponents.DotNetBar.TabItem
    Friend WithEvents chkComponentProperties As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoardProperties As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Two instances of the same custom control type. Each instance keeps its own contents, so each
    ''' one must be loaded and read on its own.
    ''' </summary>
    Friend WithEvents CtlCustomProperties2 As cwCustomControls.ctlCustomProperties
    Friend WithEvents CtlCustomProperties1 As cwCustomControls.ctlCustomProperties
    Friend WithEvents btnResetThermalProperties As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents chkZoomRotation As System.Windows.Forms.CheckBox
    Friend WithEvents gbExportWizard As System.Windows.Forms.GroupBox
    Friend WithEvents chkFeatureNameWarn As System.Windows.Forms.CheckBox
    Friend WithEvents gpSetup As System.Windows.Forms.GroupBox
    Friend WithEvents lblWizard2 As System.Windows.Forms.Label
    Friend WithEvents lblWizard As System.Windows.Forms.Label
    Friend WithEvents btnShowWizard As System.Windows.Forms.Button
    Friend WithEvents chkIgnoreBelowBoard As System.Windows.Forms.CheckBox
    Friend WithEvents chkIgnoreWithoutRefDes As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyFilters As System.Windows.Forms.CheckBox
    Friend WithEvents lblFiltersFile As System.Windows.Forms.Label
    ''' <summary>
    ''' Text holds whatever the user typed or a browse action filled in. Nothing here checks that
    ''' the path exists, so code that reads it must handle missing or empty paths.
    ''' </summary>
    Friend WithEvents txtFiltersFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseFiltersFile As System.Windows.Forms.Button
    Friend WithEvents lblFilters As System.Windows.Forms.Label
    Friend WithEvents txtFiltersFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseFiltersFolder As System.Windows.Forms.Button
    Friend WithEvents OpenFile_CW_lite As System.Windows.Forms.CheckBox
#End Region

    'Used to get the information for the text box
    Private AppName As String
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. The VB = operator treats Nothing and
    ''' "" as equal, but member calls such as .Length or .Trim on an unset field throw
    ''' NullReferenceException.
    ''' </summary>
    Private ShortAppName As String
    ''' <summary>
    ''' These plain String fields are Private and lack WithEvents, so only code inside this class
    ''' reads or writes them.
    ''' </summary>
    Private CADSystemName As String

    ' To store the feature that is being used to assign the colour to
    ' Class for retrieving text from the language databases

End Class
