''' <summary>
''' The picture collections of the program (gPicColls): the pictures for the backs of the memo
''' cards lie in the folder "Pictures\Memo" of the program. A collection reads its folder the
''' first time it is used.
''' </summary>
Friend Class clsPicColls

    ''' <summary>One picture of a collection.</summary>
    Friend Class clsPicFile
        Friend ReadOnly PathFile As String
        Friend mintWidth_px As Integer
        Friend mintHeight_px As Integer

        Friend Sub New(ByVal vstrPathFile As String)
            PathFile = vstrPathFile
            Try
                Using img As Image = Image.FromFile(vstrPathFile)
                    mintWidth_px = img.Width
                    mintHeight_px = img.Height
                End Using
            Catch exc As Exception
                ' A file that is no picture keeps the size 0 x 0.
                ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, vstrPathFile, "")
            End Try
        End Sub
    End Class

    ''' <summary>The pictures of one folder (sorted by name), 1-based.</summary>
    Friend Class clsPicColl
        Friend mFile() As clsPicFile
        Private mintNFile As Integer

        Friend Sub New(ByVal vstrPath As String)
            Dim astr() As String = SecureGetFiles(vstrPath, "*.*")
            ReDim mFile(0)
            If astr Is Nothing Then Exit Sub
            For Each strPathFile As String In astr
                If gMedType(genuMT.Pic) Is Nothing OrElse gMedType(genuMT.Pic).HasSuffixOf(strPathFile) Then
                    mintNFile += 1
                    ReDim Preserve mFile(mintNFile)
                    mFile(mintNFile) = New clsPicFile(strPathFile)
                End If
            Next
        End Sub

        Friend ReadOnly Property FileCount As Integer
            Get
                Return mintNFile
            End Get
        End Property
    End Class

    Private mPicCollMemRead As clsPicColl

    ''' <summary>The pictures of the memo cards.</summary>
    Friend ReadOnly Property mPicCollMem As clsPicColl
        Get
            If mPicCollMemRead Is Nothing Then
                mPicCollMemRead = New clsPicColl(PathAndFile(PathAndFile(Application.StartupPath, "Pictures"), "Memo"))
            End If
            Return mPicCollMemRead
        End Get
    End Property

End Class
