Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Namespace MyRadiomatismeFinale
Public Class clsSocketManager

    Private Playlist As DataGridView = Frm_Main.Playlist
    Private LabelCurrentTitle As Label = Frm_Main.Lbl_CurrentTitle

    Dim serverSocket As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
    Public mustQuit As Boolean = False
    Dim Thread As System.Threading.Thread

    Sub New()
        Dim port As Integer : port = 4330  'Setup port
        Try 'Setup serverSocket
            serverSocket.Bind(New IPEndPoint(IPAddress.Loopback, port)) 'This machine only: the commands are not authenticated
            serverSocket.Listen(1)
            Thread = New System.Threading.Thread(AddressOf ServerCheck)
            Thread.Start()
        Catch ex As Exception
            Logger.LogMessage("Erreur lors de la mise en écoute du serveur.")
            MessageBox.Show("Impossible de lancer le serveur d'écoute de My Radiomatisme." & vbCrLf & "Il est conseillé de relancer le logiciel.", "Avertissement", MessageBoxButtons.OK)
        End Try
    End Sub
    Private Sub ServerCheck()
        Dim clients As New ArrayList 'Keep track of all clients

        Dim checkRead As New ArrayList 'Arraylist for the clients we want to see if there is something to read from
        Do
            'Add all clients into the ArrayList
            checkRead = New ArrayList
            checkRead.Add(serverSocket)     'Add server socket
            checkRead.AddRange(clients) 'Add clients

            Socket.Select(checkRead, Nothing, Nothing, 1000)     'Check only sockets for reading from, and timeout of 1000ms
            If checkRead.Contains(serverSocket) Then        'If serverSocket has data, then it's a new client trying to connect
                Dim newClient As Socket = serverSocket.Accept() 'Accept it
                clients.Add(newClient)      'Add it in the client ArrayList
                checkRead.Remove(serverSocket)  'And remove it from the read list
            End If
            For Each client As Socket In checkRead
                Try
                    Dim data(client.Available) As Byte 'Create a byte for all the information
                    Dim length As Integer = client.Receive(data)    'Get the data, and the length of it
                    If length = 0 Then  'If length = 0, then the user disconnected
                        client.Shutdown(SocketShutdown.Both)
                        client.Close()
                        clients.Remove(client)
                    Else
                        HandleData(data, client)
                    End If
                    data = Nothing 'Clean up
                    length = 0
                Catch ex As Exception 'Error, so remove and close the client
                    clients.Remove(client)
                    client.Close()
                    Logger.LogMessage("Erreur du serveur d'écoute : " & ex.Message)
                End Try
            Next
        Loop Until mustQuit = True
        For Each client As Socket In clients
            client.Close()
        Next
        serverSocket.Close()
    End Sub


    Private Sub HandleData(ByVal Data As Byte(), ByVal socket As Socket)
        ReDim Preserve Data(Data.Length - 2) 'Cut the padding byte at the end of Data (it was sized Available + 1)
        Dim strData As String 'String for the data

        'Convert Data into strData
        Dim encoding As New ASCIIEncoding
        strData = encoding.GetString(Data).Replace(vbCr, "") 'A CRLF line ending splits as LF

        'Split the data
        Dim splitData As String() = strData.Split(vbLf)
        'Determine which command we get

        Select Case splitData(0)
            Case "CURRENTTITLE"
                socket.Send(encoding.GetBytes("CURRENTTITLE" & vbLf & LabelCurrentTitle.Invoke(Function() LabelCurrentTitle.Text)))
            Case "ADDTOPLAYLIST"
                ' Frm_Main's default instance is per thread, so the file is added and played on the
                ' thread of the window this server was created for.
                Playlist.Invoke(Sub()
                                    Add_To_List(splitData(1), False, Playlist, -1, 0, Nothing)
                                    clsAudio.PlayNext(Playlist.Rows(0), -1, False, False)
                                End Sub)
                socket.Send(encoding.GetBytes("ADDTOPLAYLIST" & vbLf & True))
            Case Else
                ' Shown on the window's thread without waiting, so the server goes on serving.
                Playlist.BeginInvoke(Sub() MsgBox(strData))
        End Select

    End Sub


End Class
End Namespace
