Option Strict Off
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports System.IO

Module Module1

    Sub Main()
        Try
            Dim dbase_compressed As String
            Dim dbase As String = AppDomain.CurrentDomain.BaseDirectory & "db.mdb"
            dbase_compressed = AppDomain.CurrentDomain.BaseDirectory & "db1.mdb"
            If File.Exists(dbase) Then
                ' CompactDatabase needs a destination file that does not exist yet, so any
                ' leftover copy is removed first; File.Delete does nothing when the file is
                ' absent.
                File.Delete(dbase_compressed)
                Dim db As New DAO.DBEngine
                db.CompactDatabase(dbase, dbase_compressed)
                File.Delete(dbase)
            End If
            ' When db.mdb was missing, this moves a compacted copy left by an earlier interrupted
            ' run into its place.
            If File.Exists(dbase_compressed) Then
                File.Move(dbase_compressed, dbase)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
