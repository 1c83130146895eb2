Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDBEdit
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Identifies this form within modForms.genuForm, so code can pass it wherever a genuForm value
	''' is expected.
	''' </summary>
	Private Const meintForm As modForms.genuForm = modForms.genuForm.DBEdit
	
	'True if the form has ever been initialized
	Private mblnInitializeDone As Boolean
	'True if the form is the active form
	Private mblnActivated As Boolean
	
	'limits and step of the display size factor
	Private Const msngDISPLAY_SIZE_FAC_MIN As Single = 0.2F
	''' <summary>
	''' The range 0.2 to 5.0 includes 1.0. The F suffix keeps each literal a Single and avoids a
	''' narrowing conversion from Double under Option Strict.
	''' </summary>
	Private Const msngDISPLAY_SIZE_FAC_MAX As Single = 5.0F
	''' <summary>
	''' A step above 1 stays valid only while it is smaller than the span between the minimum and
	''' the maximum.
	''' </summary>
	Private Const msngDISPLAY_SIZE_FAC_STEP As Single = 1.2F
	
	'limits and step of the RTF height factor
	Private Const msngRTF_HEIGHT_FAC_MIN As Single = 0.5F
	''' <summary>
	''' The height range 0.5 to 5.0 is narrower at the low end than the display size range and also
	''' includes 1.0.
	''' </summary>
	Private Const msngRTF_HEIGHT_FAC_MAX As Single = 5.0F
	''' <summary>
	''' Same step as the display size factor, 1.2, but each one is applied within its own limits.
	''' </summary>
	Private Const msngRTF_HEIGHT_FAC_STEP As Single = 1.2F
	
	'grid dimensions
	Friend Const mintGRID_ROW_HEADERS_WIDTH_PX As Integer = 24
	''' <summary>
	''' These widths are in pixels and Friend, so any class in the assembly that lays out grids
	''' depends on these values.
	''' </summary>
	Friend Const mintGRID_ID_COLUMN_WIDTH_PX As Integer = 47
	Friend Const mintGRID_VSB_WIDTH_PX As Integer = 24
	
	''' <summary>
	''' Not a constant, so the gap in pixels is assigned at run time rather than fixed here.
	''' </summary>
	Private mintRTF_GAP_px As Integer
	
	''' <summary>
	''' Both row scope constants are True, so any branch that tests them for False cannot run while
	''' they keep this value.
	''' </summary>
	Private Const mblnROW_SCOPE_COMMIT_VOC As Boolean = True
	Private Const mblnROW_SCOPE_COMMIT_CAT As Boolean = True
	
	'=================================================================================
	'user-defined objects
	'=================================================================================
	
	'class to handle text with numbers format in edit fields
	
	'class for all rich-text-box controls
	
	'class for text separator controls
	
	'source of special characters (characters beyond ASCII 255 which may be used as font names)
	
	'class to handle all DataGridView-related actions for the voc in the Table tab
	Private mVirtualDgvVoc As clsVirtualDgvVoc
	
	'class to handle all DataGridView-related actions for the cat in the Table tab
	
	'structure to store searching results (ID-Nr where search found a result)
	Private mSearchResultPos As clsSearchResultPos
	
	'=================================================================================
	'other variables
	'=================================================================================
	
	'current voc ID (CurEntry() objects may not yet be changed) (from vbDialogs: CurVocID())
	Private mintCurVocID As Integer
	
	'Current selection of the form (from vbDialogs: CurEntry())
	
	'Current view properties
	
	'current view (font) expansion
	Private mintExpMax As Integer 'max expansion factor
	''' <summary>
	''' Together with mintExpMax and mintExpNorm, these bound the view expansion.
	''' </summary>
	Private mintExpMin As Integer 'min expansion factor
	Private mintExpNorm As Integer 'normal expansion factor (slider bar's smallChange)
	
	'Alignment of pictures in boxes
	Private mshoAlX As Short
	''' <summary>
	''' Alignment uses Short while the insets use Integer, so mixing them in arithmetic widens to
	''' Integer.
	''' </summary>
	Private mshoAlY As Short
	
	'Minimum distance of picture from box border
	Private mintInsetX_Px As Integer
	''' <summary>
	''' The _Px suffix marks both insets as pixels, like the grid constants.
	''' </summary>
	Private mintInsetY_Px As Integer
	
	'Cache of defined views
	
	'size of displayed items on screen
	
	'size of RTF text boxes
	
	'visibility globals (does not include custom views)
	Private mblnVisVok As Boolean
	''' <summary>
	''' These flags cover only the fixed boxes. Custom views are tracked separately.
	''' </summary>
	Private mblnVisAdd As Boolean
	Private mblnVisMed As Boolean
	Private mblnVisView As Boolean
	Private mblnVisTab As Boolean
	
	'Cat field type of the columns in cboCatField() in the Table tab
	Private meintCboCatFieldType() As modMain.genuFT
	
	'Associates the cbo cat field listindices in the Table tab with a cat table (curCat1()/curCat2())
	Private mCatEntryRef() As clsCatEntryRef
	
	'type of DataGridView edit control
	
	'name of DataGridView edit control fields
	
	'cat table component for the I-th Table tab entry box control (-1 for voc)
	Private meintCboCatTableType() As modMain.genuFT
	
	'Highest existing genuFT constant for cat table component for the I-th Table tab entry box control
	Private mintNCboCatTableType As Integer
	
	'Number of allowed cat table components for the I-th Table tab entry box control
	Private mintMCboCatTableType As Integer
	
	'Counters for the code of the unique procedures
	Private mintChanging As Integer
	
	''' <summary>
	''' Set while vsbNum is being changed, like the other mblnChanging flags, so its handlers can
	''' tell such changes apart.
	''' </summary>
	Private mblnChangingVsbNum As Boolean
	
	''' <summary>
	''' Same role for chkEmpty.
	''' </summary>
	Private mblnChangingChkEmpty As Boolean
	
	''' <summary>
	''' Same role for cboStyle.
	''' </summary>
	Private mblnChangingCboStyle As Boolean
	
	'True if changing hsbAdd() controls or loading Add tab
	Friend mblnChangingHsbAdds As Boolean
	
	'True if changing hsbMed() controls or loading Med tab
	Friend mblnChangingHsbMeds As Boolean
	
	'True if changing txtLines() controls
	Friend mblnChangingTxtLines As Boolean
	
	'True if changing cboCatField() controls
	Friend mblnChangingCboCatField As Boolean
	
	'True if changing cboCatEntry() controls
	Friend mblnChangingCboCatEntry As Boolean
	
	'True if changing dgvVoc.columns(...).minimumWidth or resizing form
	Private mblnChangingDgvVocColumnWidth As Boolean
	
	'True if changing tabEdit.selectedIndex
	Private mblnChangingTabEdit As Boolean
	
	'=================================================================================
	'control arrays
	'=================================================================================
	
	'constants
	
	' used for dimensioning
	' Constant definitions
	Private Const mintM_CAT_TABLE As Integer = 3
	
	' Created variables
	
	'Controls for pasting of text
	
	''' <summary>
	''' Holds a single text box, not an array, unlike the fields above it.
	''' </summary>
	Private txtLastSearchFocus As System.Windows.Forms.TextBox
	
	Private mintNTabControl As Integer
	Private mintMTabControl As Integer
	''' <summary>
	''' Count that goes with the mmuStyle() array.
	''' </summary>
	Private mintNMmuStyle As Integer
	Private mblnGivePoints As Boolean
	Private mblnGiveVoc As Boolean
	Private mblnShowingFontMap As Boolean
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Public, unlike the Friend designer controls below, so it is visible outside the assembly.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents imlMedia As System.Windows.Forms.ImageList
	Friend WithEvents lblMedIcon_1_4 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_1_3 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_1_2 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_1_1 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_1_0 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_2_4 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_2_3 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_2_2 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_2_1 As System.Windows.Forms.Label
	Friend WithEvents lblMedIcon_2_0 As System.Windows.Forms.Label
	Friend WithEvents mmuCancel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuZGreekToBwGrkl As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuEditTable As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuEditTableFillDown As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuEditTableFillUp As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuEditAddCopy As System.Windows.Forms.ToolStripMenuItem
	
End Class
