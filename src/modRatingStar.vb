Module modRatingStar

    Public lastError As String = ""
    Public Cancelled As Boolean = False

    ' Each value is the item index in its combo on frmMain; index 0 is the placeholder prompt.
    Public Enum enRatingSource
        iTunesLibrary = 1
        sXML = 2
        iTunesCommentTag = 3
    End Enum

    Public Enum enRatingDestination
        sCSV = 1
        iTunesCommentTag = 2
    End Enum

    Public Enum enRestoreSource
        ZeroCase = 0
        sCSV = 1
        sXML = 2
        iTunesCommentTag = 3
    End Enum

    Public Enum enRestoreDestination
        ZeroCase = 0
        iTunesLibrary = 1
        sXML = 2
    End Enum


    Public Function Version() As String
        ' This reads the executing assembly's four-part version number.
        Version = String.Format("Version {0}",
                                My.Application.Info.Version.ToString)
    End Function

End Module
