Imports System.IO

''' <summary>
''' The vocabulary file, the user's data of it and the edition gate: the sample file opened as the
''' main window opens it (gAct.LoadVT3VF), saved and opened again; the user's results and options
''' of the file; missing and broken files; the unlicensed edition's limits.
''' </summary>
<Collection("Program")>
Public Class VFTests
    Implements IDisposable

    Private ReadOnly mstrDir As String
    ''' <summary>
    ''' Holds the user data root that was in place before this test, so Dispose can put it back for
    ''' the other tests of the collection.
    ''' </summary>
    Private ReadOnly mstrRootOld As String

    Public Sub New()
        ' The "N" format gives 32 hex digits without hyphens, so each test instance works in a
        ' folder of its own.
        mstrDir = Path.Combine(Path.GetTempPath(), "VFTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(mstrDir)
        mstrRootOld = clsUser.mstrPathRoot
        ' User data is moved under the test folder before CreateGlobals builds the globals, so
        ' logins and saved results stay inside mstrDir.
        clsUser.mstrPathRoot = Path.Combine(mstrDir, "AppData")
        CreateGlobals()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        clsUser.mstrPathRoot = mstrRootOld
        Try
            ' Deletes recursively. Any failure here is swallowed, so cleanup cannot turn a passing
            ' test into a failing one.
            Directory.Delete(mstrDir, True)
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The sample file shipped with the program (copied beside it, or in src/Samples).
    ''' </summary>
    Private Shared Function SamplePathFile() As String
        ' The search walks upward from the program's base folder, checking Samples and src\Samples
        ' at each level. TrimEnd strips the trailing separator so GetDirectoryName yields the
        ' parent rather than the same folder, e.g. "...\bin\Debug\" goes to "...\bin". At the
        ' drive root, GetDirectoryName returns Nothing, the loop ends and FileNotFoundException is
        ' thrown.
        Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
        Do While strDir IsNot Nothing
            For Each strCand As String In New String() {Path.Combine(strDir, "Samples", "Beispiel.vok"), Path.Combine(strDir, "src", "Samples", "Beispiel.vok")}
                If File.Exists(strCand) Then Return strCand
            Next
            strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Throw New FileNotFoundException("Beispiel.vok")
    End Function

    Private Function CopySample() As String
        Dim strFile As String = Path.Combine(mstrDir, "Beispiel.vok")
        ' Overwrites any earlier copy, so every test edits its own copy and never the sample
        ' itself.
        File.Copy(SamplePathFile(), strFile, True)
        Return strFile
    End Function

    Private Function Open(ByVal vstrPathFile As String) As genuVFOpenError
        ' The folder and the file name are passed separately to LoadVT3VF, with the folder taken
        ' through PathOf.
        Return gAct.LoadVT3VF(gVF, gUser, gVFUserOpt, gResults, PathOf(vstrPathFile), Path.GetFileName(vstrPathFile), False)
    End Function

    Private Shared Function Snapshot() As List(Of String)
        Dim lst As New List(Of String)
        For Each row As DataRow In gVF.mdtabVoc.Select("", "Nr")
            ' Rows are read sorted by Nr. DateCreated is written in the sortable "s" form, so two
            ' snapshots compare as plain strings, independent of culture and to the second.
            lst.Add(String.Join("|", row("Nr"), row("L1"), row("L2"), row("C1"), row("C2"), row("Kapitel_Ref"), CDate(row("DateCreated")).ToString("s")))
        Next
        ' Chapters are added as "number=name" in Kapitel_Nr order, so a lost or renamed chapter
        ' also changes the list.
        For Each row As DataRow In gVF.mdset.Tables("Kapitel").Select("", "Kapitel_Nr")
            lst.Add(row("Kapitel_Nr") & "=" & row("Kapitel"))
        Next
        Return lst
    End Function

    <Fact>
    Public Sub Sample_OpensSavesAndReopens_WithEveryEntry()
        Dim strFile As String = CopySample()

        Assert.Equal(genuVFOpenError.None, Open(strFile))
        Assert.Equal(12, gVF.mintNVoc)
        Assert.Equal(12, gVF.mintVocIDMax)
        Assert.Equal("Deutsch", gVF.mstrLang(1))
        Assert.Equal("Englisch", gVF.mstrLang(2))
        Assert.Equal("Beispiel.vok", gAct.FileAndSuffix)
        ' The entry keeps its line breaks; the caption is its first line without tags.
        Dim row As DataRow = gVF.mdtabVoc.Rows.Find(1)
        Assert.Contains(vbCrLf & "  [lin]das Haus[/lin]", CStr(row(gVF.mstrCOL_STR_ENT(1))))
        Assert.Equal("the house", row("C2"))
        Assert.Equal(genuFT.SelRef, clsVF.GetFieldType(gVF.mdtabVoc.Columns(clsVF.IDRefColumn("Kapitel"))))
        Assert.Equal("1 Zu Hause", gVF.GetTableCont("Kapitel", 1, "Kapitel"))
        Dim lstBefore As List(Of String) = Snapshot()

        ' Write access is set before SaveVF, and the save is asserted to succeed.
        Assert.Equal(genuVFOpenError.None, gVF.SetWriteAccess(gAct.meintLocation, gAct.PathFile, False))
        Assert.True(gAct.SaveVF(gVF, gUser, False))
        Assert.Equal(genuVFOpenError.None, Open(strFile))

        Assert.Equal(12, gVF.mintNVoc)
        ' Equal lists mean that every entry's numbers, texts, captions, chapter and creation date
        ' came back unchanged.
        Assert.Equal(lstBefore, Snapshot())
        ' The entries are still found by their number.
        Assert.NotNull(gVF.mdtabVoc.Rows.Find(12))
    End Sub

    <Fact>
    Public Sub ChangedEntries_SurviveSaveAndReopen()
        Dim strFile As String = CopySample()
        Assert.Equal(genuVFOpenError.None, Open(strFile))

        ' An entry is added and one removed, as the editor does.
        Dim row As DataRow = gVF.mdtabVoc.NewRow
        row("Nr") = 13
        row(gVF.mstrCOL_STR_ENT(1)) = "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]die Katze[/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
        row(gVF.mstrCOL_STR_ENT(2)) = "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]the cat[/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
        gVF.mdtabVoc.Rows.Add(row)
        ' The captions C1 and C2 are computed from the tagged text, which is why Find(13) later
        ' reads "die Katze" from C1.
        gVF.VocCaptRefresh(row, 1)
        gVF.VocCaptRefresh(row, 2)
        ' One entry is added and one deleted, so the count stays at 12 while the highest ID
        ' becomes 13.
        gVF.mdtabVoc.Rows.Find(4).Delete()
        Assert.Equal(genuVFOpenError.None, gVF.SetWriteAccess(gAct.meintLocation, gAct.PathFile, False))
        Assert.True(gAct.SaveVF(gVF, gUser, False))

        Assert.Equal(genuVFOpenError.None, Open(strFile))
        Assert.Equal(12, gVF.mintNVoc)
        Assert.Equal(13, gVF.mintVocIDMax)
        Assert.Null(gVF.mdtabVoc.Rows.Find(4))
        Assert.Equal("die Katze", gVF.mdtabVoc.Rows.Find(13)("C1"))
    End Sub

    <Fact>
    Public Sub Results_AndUserOptions_SurviveSaveAndReopen()
        Dim strFile As String = CopySample()
        Assert.True(gUser.Login("Anna", "Anna"))
        Assert.Equal(genuVFOpenError.None, Open(strFile))
        ' A new user starts with every entry outside the tutorial's boxes.
        Assert.Equal(clsResults.mbytTUT_BOX_OUT, gResults.bytTutBox(3))

        gResults.bytValue(3) = 77
        gResults.bytTutBox(5) = 2
        gResults.sngLastLearned(12) = 45000.5!
        gResults(7) = 1
        gVFUserOpt.mstrSetSort = "{Voc.[DateCreated] DESC}"
        gVFUserOpt.mintFiltered = 1
        gTutorial.UsersUnitSize = 37
        ' A return of 0 is the success this test expects. CloseVF then clears the loaded data, and
        ' the empty mstrSetSort shows that the options were reset, so the reopen below really
        ' reads them from disk.
        Assert.Equal(0, gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial))
        gAct.CloseVF(gVF, gUser, gVFUserOpt, gResults, False, Nothing)
        Assert.False(gVF.IsLoaded)
        Assert.Equal("", gVFUserOpt.mstrSetSort)

        Assert.Equal(genuVFOpenError.None, Open(strFile))
        Assert.Equal(77, gResults.bytValue(3))
        Assert.Equal(2, gResults.bytTutBox(5))
        Assert.Equal(45000.5!, gResults.sngLastLearned(12))
        Assert.Equal(1, gResults.intFilterCount)
        Assert.Equal("{Voc.[DateCreated] DESC}", gVFUserOpt.mstrSetSort)
        Assert.Equal(0, gAct.LoadVT3Tutorial(gVF, gUser, gTutorial))
        Assert.Equal(37, gTutorial.UsersUnitSize)
        gAct.KillVT3Tutorial(gVF, gUser, gTutorial)
        ' After KillVT3Tutorial, loading still returns 0, but the saved unit size of 37 is gone.
        Assert.Equal(0, gAct.LoadVT3Tutorial(gVF, gUser, gTutorial))
        Assert.NotEqual(37, gTutorial.UsersUnitSize)

        ' Another user of the same file has results of his own.
        Assert.True(gUser.Login("Ben", "Ben"))
        Assert.Equal(genuVFOpenError.None, Open(strFile))
        ' Ben's results start at 0 even though Anna set 77 for entry 3.
        Assert.Equal(0, gResults.bytValue(3))

        ' Results of a newer version, opened first after a start: every entry starts anew, and
        ' the file is not overwritten.
        Dim strResults As String = gAct.PathFileUser(gUser, clsAct.mstrSUFFIX_RESULTS)
        Dim abytNewer() As Byte = {&H52, &H75, 0, 0, 0, 0, 0, 0}
        ' The bytes overwrite Ben's results file. CreateGlobals and a fresh login follow, so the
        ' file is read again on the next open.
        File.WriteAllBytes(strResults, abytNewer)
        CreateGlobals()
        Assert.True(gUser.Login("Ben", "Ben"))
        Assert.Equal(genuVFOpenError.None, Open(strFile))
        Assert.Equal(clsResults.mbytTUT_BOX_NEW, gResults.bytTutBox(12))
        gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
        ' The save must leave the file's bytes exactly as written above.
        Assert.Equal(abytNewer, File.ReadAllBytes(strResults))
    End Sub

    <Fact>
    Public Sub User_AndTheOptionsSavedWithHim_SurviveANewStart()
        Assert.True(gUser.Login("Anna", "Anna"))
        Assert.True(Directory.Exists(gUser.mstrPathTrain))
        gUser.mintSession = 11
        gOptionsOpt.mshoRateLimit = 65
        gOptionsOpt.mshoKey(clsOptionsOpt.menuKey.Solve) = CShort(Keys.F2)
        gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Expert
        ' A line break and an "=" inside the value check that saving and loading keep such
        ' characters intact.
        gWinOpt.mstrTextImportPath = "C:\Texte" & vbCrLf & "x=y"
        ' The user is written before CreateGlobals drops every setting back to its default.
        SaveUser(gUser)

        ' A new start: fresh globals with their defaults, then the same user logs in.
        CreateGlobals()
        Assert.Equal(clsWinOpt.menuUserLevel.Beginner, gWinOpt.UserLevel)
        Assert.Contains("Anna", clsUser.UserShortcuts())
        ' The login uses an empty first argument and "Anna" as the second. The session count of 11
        ' returns as mintSessionAtLogin.
        Assert.True(gUser.Login("", "Anna"))
        Assert.Equal("Anna", gUser.mstrName)
        Assert.Equal(11, gUser.mintSessionAtLogin)
        Assert.Equal(65, gOptionsOpt.mshoRateLimit)
        Assert.Equal(CShort(Keys.F2), gOptionsOpt.mshoKey(clsOptionsOpt.menuKey.Solve))
        Assert.Equal(clsWinOpt.menuUserLevel.Expert, gWinOpt.UserLevel)
        Assert.Equal("C:\Texte" & vbCrLf & "x=y", gWinOpt.mstrTextImportPath)
    End Sub

    <Fact>
    Public Sub MissingOrBrokenFile_IsReported_NotThrown()
        ' A missing file is reported as NotFound, leaves nothing loaded and leaves PathFile empty.
        Assert.Equal(genuVFOpenError.NotFound, Open(Path.Combine(mstrDir, "Fehlt.vok")))
        Assert.False(gVF.IsLoaded)
        Assert.Equal("", gAct.PathFile)

        Dim strBroken As String = Path.Combine(mstrDir, "Kaputt.vok")
        ' Three broken forms are each expected to give Invalid: truncated XML, plain text, and
        ' well-formed XML without a vocabulary table. Afterwards the vocabulary table is empty.
        File.WriteAllText(strBroken, "<VF><Voc><Nr>1</Nr><L1>Haus")
        Assert.Equal(genuVFOpenError.Invalid, Open(strBroken))
        File.WriteAllText(strBroken, "keine Vokabeldatei")
        Assert.Equal(genuVFOpenError.Invalid, Open(strBroken))
        ' Readable XML, but no vocabulary table.
        File.WriteAllText(strBroken, "<?xml version=""1.0""?><Liste><Eintrag>1</Eintrag></Liste>")
        Assert.Equal(genuVFOpenError.Invalid, Open(strBroken))
        Assert.False(gVF.IsLoaded)
        Assert.Equal(0, gVF.mdtabVoc.Rows.Count)

        ' A file that cannot be written gives no write access.
        Dim strFile As String = CopySample()
        Assert.Equal(genuVFOpenError.None, Open(strFile))
        File.SetAttributes(strFile, FileAttributes.ReadOnly)
        Try
            Assert.Equal(genuVFOpenError.NoAccess, gVF.SetWriteAccess(gAct.meintLocation, gAct.PathFile, False))
            Assert.False(gVF.HasWriteAccess())
        Finally
            ' The attribute is reset in Finally so that Dispose's Directory.Delete can remove the
            ' file; deleting a read-only file fails.
            File.SetAttributes(strFile, FileAttributes.Normal)
        End Try
    End Sub

    <Fact>
    Public Sub AccessGate_RefusesAsTheUnlicensedEdition()
        Dim access As New clsAccess
        Dim tab As New DataTable
        tab.Columns.Add("Nr", GetType(Integer))
        ' The table is filled to one row below the limit, which allows a new entry. Adding one
        ' more row to reach the limit refuses it.
        For i As Integer = 1 To clsAccess.mintMAX_ENTRIES_UNLICENSED - 1
            tab.Rows.Add(i)
        Next
        Assert.True(access.AllowsNewEntry(tab, False))
        tab.Rows.Add(clsAccess.mintMAX_ENTRIES_UNLICENSED)
        Assert.False(access.AllowsNewEntry(tab, False))
        Assert.False(access.AllowsExportVF(False))

        ' Switching to the Full edition lifts both limits for the same full table.
        access.SetEditionForTest(clsAccess.menuEdition.Full)
        Assert.True(access.AllowsNewEntry(tab, False))
        Assert.True(access.AllowsExportVF(False))
    End Sub
End Class
