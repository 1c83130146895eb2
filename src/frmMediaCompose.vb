''' <summary>
''' The sources of a media database that clsZMedCollServer reads (its folders of collections).
''' </summary>
Friend Class frmMediaCompose

    ''' <summary>The folders of the database that hold collections.</summary>
    Friend Enum menuSource
        Database_PCM_raw = 0
        Database_MP3 = 1
    End Enum

End Class
