' Stand-in for Microsoft SQL Server (a small TDS listener over SQLite) for running this program on Linux.
' Splits SQL text into statements: on ";" outside quotes, with "--" and "/* */" comments removed,
' and with "SET FMTONLY ..." / "SET NO_BROWSETABLE ..." split off where the client glues them on.

Friend Module SqlText

    Private ReadOnly GluedSet As New Regex("\bSET\s+(FMTONLY|NO_BROWSETABLE)\s+(ON|OFF)\b", RegexOptions.IgnoreCase)

    Function Split(text As String) As List(Of String)
        Dim pieces As New List(Of String)
        Dim current As New StringBuilder()
        Dim i = 0
        Do While i < text.Length
            Dim c = text(i)
            Dim nextChar = If(i + 1 < text.Length, text(i + 1), ChrW(0))
            If c = "-"c AndAlso nextChar = "-"c Then
                Do While i < text.Length AndAlso text(i) <> vbLf
                    i += 1
                Loop
            ElseIf c = "/"c AndAlso nextChar = "*"c Then
                Dim close = text.IndexOf("*/", i + 2)
                i = If(close < 0, text.Length, close + 2)
                current.Append(" ")
            ElseIf c = "'"c OrElse c = """"c OrElse c = "["c Then
                Dim closer = If(c = "["c, "]"c, c)
                Dim close = text.IndexOf(closer, i + 1)
                If close < 0 Then close = text.Length - 1
                current.Append(text, i, close - i + 1)
                i = close + 1
            ElseIf c = ";"c Then
                AddPieces(pieces, current.ToString())
                current.Clear()
                i += 1
            Else
                current.Append(c)
                i += 1
            End If
        Loop
        AddPieces(pieces, current.ToString())
        Return pieces
    End Function

    Private Sub AddPieces(pieces As List(Of String), statement As String)
        Dim start = 0
        For Each m As Match In GluedSet.Matches(statement)
            AddPiece(pieces, statement.Substring(start, m.Index - start))
            AddPiece(pieces, m.Value)
            start = m.Index + m.Length
        Next
        AddPiece(pieces, statement.Substring(start))
    End Sub

    Private Sub AddPiece(pieces As List(Of String), statement As String)
        statement = statement.Trim()
        If statement <> "" Then pieces.Add(statement)
    End Sub

End Module
