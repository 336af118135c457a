Module modCommon
    ''' <summary>
    ''' Convert object to String
    ''' </summary>
    ''' <param name="theSuspect">Object to convert</param>
    ''' <param name="defaultValue">Default value to return when conversion not possible</param>
    ''' <returns>A string </returns>
    Public Function MakeStr(ByVal theSuspect As Object, Optional ByVal defaultValue As String = "") As String
        ' Nothing, or a value that VB cannot convert to String, leaves the default in place.
        MakeStr = defaultValue
        If Not theSuspect Is Nothing Then
            Try
                ' Conversion failures are swallowed, so the caller cannot tell a failed conversion
                ' from a real value equal to the default.
                MakeStr = CType(theSuspect, String)
            Catch ex As Exception
            End Try
        End If
    End Function

    ''' <summary>
    ''' Convert object to Integer
    ''' </summary>
    ''' <param name="theSuspect">Object to convert</param>
    ''' <param name="defaultValue">Default value to return when conversion not possible</param>
    ''' <returns>An Integer </returns>
    Public Function MakeInt(ByVal theSuspect As Object, Optional ByVal defaultValue As Integer = 0) As Integer
        MakeInt = defaultValue
        If Not theSuspect Is Nothing Then
            Try
                ' VB conversion parses numeric strings and rounds fractions to the nearest even
                ' number. Non-numeric or out-of-range values keep the default.
                MakeInt = CType(theSuspect, Integer)
            Catch ex As Exception
            End Try
        End If
    End Function

    ''' <summary>
    ''' Return all text to the right (not including) the search string. If search string is not found, return "".
    ''' </summary>
    ''' <param name="inputStr">The string being searched</param>
    ''' <param name="searchStr">The search string</param>
    ''' <returns>String occurring to right of searchStr</returns>
    ''' <remarks>Last occurence if multiple matches.</remarks>

    Public Function RightOf(ByVal inputStr As String, ByVal searchStr As String) As String
        ' For "a.b.c" with ".", the match is at 3, so 5 - (1 + 3) = 1 and the result is "c".
        Dim startPos As Integer = inputStr.LastIndexOf(searchStr)
        Dim retStr As String = ""
        If startPos <> -1 Then
            retStr = Right(inputStr, inputStr.Length - (searchStr.Length + startPos))
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Return all text to the left (not including) the search string.  If search string is not found, return the whole string.
    ''' </summary>
    ''' <param name="inputStr">The string being searched</param>
    ''' <param name="searchStr">The search string</param>
    ''' <returns>String occurring to left of searchStr</returns>
    ''' <remarks>First occurence if multiple matches.</remarks>

    Public Function LeftOf(ByVal inputStr As String, ByVal searchStr As String) As String
        ' For "a.b.c" with ".", the match is at 1, so the result is "a". A missing marker returns
        ' the whole input.
        Dim endPos As Integer = inputStr.IndexOf(searchStr)
        Dim retStr As String

        If endPos = -1 Then
            retStr = inputStr ' not found, so return whole string
        ElseIf endPos = 0 Then
            retStr = ""
        Else
            retStr = Left(inputStr, endPos)
        End If

        Return retStr

    End Function

End Module
