' Stand-in for the ComponentOne compression streams (C1.C1Zip), a bought library that can't be had here.
' Built on System.IO.Compression. The compressed stream is a run of blocks, each an Int32 length and a
' complete deflate stream, so that Flush leaves a file that reads back whole even if the writer is never
' closed.
Imports System.IO
Imports System.IO.Compression

Namespace C1.C1Zip

    ''' <summary>
    ''' Writes and reads a compressed stream of blocks: the writer buffers bytes and, on each Flush,
    ''' on disposal and whenever 1048576 bytes are buffered, packs them as an Int32 length followed
    ''' by a whole deflate stream; the reader unpacks one such block at a time and returns 0 once no
    ''' full length is left.
    ''' </summary>
    Public Class C1ZStreamWriter
        Inherits Stream

        Private ReadOnly mBase As Stream
        Private ReadOnly mBuffer As New MemoryStream

        Public Sub New(baseStream As Stream)
            mBase = baseStream
        End Sub

        Public Overrides Sub Write(buffer() As Byte, offset As Integer, count As Integer)
            mBuffer.Write(buffer, offset, count)
            If mBuffer.Length >= 1048576 Then Flush()
        End Sub

        ''' <summary>Compresses what has been written since the last flush as one block.</summary>
        Public Overrides Sub Flush()
            If mBuffer.Length > 0 Then
                Dim packed As New MemoryStream
                Using z As New DeflateStream(packed, CompressionMode.Compress, True)
                    mBuffer.WriteTo(z)
                End Using
                Dim w As New BinaryWriter(mBase)
                w.Write(CInt(packed.Length))
                packed.WriteTo(mBase)
                mBuffer.SetLength(0)
            End If
            mBase.Flush()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso mBase.CanWrite Then Flush()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property CanRead As Boolean = False
        Public Overrides ReadOnly Property CanSeek As Boolean = False
        Public Overrides ReadOnly Property CanWrite As Boolean = True
        Public Overrides ReadOnly Property Length As Long
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Overrides Property Position As Long
            Get
                Throw New NotSupportedException()
            End Get
            Set(value As Long)
                Throw New NotSupportedException()
            End Set
        End Property
        Public Overrides Function Read(buffer() As Byte, offset As Integer, count As Integer) As Integer
            Throw New NotSupportedException()
        End Function
        Public Overrides Function Seek(offset As Long, origin As SeekOrigin) As Long
            Throw New NotSupportedException()
        End Function
        Public Overrides Sub SetLength(value As Long)
            Throw New NotSupportedException()
        End Sub
    End Class

    Public Class C1ZStreamReader
        Inherits Stream

        Private ReadOnly mBase As Stream
        Private mBlock As New MemoryStream

        Public Sub New(baseStream As Stream)
            mBase = baseStream
        End Sub

        ''' <summary>Reads from the current block, unpacking the next one when it is used up; 0 at the end.</summary>
        Public Overrides Function Read(buffer() As Byte, offset As Integer, count As Integer) As Integer
            Dim n As Integer = mBlock.Read(buffer, offset, count)
            While n = 0 AndAlso count > 0
                Dim head(3) As Byte
                If ReadFull(head) < 4 Then Return 0
                Dim packed(BitConverter.ToInt32(head, 0) - 1) As Byte
                If ReadFull(packed) < packed.Length Then Throw New InvalidDataException("The compressed stream is cut short.")
                mBlock = New MemoryStream
                Using z As New DeflateStream(New MemoryStream(packed), CompressionMode.Decompress)
                    z.CopyTo(mBlock)
                End Using
                mBlock.Position = 0
                n = mBlock.Read(buffer, offset, count)
            End While
            Return n
        End Function

        Private Function ReadFull(buf() As Byte) As Integer
            Dim got As Integer = 0
            While got < buf.Length
                Dim n As Integer = mBase.Read(buf, got, buf.Length - got)
                If n = 0 Then Exit While
                got += n
            End While
            Return got
        End Function

        Public Overrides ReadOnly Property CanRead As Boolean = True
        Public Overrides ReadOnly Property CanSeek As Boolean = False
        Public Overrides ReadOnly Property CanWrite As Boolean = False
        Public Overrides ReadOnly Property Length As Long
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Overrides Property Position As Long
            Get
                Throw New NotSupportedException()
            End Get
            Set(value As Long)
                Throw New NotSupportedException()
            End Set
        End Property
        Public Overrides Sub Flush()
        End Sub
        Public Overrides Function Seek(offset As Long, origin As SeekOrigin) As Long
            Throw New NotSupportedException()
        End Function
        Public Overrides Sub SetLength(value As Long)
            Throw New NotSupportedException()
        End Sub
        Public Overrides Sub Write(buffer() As Byte, offset As Integer, count As Integer)
            Throw New NotSupportedException()
        End Sub
    End Class

End Namespace
