Imports System.IO

''' <summary>
''' This class allows functionality to be added to the reading/manipulation of a binary document. These tasks can be performed on 
''' binary but I find them cumbersome in earlier version of VB with no namespaces.
''' At the moment this class's only real purpose is:
'''  1. to load a binary file into a buffer - then one dimensional "array" of bytes
'''  2. to provides a custom find functionality where Option Compare Binary semantics can be set to override the normal Option Compare Text semantic in VB
''' </summary>
''' <remarks></remarks>
Public Class clsBinaryData

    '   the buffer that is the binary data
    Private m_buffer() As Byte
    '
    '   note that by making m_buffer private, any subclass that also
    '   implements its own property buffer property will not set/get 
    '   from m_buffer. It will set/get from its own instance of m_buffer.
    '   ie. no overloading of properties - what a pile of s**t.
    Public Property buffer() As Byte()
        Get
            Return m_buffer
        End Get
        Set(ByVal value As Byte())
            Try
                ' The setter copies into a new array, so later changes to the caller's array do
                ' not reach the buffer. An empty array gives an empty buffer.
                ReDim m_buffer(value.GetUpperBound(0))
                value.CopyTo(m_buffer, 0)
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    '
    Public Sub setBufferFromBytes(ByRef bytes() As Byte)
        Try
            buffer = bytes
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub setBufferFromBytes(ByRef bytes As clsBinaryData)
        Try
            buffer = bytes.buffer
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub setBufferFromBytes(ByRef bytes As clsBinaryData, start As Integer, length As Integer)
        Try
            ' Indexes start to start + length - 1 must exist in the source. Length 0 gives an
            ' empty buffer.
            ReDim m_buffer(length - 1)
            For i = start To start + length - 1
                m_buffer(i - start) = bytes.buffer(i)
            Next
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub setBufferFromBytes(ByRef bytes() As Byte, start As Integer, length As Integer)
        Try
            ReDim m_buffer(length - 1)
            For i = start To start + length - 1
                m_buffer(i - start) = bytes(i)
            Next
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    '
    Public Function load(ByVal filename As String) As Boolean
        Try

            ' The file must already exist, and its size must fit in an Int32. This function never
            ' returns False: every error is rethrown.
            Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)

                Dim reader As New BinaryReader(fs)

                ReDim m_buffer(Convert.ToInt32(fs.Length - 1))

                reader.Read(m_buffer, 0, Convert.ToInt32(fs.Length))

                reader.Close()
            End Using

            Return True

        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    '
    Public Function find(ByVal s As String, Optional ByVal startpos As Integer = -1) As Integer
        ' Each character is turned into one byte with Asc and compared byte by byte. Example:
        ' find("obj") on "1 0 obj" returns 4.
        If startpos = -1 Then startpos = 0
        '
        '   do binary find of string in m_buffer
        '
        Dim b(s.Length) As Byte
        For i = 0 To s.Length - 1
            b(i) = Asc(s.Substring(i, 1))
        Next
        Dim i1 As Integer
        i1 = Array.IndexOf(m_buffer, b(0), startpos)
        '
        Dim found As Boolean = False
        While i1 >= 0 And Not found
            found = True
            Dim j As Integer = 1
            While j < s.Length And found And i1 + j < m_buffer.Length
                If m_buffer(i1 + j) <> b(j) Then
                    found = False
                End If
                j += 1
            End While
            If found AndAlso j = s.Length Then
                '
                '   substring found !, return the position that the substring starts at
                '
                Return i1
            Else
                i1 = Array.IndexOf(m_buffer, b(0), i1 + 1)
            End If
        End While

        Return -1
    End Function

    ''' <summary>
    ''' Searches backwards for the first byte, then compares the rest forwards, so it returns the
    ''' start of the last match that begins at or before startpos.
    ''' </summary>
    Public Function revFind(ByVal s As String, Optional ByVal startpos As Integer = -1) As Integer
        If startpos = -1 Then startpos = m_buffer.Length - 1
        '
        '   do binary find of string in m_buffer
        '
        Dim b(s.Length) As Byte
        For i = 0 To s.Length - 1
            b(i) = Asc(s.Substring(i, 1))
        Next
        Dim i1 As Integer
        i1 = Array.LastIndexOf(m_buffer, b(0), startpos)
        '
        Dim found As Boolean = False
        While i1 >= 0 And Not found
            found = True
            Dim j As Integer = 1
            While j < s.Length And found And i1 + j < m_buffer.Length
                If m_buffer(i1 + j) <> b(j) Then
                    found = False
                End If
                j += 1
            End While
            If found AndAlso j = s.Length Then
                '
                '   substring found !, return the position that the substring starts at
                '
                Return i1
            Else
                found = False
                i1 = If(i1 > 0, Array.LastIndexOf(m_buffer, b(0), i1 - 1), -1)
            End If
        End While

        Return -1
    End Function

    '
    Public Function nextNumericChar(ByVal start As Integer) As Integer
        If start >= 0 And start < m_buffer.Length Then
            Dim i As Integer = start
            ' 48 to 57 are the ASCII digits '0' to '9'.
            While i < m_buffer.Length AndAlso (m_buffer(i) < 48 OrElse m_buffer(i) > 57)
                i += 1
            End While
            If i = m_buffer.Length Then
                Return -1
            Else
                Return i
            End If
        Else
            Return -1
        End If
    End Function
    '
    Public Function startOfNextLine(ByVal start As Integer) As Integer
        If start >= 0 And start < m_buffer.Length Then
            Dim p As Integer = start
            While p < m_buffer.Length AndAlso ' return or line feed
                    m_buffer(p) <> 10 AndAlso m_buffer(p) <> 13
                p += 1
            End While
            While p < m_buffer.Length AndAlso ' return or line feed
                    (m_buffer(p) = 10 OrElse m_buffer(p) = 13)
                p += 1
            End While
            Return p
        Else
            Return -1
        End If
    End Function
    '
    Public Function endOfPrevLine(ByVal start As Integer) As Integer
        If start > -1 And start < m_buffer.Length Then
            Dim p As Integer = start
            While m_buffer(p) <> 10 AndAlso m_buffer(p) <> 13 And ' return or line feed
                    p > 0
                p -= 1
            End While
            While p > 0 AndAlso ' return or line feed
                    (m_buffer(p) = 10 OrElse m_buffer(p) = 13)
                p -= 1
            End While
            Return p
        Else
            Return -1
        End If
    End Function
    '
    Public Function stringFromBuffer() As String
        Dim retn As String = ""
        For i = 0 To m_buffer.Length - 1
            ' One character per byte, so positions in the string equal offsets in the buffer.
            retn &= Chr(m_buffer(i))
        Next
        Return retn
    End Function
    '
    Public Function stringFromBuffer(ByVal start As Integer, length As Integer) As String
        Dim retn As String = ""
        ' start + length must be below the buffer length, otherwise "" is returned.
        If start >= 0 And start + length < m_buffer.Length Then
            For i = start To start + length - 1
                retn &= Chr(m_buffer(i))
            Next
        End If
        Return retn
    End Function
    '
    Public Function readNumber(ByVal start As Integer, ByRef length As Integer) As Integer
        Dim digits As String = ""
        If start >= 0 And start < m_buffer.Length Then
            Dim p As Integer = start
            While p < m_buffer.Length AndAlso
                    (m_buffer(p) >= 48 AndAlso
                    m_buffer(p) <= 57)
                digits &= Chr(m_buffer(p))
                p += 1
            End While
            length = digits.Length
            If digits.Length = 0 Then Return -1
            Return digits
        Else
            Return -1
        End If
    End Function
    '
    Public Function readToEndOfLine(start As Integer) As String
        Try
            Dim retn As String = ""
            ' The CR or LF that ends the line is not included. A negative start returns "".
            If start >= 0 Then
                Dim i As Integer = start
                While i < m_buffer.Length AndAlso
                        m_buffer(i) <> 10 AndAlso ' return or line feed
                        m_buffer(i) <> 13
                    retn &= Chr(m_buffer(i))
                    i += 1
                End While
            End If
            Return retn
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    '
    ''' <summary>
    ''' insertBytes into buffer
    ''' </summary>
    ''' <param name="p">position to insert bytes in</param>
    ''' <param name="bytes">bytes tobe added to buffer</param>
    ''' <returns>Return -1 if failed else return length of buffer</returns>
    ''' <remarks></remarks>
    Public Function insertBytes(ByVal p As Integer, ByRef bytes() As Byte) As Integer
        ' p must be above 0 and inside the buffer, so inserting at 0 or appending returns -1. The
        ' tail is shifted before the new bytes are written; Array.Copy handles the overlapping
        ' ranges. Example: length 10, inserting 3 bytes at 4 moves 6 bytes to 7..12 and returns
        ' 13.
        If p > 0 And p < m_buffer.Length Then

            Dim len As Integer = m_buffer.Length - p
            ReDim Preserve m_buffer(m_buffer.Length + bytes.Length - 1)
            Array.Copy(m_buffer, p, m_buffer, p + bytes.Length, len)
            Array.Copy(bytes, 0, m_buffer, p, bytes.Length)
            Return m_buffer.Length
        Else
            Return -1
        End If
    End Function
    '
    Public Function insertBytes(ByVal p As Integer, ByRef s As String) As Integer
        Dim bytes() As Byte = bytesFromString(s)
        Return insertBytes(p, bytes)
    End Function
    '
    Public Function removeBytes(ByVal p As Integer, ByVal length As Integer) As Integer
        Try
            ' A length that runs past the end is clamped. Example: length 10, removing 5 at 8
            ' removes 2 and returns 2. A p that is not above 0 or is past the end reaches no
            ' Return, so 0 comes back.
            If p > 0 And p < m_buffer.Length Then
                If p + length > m_buffer.Length Then
                    length = m_buffer.Length - p
                End If
                Array.Copy(m_buffer, p + length, m_buffer, p, m_buffer.Length - (p + length))
                '
                '   p + length so when we resize array we do exactly that new length if wasn't enoough bytes to remove from array
                '
                ReDim Preserve m_buffer(m_buffer.Length - length - 1)
                Return length
            End If
        Catch ex As Exception
            Return -1
        End Try
    End Function
    '
    '   return array of bytes from a given text string, up to given length
    '   if length not supplied then length is ignored and full length of string is processed
    '
    Public Function bytesFromString(ByRef s As String, Optional ByVal length As Integer = -1) As Byte()
        ' length is the last index, not a count: length 3 gives 4 bytes, and positions past the
        ' end of s stay zero. A character whose Asc value exceeds 255 makes Convert.ToByte throw.
        If length = -1 Then
            length = s.Length - 1
        End If
        Dim bytes(length) As Byte
        Dim i As Integer = 0
        While i <= length And i < s.Length
            bytes(i) = Convert.ToByte(Asc(s.Substring(i, 1)))
            i += 1
        End While
        Return bytes
    End Function
    Public Function nextNonSpaceChar(ByVal p As Integer) As Integer
        While p < m_buffer.Length AndAlso Chr(m_buffer(p)) = " "
            p += 1
        End While
        If p = m_buffer.Length Then
            Return -1
        Else
            Return p
        End If
    End Function
    '
    Public Sub writeBytes(ByVal p As Integer, ByRef bytes() As Byte)
        For i = 0 To bytes.Length - 1
            m_buffer(p + i) = bytes(i)
        Next
    End Sub
    '
    Public Sub writeBytes(ByVal p As Integer, ByRef s As String)
        Dim bytes() As Byte = bytesFromString(s)
        For i = 0 To bytes.Length - 1
            m_buffer(p + i) = bytes(i)
        Next
    End Sub

End Class
