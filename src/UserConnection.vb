Imports System.Net.Sockets
Imports System.Text
Imports System.IO

''' <summary>
''' Handlers receive the connection and one decoded line, without its CR or LF.
''' </summary>
Public Class UserConnection

    Public Delegate Sub LineReceivedEventHandler(ByVal sender As UserConnection, ByVal Data As String)

    Private Const READ_BUFFER_SIZE As Integer = 255

    Private client As TcpClient
    Private readBuffer(READ_BUFFER_SIZE) As Byte
    ''' <summary>
    ''' Holds the bytes of the line still being received. It is kept across reads, so a line split
    ''' between two reads joins up.
    ''' </summary>
    Private LiniaParcial As New List(Of Byte)
    Private LiniesRebudes As New Queue(Of String)
    Private Receptors As LineReceivedEventHandler
    ''' <summary>
    ''' Set once a read or write fails or Desconnecta runs; after that SendData throws.
    ''' </summary>
    Private Tancada As Boolean = False
    Private BloqueigCua As New Object
    Private BloqueigLliurament As New Object
    Private BloqueigEscriptura As New Object

    Public Name As String

    Public Custom Event LineReceived As LineReceivedEventHandler
        AddHandler(ByVal value As LineReceivedEventHandler)
            SyncLock BloqueigCua
                Receptors = CType([Delegate].Combine(Receptors, value), LineReceivedEventHandler)
            End SyncLock
            ' Delivers any lines that arrived before a handler was attached.
            Lliura_Linies()
        End AddHandler
        RemoveHandler(ByVal value As LineReceivedEventHandler)
            SyncLock BloqueigCua
                Receptors = CType([Delegate].Remove(Receptors, value), LineReceivedEventHandler)
            End SyncLock
        End RemoveHandler
        RaiseEvent(ByVal sender As UserConnection, ByVal Data As String)
            ' Copied to a local so that a concurrent RemoveHandler cannot empty it between the
            ' check and the call.
            Dim R As LineReceivedEventHandler = Receptors
            If R IsNot Nothing Then R.Invoke(sender, Data)
        End RaiseEvent
    End Event

    Public Sub New(ByVal client As TcpClient)
        Me.client = client
        Try
            Me.client.GetStream().BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf StreamReceiver, Nothing)
        Catch ex As Exception
            Tancada = True
        End Try
    End Sub

    Private Sub StreamReceiver(ByVal ar As IAsyncResult)
        Dim BytesRead As Integer
        Dim i As Integer

        Try
            BytesRead = client.GetStream().EndRead(ar)
        Catch ex As Exception
            BytesRead = 0
        End Try

        ' Zero bytes means the peer closed or EndRead failed. No new read is started, so receiving
        ' stops here.
        If BytesRead < 1 Then
            Tancada = True
            Exit Sub
        End If

        Try
            SyncLock BloqueigCua
                For i = 0 To BytesRead - 1
                    ' Each CR or LF ends a line, and empty lines are dropped: in "AB" CR LF, the
                    ' CR queues "AB" and the LF finds nothing pending. Decoding only at the line
                    ' end keeps a UTF-8 character split across reads whole.
                    If readBuffer(i) = 13 Or readBuffer(i) = 10 Then
                        If LiniaParcial.Count > 0 Then LiniesRebudes.Enqueue(Encoding.UTF8.GetString(LiniaParcial.ToArray()))
                        LiniaParcial.Clear()
                    Else
                        LiniaParcial.Add(readBuffer(i))
                    End If
                Next
            End SyncLock
        Catch ex As Exception
        End Try

        Lliura_Linies()

        Try
            ' The next read starts only after delivery, so handlers run on this callback before
            ' more data is read.
            client.GetStream().BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf StreamReceiver, Nothing)
        Catch ex As Exception
            Tancada = True
        End Try
    End Sub

    Private Sub Lliura_Linies()
        Dim R As LineReceivedEventHandler
        Dim Linia As String

        ' Keeps lines in arrival order when AddHandler and the read callback drain at the same
        ' time; handlers run outside the queue lock.
        SyncLock BloqueigLliurament
            Do
                SyncLock BloqueigCua
                    R = Receptors
                    ' With no handler attached, the lines stay queued until one is added.
                    If R Is Nothing OrElse LiniesRebudes.Count = 0 Then Exit Do
                    Linia = LiniesRebudes.Dequeue()
                End SyncLock
                Try
                    RaiseEvent LineReceived(Me, Linia)
                Catch ex As Exception
                End Try
            Loop
        End SyncLock
    End Sub

    Public Sub SendData(ByVal Data As String)
        Dim Bytes() As Byte

        SyncLock BloqueigEscriptura
            If Tancada Then Throw New IOException()
            Try
                ' Each line is sent as UTF-8 without a byte-order mark and ended by CR LF.
                Bytes = New UTF8Encoding(False).GetBytes(Data & vbCrLf)
                client.GetStream().Write(Bytes, 0, Bytes.Length)
                client.GetStream().Flush()
            Catch ex As Exception
                Tancada = True
                Throw
            End Try
        End SyncLock
    End Sub

    Public Sub Desconnecta()
        ' Set first so SendData throws at once. Each close sits in its own Try, so a failing
        ' stream close still closes the client.
        Tancada = True
        Try
            client.GetStream().Close()
        Catch ex As Exception
        End Try
        Try
            client.Close()
        Catch ex As Exception
        End Try
    End Sub

End Class

Public Enum Estat_Connexio As Integer
    Connectat = 1
End Enum
