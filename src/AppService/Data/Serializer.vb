' Writes any object to a file with BinaryFormatter and reads it back, optionally through a GZip
' stream. Any exception is shown in a message box instead of being passed to the caller. The
' shorter overloads fill in no compression and, where T has a parameterless constructor, a fresh T
' as the fallback value.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace AppService.Data
Public Class Serializer
    Public Shared Sub Serialize(Of T)(ByVal compression As Boolean, ByVal path As String, ByVal instance As T)
        Dim stream As Stream = Nothing
        Try
            ' Create cuts an existing longer file, so no old bytes stay behind the new data.
            stream = New FileStream(path, FileMode.Create)
            Dim formatter As New BinaryFormatter()
            If compression Then
                ' The GZip stream wraps the file stream and replaces it in the variable, so the
                ' Finally block closes the wrapper, which flushes the compressed data and also
                ' closes the file.
                stream = New System.IO.Compression.GZipStream(stream, System.IO.Compression.CompressionMode.Compress)
            End If
            formatter.Serialize(stream, instance)
        Catch ex As Exception
            ' The exception is not rethrown, so the caller gets no signal that the write failed.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.[Error])
        Finally
            If stream IsNot Nothing Then stream.Close()
        End Try
    End Sub
    Public Shared Sub Serialize(Of T)(ByVal path As String, ByVal instance As T)
        Serialize(Of T)(False, path, instance)
    End Sub
    ''' <summary>
    ''' The compression flag must match the one used when writing. A missing file and a failed
    ''' read both return defaultInstance.
    ''' </summary>
    Public Shared Function DeSerialize(Of T)(ByVal compression As Boolean, ByVal path As String, ByVal defaultInstance As T) As T
        Dim result As T
        Dim stream As Stream = Nothing
        Try
            If Not File.Exists(path) Then
                result = defaultInstance
            Else
                ' Existence was checked just above, so OpenOrCreate opens the existing file here.
                stream = New FileStream(path, FileMode.OpenOrCreate)
                Dim formatter As New BinaryFormatter()
                If compression Then
                    stream = New System.IO.Compression.GZipStream(stream, System.IO.Compression.CompressionMode.Decompress)
                End If
                result = CType(formatter.Deserialize(stream), T)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.[Error])
            ' A corrupt file, a compression mismatch or a cast to the wrong T all land here and
            ' yield the fallback.
            result = defaultInstance
        Finally
            If stream IsNot Nothing Then stream.Close()
        End Try
        Return result
    End Function
    Public Shared Function DeSerialize(Of T)(ByVal path As String, ByVal defaultInstance As T) As T
        Return DeSerialize(Of T)(False, path, defaultInstance)
    End Function
    ''' <summary>
    ''' New T() is built before the read, even when the file exists and the fallback goes unused.
    ''' </summary>
    Public Shared Function DeSerialize(Of T As New)(ByVal path As String) As T
        Return DeSerialize(Of T)(path, New T())
    End Function
    Public Shared Function DeSerialize(Of T As New)(ByVal compression As Boolean, ByVal path As String) As T
        Return DeSerialize(Of T)(compression, path, New T())
    End Function
End Class
End Namespace
