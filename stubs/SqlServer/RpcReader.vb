' Stand-in for Microsoft SQL Server (a small TDS listener over SQLite) for running this program on Linux.
' Reads an RPC request: procedure name or id, then each parameter's name, TYPE_INFO and value.
' Values become what SQLite stores: Long, Double, String (dates as "yyyy-MM-dd HH:mm:ss"), Byte() or DBNull.

Friend Class RpcParameter
    Public Name As String
    Public Value As Object
End Class

Friend Class RpcReader

    Private ReadOnly _data As Byte()
    Private _pos As Integer

    Sub New(payload As Byte())
        _data = payload
        _pos = BitConverter.ToInt32(payload, 0)   ' skip ALL_HEADERS
    End Sub

    ''' <summary>Reads the next request of the batch; False when there is none.</summary>
    Function ReadRequest(ByRef procName As String, ByRef procId As Integer, parameters As List(Of RpcParameter)) As Boolean
        If _pos >= _data.Length Then Return False
        Dim nameLength = ReadUShort()
        procName = ""
        procId = 0
        If nameLength = &HFFFF Then
            procId = ReadUShort()
        Else
            procName = ReadUnicode(nameLength * 2)
        End If
        ' The option flags are read and ignored, whereas SQL Server applies them, for example to
        ' recompile the procedure.
        ReadUShort()   ' option flags
        parameters.Clear()
        Do While _pos < _data.Length AndAlso _data(_pos) <> &HFF AndAlso _data(_pos) <> &H80 AndAlso _data(_pos) <> &HFE
            Dim p As New RpcParameter()
            p.Name = ReadUnicode(ReadByte() * 2)
            ReadByte()   ' status flags
            p.Value = ReadTypedValue()
            parameters.Add(p)
        Loop
        _pos += 1   ' the batch separator, if another request follows
        Return True
    End Function

    Private Function ReadTypedValue() As Object
        Dim type = ReadByte()
        Select Case type
            Case &H1F : Return DBNull.Value
            Case &H30 : Return CLng(ReadByte())
            Case &H32 : Return CLng(ReadByte())
            Case &H34 : Return CLng(BitConverter.ToInt16(Take(2), 0))
            Case &H38 : Return CLng(BitConverter.ToInt32(Take(4), 0))
            Case &H7F : Return BitConverter.ToInt64(Take(8), 0)
            Case &H3B : Return CDbl(BitConverter.ToSingle(Take(4), 0))
            Case &H3E : Return BitConverter.ToDouble(Take(8), 0)
            Case &H3C, &H7A, &H3D, &H3A : Return FixedValue(type, Take(If(type = &H3C OrElse type = &H3D, 8, 4)))
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                ReadByte()
                Dim length = ReadByte()
                If length = 0 Then Return DBNull.Value
                Dim bytes = Take(length)
                Select Case type
                    Case &H26 : Return If(length = 1, CLng(bytes(0)), If(length = 2, CLng(BitConverter.ToInt16(bytes, 0)), If(length = 4, CLng(BitConverter.ToInt32(bytes, 0)), BitConverter.ToInt64(bytes, 0))))
                    Case &H68 : Return CLng(bytes(0))
                    Case &H6D : Return If(length = 4, CDbl(BitConverter.ToSingle(bytes, 0)), BitConverter.ToDouble(bytes, 0))
                    Case &H6E : Return FixedValue(If(length = 8, &H3C, &H7A), bytes)
                    Case &H6F : Return FixedValue(If(length = 8, &H3D, &H3A), bytes)
                    Case Else : Return New Guid(bytes).ToString()
                End Select
            Case &H6A, &H6C, &H37, &H3F
                ReadByte()
                ReadByte()
                Dim scale = ReadByte()
                Dim length = ReadByte()
                If length = 0 Then Return DBNull.Value
                Dim bytes = Take(length)
                Dim magnitude(11) As Byte
                Array.Copy(bytes, 1, magnitude, 0, Math.Min(12, length - 1))
                Dim value As New Decimal(BitConverter.ToInt32(magnitude, 0), BitConverter.ToInt32(magnitude, 4), BitConverter.ToInt32(magnitude, 8), bytes(0) = 0, CByte(scale))
                ' Decimal and numeric parameters are returned as Double, so digits beyond Double
                ' precision are rounded, whereas SQL Server keeps them exact.
                Return CDbl(value)
            Case &H28, &H29, &H2A, &H2B
                Dim scale = If(type = &H28, 0, ReadByte())
                Dim length = ReadByte()
                If length = 0 Then Return DBNull.Value
                Dim bytes = Take(length)
                Dim timeLength = If(type = &H28, 0, If(scale <= 2, 3, If(scale <= 4, 4, 5)))
                Dim timeBytes(7) As Byte
                Array.Copy(bytes, 0, timeBytes, 0, timeLength)
                Dim time = TimeSpan.FromTicks(BitConverter.ToInt64(timeBytes, 0) * CLng(Math.Pow(10, 7 - scale)))
                If type = &H29 Then Return time.ToString("hh\:mm\:ss", CultureInfo.InvariantCulture)
                Dim days = bytes(timeLength) Or (CInt(bytes(timeLength + 1)) << 8) Or (CInt(bytes(timeLength + 2)) << 16)
                Return FormatDate(New DateTime(1, 1, 1).AddDays(days).Add(time))
            Case &HA5, &HAD, &HA7, &HAF, &HE7, &HEF
                Dim maxLength = ReadUShort()
                If type = &HA7 OrElse type = &HAF OrElse type = &HE7 OrElse type = &HEF Then Take(5)
                Dim bytes As Byte()
                If maxLength = &HFFFF Then
                    bytes = ReadPlp()
                Else
                    Dim length = ReadUShort()
                    bytes = If(length = &HFFFF, Nothing, Take(length))
                End If
                Return Decode(type, bytes)
            Case &H22, &H23, &H63
                Take(4)
                If type <> &H22 Then Take(5)
                Dim length = BitConverter.ToInt32(Take(4), 0)
                Return Decode(type, If(length = -1, Nothing, Take(length)))
            Case &HF1
                If ReadByte() = 1 Then
                    Take(ReadByte() * 2)
                    Take(ReadByte() * 2)
                    Take(ReadUShort() * 2)
                End If
                Return Decode(&HE7, ReadPlp())
            Case Else
                ' Any type not listed ends the read with NotSupportedException, whereas SQL Server
                ' also accepts types such as sql_variant.
                Throw New NotSupportedException("parameter type 0x" & type.ToString("X2") & " is not supported")
        End Select
    End Function

    Private Shared Function Decode(type As Integer, bytes As Byte()) As Object
        If bytes Is Nothing Then Return DBNull.Value
        Select Case type
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(bytes)
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(1252).GetString(bytes)
            Case Else : Return bytes
        End Select
    End Function

    Private Shared Function FixedValue(type As Integer, bytes As Byte()) As Object
        Select Case type
            Case &H3C : Return (CLng(BitConverter.ToInt32(bytes, 0)) << 32 Or BitConverter.ToUInt32(bytes, 4)) / 10000.0
            Case &H7A : Return BitConverter.ToInt32(bytes, 0) / 10000.0
            Case &H3D : Return FormatDate(New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(bytes, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(bytes, 4) / 0.3)))
            Case Else : Return FormatDate(New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(bytes, 0)).AddMinutes(BitConverter.ToUInt16(bytes, 2)))
        End Select
    End Function

    ''' <summary>The one text form used for dates both ways: "yyyy-MM-dd HH:mm:ss", with ".fff" only when not zero.</summary>
    Shared Function FormatDate(value As DateTime) As String
        Dim text = value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        If value.Millisecond <> 0 Then text &= value.ToString(".fff", CultureInfo.InvariantCulture)
        Return text
    End Function

    ''' <summary>PLP: an eight-byte total length (all ones for NULL), then chunks each with a four-byte length, ending with 0.</summary>
    Private Function ReadPlp() As Byte()
        Dim total = BitConverter.ToUInt64(Take(8), 0)
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim result As New MemoryStream()
        Do
            Dim chunk = BitConverter.ToInt32(Take(4), 0)
            If chunk = 0 Then Exit Do
            result.Write(Take(chunk), 0, chunk)
        Loop
        Return result.ToArray()
    End Function

    Private Function ReadByte() As Integer
        _pos += 1
        Return _data(_pos - 1)
    End Function

    Private Function ReadUShort() As Integer
        _pos += 2
        Return BitConverter.ToUInt16(_data, _pos - 2)
    End Function

    Private Function ReadUnicode(byteCount As Integer) As String
        Return Encoding.Unicode.GetString(Take(byteCount))
    End Function

    Private Function Take(count As Integer) As Byte()
        Dim bytes(count - 1) As Byte
        Array.Copy(_data, _pos, bytes, 0, count)
        _pos += count
        Return bytes
    End Function

End Class
