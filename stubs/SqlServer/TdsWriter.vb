' Stand-in for Microsoft SQL Server (a small TDS listener over SQLite) for running this program on Linux.
' Builds a TDS response message (little-endian numbers, UTF-16 strings).

Friend Class TdsWriter

    Private ReadOnly _buffer As New MemoryStream()

    Property Position As Long
        Get
            Return _buffer.Position
        End Get
        Set(value As Long)
            _buffer.SetLength(value)
            _buffer.Position = value
        End Set
    End Property

    Sub WriteByte(value As Integer)
        _buffer.WriteByte(CByte(value And &HFF))
    End Sub

    Sub WriteBytes(value As Byte())
        _buffer.Write(value, 0, value.Length)
    End Sub

    Sub WriteUShort(value As Integer)
        WriteBytes(BitConverter.GetBytes(CUShort(value And &HFFFF)))
    End Sub

    Sub WriteInt(value As Integer)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    Sub WriteLong(value As Long)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    Sub WriteDouble(value As Double)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    ''' <summary>B_VARCHAR: a one-byte character count, then UTF-16.</summary>
    Sub WriteBVarChar(value As String)
        WriteByte(value.Length)
        WriteBytes(Encoding.Unicode.GetBytes(value))
    End Sub

    ''' <summary>US_VARCHAR: a two-byte character count, then UTF-16.</summary>
    Sub WriteUsVarChar(value As String)
        WriteUShort(value.Length)
        WriteBytes(Encoding.Unicode.GetBytes(value))
    End Sub

    ''' <summary>Starts a token with a two-byte length; returns where to patch it with EndToken.</summary>
    Function BeginToken(token As Integer) As Long
        WriteByte(token)
        WriteUShort(0)
        Return _buffer.Position
    End Function

    Sub EndToken(start As Long)
        Dim finish = _buffer.Position
        _buffer.Position = start - 2
        WriteUShort(CInt(finish - start))
        _buffer.Position = finish
    End Sub

    Function ToArray() As Byte()
        Return _buffer.ToArray()
    End Function

End Class
