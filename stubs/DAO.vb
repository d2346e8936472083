' Stand-in for DAO's database engine: CompactDatabase copies the database without compacting it.
Namespace DAO

    Public Class DBEngine

        Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String)
            System.IO.File.Copy(SrcName, DstName)
        End Sub

    End Class

End Namespace
