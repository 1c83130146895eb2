' Holds the crossword form's state fields, eight arrow image key names and the controls that the
' Windows Forms designer creates and wires to events. Groups of indexed controls (text pictures,
' scroll bars, word-count labels and menu items numbered from 0) are declared one by one and also
' collected into VB6 compatibility arrays, so one handler can serve a whole group by index.
' Dispose frees the designer's component container before handing off to the base Form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCrossword
	Inherits System.Windows.Forms.Form
	
	
	
	'=========================================================
	' Source:      frmCrossword.frm
	' Class:       Form frmCrossword
	'=========================================================
	
	Const meintForm As modForms.genuForm = modForms.genuForm.Crossword

    '============================================================
    ' Form module
    '============================================================
    Private mblnInitializeDone As Boolean
    ''' <summary>
    ''' Like the other Boolean flags here, this starts as False when the form is created.
    ''' </summary>
    Private mblnActivated As Boolean

    ''' <summary>
    ''' The eight key strings go clockwise from up through right-up, right, right-down, down,
    ''' left-down and left to left-up, one for each straight and diagonal direction.
    ''' </summary>
    Private Const mstrIMAGE_KEY_ARROW_UP As String = "ArrowUp.bmp"
    Private Const mstrIMAGE_KEY_ARROW_RIGHT_UP As String = "ArrowRightUp.bmp"
    Private Const mstrIMAGE_KEY_ARROW_RIGHT As String = "ArrowRight.bmp"
    Private Const mstrIMAGE_KEY_ARROW_RIGHT_DOWN As String = "ArrowRightDown.bmp"
    Private Const mstrIMAGE_KEY_ARROW_DOWN As String = "ArrowDown.bmp"
    Private Const mstrIMAGE_KEY_ARROW_LEFT_DOWN As String = "ArrowLeftDown.bmp"
    Private Const mstrIMAGE_KEY_ARROW_LEFT As String = "ArrowLeft.bmp"
    Private Const mstrIMAGE_KEY_ARROW_LEFT_UP As String = "ArrowLeftUp.bmp"

    Private mHalfAnswer As clsHalf
    Private mVPAnswer As clsVP

    ' text screen position of a certain half of pic
    ' x & y distance of puzzle form from screen border
    Private mintInsetX_Px As Integer
    Private mintInsetY_Px As Integer
    ''' <summary>
    ''' A Date field starts at Date.MinValue until it is assigned, so code that reads it must not
    ''' assume that a pause has begun.
    ''' </summary>
    Private mdtmPauseBeginDate As Date
    Private mblnChangingVsb As Boolean
    Private mblnChanging As Boolean

    ' for clear text screen only indicate that a pic text can be cleared if a virtual picture borders graphically with another
    '  virtual picture that is already displayed in the pic text screen

    Friend Const mintN_FONT_SIZE As Integer = 6
    Friend Const mintN_TEXT_SIZE As Integer = 5

    Private mblnCalculating As Boolean

#Region "Windows Form Designer generated code "
	''' <summary>
	''' The components container is only disposed when Disposing is True, which is the path for an
	''' explicit Dispose call. On the finalizer path, managed objects may already be collected and
	''' must not be touched.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs on both paths, so the Form can always free its window handle and
		' child controls.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' The tooltip and the other components are created by the designer. The WithEvents fields let
	''' handlers bind to their events with Handles clauses.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents picSpecialChar As System.Windows.Forms.PictureBox
	''' <summary>
	''' The four scroll bars, numbered 0 to 3, sit beside the four text pictures _picText_0 to
	''' _picText_3 and share their index.
	''' </summary>
	Public WithEvents _vsbText_3 As System.Windows.Forms.VScrollBar
	Public WithEvents _vsbText_2 As System.Windows.Forms.VScrollBar
	Public WithEvents _vsbText_1 As System.Windows.Forms.VScrollBar
	Public WithEvents _vsbText_0 As System.Windows.Forms.VScrollBar
	Public WithEvents _picText_0 As System.Windows.Forms.PictureBox
	Public WithEvents _picText_1 As System.Windows.Forms.PictureBox
	Public WithEvents _picText_2 As System.Windows.Forms.PictureBox
	Public WithEvents _picText_3 As System.Windows.Forms.PictureBox
	''' <summary>
	''' These four labels are the indexed members of the lblWordsLeft array declared below.
	''' </summary>
	Public WithEvents _lblWordsLeft_0 As System.Windows.Forms.Label
	Public WithEvents _lblWordsLeft_1 As System.Windows.Forms.Label
	Public WithEvents _lblWordsLeft_2 As System.Windows.Forms.Label
	Public WithEvents _lblWordsLeft_3 As System.Windows.Forms.Label
	Public WithEvents f3dCrossword As System.Windows.Forms.Panel
	Public WithEvents cmdBackToSearch As System.Windows.Forms.Button
	Public WithEvents cmdAutoFind As System.Windows.Forms.Button
	Public WithEvents lstToFind As System.Windows.Forms.ListBox
	Public WithEvents lstFound As System.Windows.Forms.ListBox
	Public WithEvents lblToFind As System.Windows.Forms.Label
	Public WithEvents lblFound As System.Windows.Forms.Label
	Public WithEvents f3dSearchPuzzle As System.Windows.Forms.Panel
	Public WithEvents picCrossword As System.Windows.Forms.PictureBox
	''' <summary>
	''' The VB6 compatibility arrays (LabelArray, MenuItemArray and PictureBoxArray) raise a single
	''' event for all their members, and the handler gets the sender's index to tell them apart.
	''' </summary>
	Public WithEvents lblShpRect As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblWordsLeft As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents mnuFontMap As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents mnuFontSize As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents mnuTextPos As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents mnuTextSize As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	''' <summary>
	''' picText collects _picText_0 to _picText_3, so a control's position in this array equals the
	''' number in its name.
	''' </summary>
	Public WithEvents picText As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents mnsMain As System.Windows.Forms.MenuStrip
	Public WithEvents mmuUnit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuCancel As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuSettings As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuOptions As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuFont As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuText As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuMistakes As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuInfo As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' The font size items 0 to 3 are declared here, and items 4 and 5 are declared at the end of
	''' the region. Together they make six entries.
	''' </summary>
	Public WithEvents _mmuFontSize_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuFontSize_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuFontSize_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuFontSize_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuTextPos_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuTextPos_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuTextPos_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuTextPos_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuSep1 As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' The text size items run from 0 to 4, which gives five entries.
	''' </summary>
	Public WithEvents _mmuTextSize_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuTextSize_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuTextSize_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuTextSize_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuTextSize_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuShowMistakes As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuHelpContext As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuHelpContents As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuHelpIndex As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuSepInfoFile As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mmuInfoFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuInfoAbbrev As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuInfoMusic As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuSepFontMap As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' Index 1 is the only font map item declared, so a handler that looks up members by index
	''' should not expect an entry 0.
	''' </summary>
	Public WithEvents _mmuFontMap_1 As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' The arrow key names declared near the top of the class are the image key strings used with
	''' this ImageList.
	''' </summary>
	Public WithEvents imlArrow As System.Windows.Forms.ImageList
	Public WithEvents _cmdDirec_0 As System.Windows.Forms.Button
	Public WithEvents _cmdDirec_1 As System.Windows.Forms.Button
	Public WithEvents _cmdDirec_2 As System.Windows.Forms.Button
	Public WithEvents _cmdDirec_3 As System.Windows.Forms.Button
	''' <summary>
	''' The four text border labels share the same 0 to 3 numbering as the text pictures they belong
	''' to.
	''' </summary>
	Public WithEvents _lblShpTextBorder_0 As System.Windows.Forms.Label
	Public WithEvents _lblShpTextBorder_1 As System.Windows.Forms.Label
	Public WithEvents _lblShpTextBorder_2 As System.Windows.Forms.Label
	Public WithEvents _lblShpTextBorder_3 As System.Windows.Forms.Label
	Public WithEvents _mmuFontSize_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mmuFontSize_5 As System.Windows.Forms.ToolStripMenuItem
#End Region 

End Class
