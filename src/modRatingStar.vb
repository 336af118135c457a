Module modRatingStar

    Public lastError As String = ""
    Public Cancelled As Boolean = False


    Public Function Version() As String
        ' This reads the executing assembly's four-part version number.
        Version = String.Format("Version {0}",
                                My.Application.Info.Version.ToString)
    End Function

End Module
