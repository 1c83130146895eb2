' Declares a Windows form class holding a fixed form identifier, two Boolean flags and references
' to a clsTxtDate and a clsAudioQueue instance, with DirectX audio namespaces imported.
#Region "Imports"
Imports Vokabeltrainer.modUtilities
Imports Vokabeltrainer.modConstants
Imports Vokabeltrainer.modWinApi
Imports Vokabeltrainer.modTypes
Imports Vokabeltrainer.modVariables
Imports VB = Microsoft.VisualBasic
Imports Microsoft.DirectX
Imports Microsoft.DirectX.AudioVideoPlayback
Imports Microsoft.DirectX.DirectSound
#End Region

Friend Class frmZWavTrim
	Inherits System.Windows.Forms.Form
#Region "Definitions"
	''' <summary>
	''' Fixed entry of the modForms.genuForm enumeration that identifies this form.
	''' </summary>
	Const meintForm As modForms.genuForm = modForms.genuForm.ZWavTrim
	
    ''' <summary>
    ''' Both flags start as False, as Visual Basic defaults Boolean fields.
    ''' </summary>
    Dim mblnInitializeDone As Boolean
    Dim mblnActivated As Boolean
    ''' <summary>
    ''' Both object fields stay Nothing until some code assigns them.
    ''' </summary>
    Private mTxtDateTime As clsTxtDate

    Private mAudioQueue As clsAudioQueue

#End Region
End Class
