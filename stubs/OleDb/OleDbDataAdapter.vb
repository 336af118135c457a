' Stand-in for the Jet OLE DB text driver, a Windows component this machine lacks (Mono's own
' OleDbDataAdapter is not implemented). It runs the statements that getCSVtrackList sends,
' SELECT [TOP n] * FROM [file] [WHERE column>number], on a comma-separated file whose first line
' names the columns (HDR=Yes), in the folder that the connection string's Data Source names.

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        Private ReadOnly commandText As String
        Private ReadOnly connectionString As String

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            commandText = selectCommandText
            connectionString = selectConnectionString
        End Sub

        ''' <summary>
        ''' Adds the file's columns and the selected rows to table and returns the number of rows.
        ''' A column whose every value is a whole number is Integer, every other one String.
        ''' </summary>
        Public Function Fill(ByVal table As DataTable) As Integer
            Dim statement As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(commandText,
                "^SELECT\s+(?:TOP\s+(\d+)\s+)?\*\s+FROM\s+\[([^\]]+)\](?:\s+WHERE\s+(\w+)\s*>\s*(-?\d+))?\s*$",
                Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not statement.Success Then Throw New InvalidOperationException("The text driver cannot run the statement: " & commandText)
            Dim folder As String = Text.RegularExpressions.Regex.Match(connectionString, "Data Source=""?([^"";]*)").Groups(1).Value.TrimEnd("\"c)
            Dim path As String = IO.Path.Combine(folder, statement.Groups(2).Value)
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("The file '" & path & "' could not be found.")

            Dim header As String()
            Dim records As New List(Of String())
            Using parser As New FileIO.TextFieldParser(path)
                parser.SetDelimiters(",")
                parser.HasFieldsEnclosedInQuotes = True
                header = parser.ReadFields()
                While Not parser.EndOfData
                    records.Add(parser.ReadFields())
                End While
            End Using
            If header Is Nothing Then Throw New InvalidOperationException("The file '" & path & "' has no header line.")

            Dim whole As Integer
            For i As Integer = 0 To header.Length - 1
                Dim column As Integer = i
                Dim isWhole As Boolean = records.All(Function(r) column < r.Length AndAlso Integer.TryParse(r(column), whole))
                table.Columns.Add(header(i), If(isWhole, GetType(Integer), GetType(String)))
            Next

            Dim filter As Integer = -1
            If statement.Groups(3).Success Then
                filter = Array.FindIndex(header, Function(h) String.Equals(h, statement.Groups(3).Value, StringComparison.OrdinalIgnoreCase))
                If filter = -1 Then Throw New InvalidOperationException("The file '" & path & "' has no column " & statement.Groups(3).Value & ".")
            End If

            Dim count As Integer = 0
            Dim value As Double
            For Each record As String() In records
                If statement.Groups(1).Success AndAlso count = CInt(statement.Groups(1).Value) Then Exit For
                If filter <> -1 AndAlso Not (filter < record.Length AndAlso Double.TryParse(record(filter), value) AndAlso value > CDbl(statement.Groups(4).Value)) Then Continue For
                table.Rows.Add(record.Take(header.Length).Cast(Of Object).ToArray())
                count += 1
            Next
            Return count
        End Function

        Public Sub Dispose()
        End Sub

    End Class

End Namespace
