''' <summary>
''' Messages between the forms: each field is named after the form that reads it
''' (Form_mField), set by the form that opens or ends it.
''' </summary>
Friend Class clsNotify

    ' All forms
    Friend All_mblnChangingVsb As Boolean
    Friend All_mblnFromHint As Boolean

    ' Crossword: the entries up to this index are in the crossword already.
    Friend Crossword_mintToEnter As Integer

    Friend DBCat_mblnFromSort As Boolean
    Friend DBEdit_mblnFromMedShow As Boolean

    Friend Evaluate_mblnEvaluationMade As Boolean
    Friend Evaluate_mintLearnSysNBox As Integer

    Friend ExamResult_mintExamMark As Integer

    Friend ExportDB_mblnLoadStandard As Boolean

    Friend Filter_mblnMdiChild As Boolean

    ' Frame: the action to take when a working form ends (e.g. correcting an entry).
    Friend Frame_mAction As New clsFrameAction
    Friend Frame_mblnShutDown As Boolean
    Friend Frame_meintTextFileImportResult As frmTextFile.menuImportResult

    Friend Index_mblnCancelCreate As Boolean

    Friend Login_mblnFromMemo As Boolean

    ' Media dialog: the entry, its part and the media place to edit.
    Friend Media_mSelection As clsSelection
    Friend Media_mVMedsSignature As clsVMedsSignature
    Friend Media_meintMedType As genuMT
    Friend Media_mintISelection As Integer
    Friend Media_mintPart As Integer

    Friend Memo_mblnUseImages As Boolean
    Friend Memo_mstrUserName As String = ""
    Friend Memo_mstrUserShortcut As String = ""

    Friend Options_mblnFromFrame As Boolean

    Friend OutputFrame_meintTextFileImportResult As frmTextFile.menuImportResult

    Friend PrintCard_mblnLoadStandard As Boolean

    Friend PrintCardInfo_mSelection As clsSelection

    Friend TextFile_mblnImport As Boolean
    Friend TextFile_mblnLoadStandardTx As Boolean

    ' Training units (all train types): start, continue and the saved unit.
    Friend Train_mLearnSys As clsSys
    Friend Train_mblnContinueUnit As Boolean
    Friend Train_mblnStartUnit As Boolean
    Friend Train_mdtmSaveUnitDate As Date
    Friend Train_mstrSaveUnitPathFile As String = ""

    Friend Training_mblnCheat As Boolean

    Friend TutProgress_mblnPicBoxActive As Boolean

    Friend TutUnit_mblnNextUnit As Boolean

End Class
