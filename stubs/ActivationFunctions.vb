' Stands in for the activation helper libraries (DoDoSoftWareCS.CSFunction,
' DoDoSoftWareCx64.CFunction, DoDoSoftWareCWin32.CFunction) called from FormActivate.vb.
Namespace DoDoSoftWareCS
    Public Class CSFunction
        ' The file's first disk cluster is not known here: -1, which callers treat as an error.
        Public Function GetFileFirstCluster(ByVal path As String) As Int64
            Return -1
        End Function
    End Class
End Namespace

Namespace DoDoSoftWareCx64
    Public Class CFunction
        Public Function ReadActivatedDatFile(ByVal path As String, ByVal size As UInteger) As String
            Return ActivatedDat.Read(path, size)
        End Function
    End Class
End Namespace

Namespace DoDoSoftWareCWin32
    Public Class CFunction
        Public Function ReadActivatedDatFile(ByVal path As String, ByVal size As UInteger) As String
            Return ActivatedDat.Read(path, size)
        End Function
    End Class
End Namespace

Friend Module ActivatedDat
    ' Reads up to size ASCII characters of the file; empty when missing or unreadable.
    Function Read(ByVal path As String, ByVal size As UInteger) As String
        Try
            Dim buf(CInt(size) - 1) As Byte
            Dim n As Integer = 0
            Using fs As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Do
                    Dim got As Integer = fs.Read(buf, n, buf.Length - n)
                    If got = 0 Then Exit Do
                    n += got
                Loop While n < buf.Length
            End Using
            Return System.Text.Encoding.ASCII.GetString(buf, 0, n)
        Catch
            Return String.Empty
        End Try
    End Function
End Module
