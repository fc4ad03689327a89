Imports System.IO

Namespace MyRadiomatismeFinale
Public Class ErrorLog

    Private FileName As String
    Private File As FileStream
    Private FileWriter As StreamWriter
    Private Buffer As Byte()

    Public Sub New(ByVal Fichier As String)

        Try

            ' Append creates the file when missing and writes after any existing content, so
            ' earlier entries are kept.
            File = New FileStream(Fichier, FileMode.Append)
        Catch
            Throw New Exception("Impossible d'accéder au fichier du log d'erreurs.")
        End Try

        FileWriter = New StreamWriter(File)
        ' Each line is flushed to the file as soon as it is written.
        FileWriter.AutoFlush = True

    End Sub

    Public Sub LogMessage(ByVal Message As String)
        FileWriter.WriteLine(Now & " : " & Message)
    End Sub

End Class
End Namespace
