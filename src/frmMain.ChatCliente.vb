Imports System.Net.Sockets
Imports System.Text
Imports System.Net.Mail
Imports System.Object
Imports System.Text.RegularExpressions
Imports System.Net.IPAddress
Imports System.ComponentModel.LicenseProvider

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    REM The client connection

    REM Buffer for reading incoming data

    REM A collection of all client IPs --> Connections

#Region "Client"
    Public Sub AttemptLogin()
        Try
            Dim nVer As String = "xver"

            Try
                nVer = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
            Catch ex As Exception
            End Try
            SendData("CONNECT|" & NETUserName & "|" & NETUserIP & "|" & NETUserPass & "|fis02es|" & nVer & "|" & NETUserDesc)

        Catch ex As Exception

        End Try
    End Sub
#End Region

    REM Update the info in the listbox
    Private Sub Actualizar_Usuarios()
        Try

            If ModeClient = 1 Then
                SendData("REQUESTUSERS")
            Else
                Dim entry As DictionaryEntry
                Dim IPEnum As IDictionaryEnumerator

                lstUsers.Items.Clear()
                sSelectedUsers = Nothing
                nSelectedUsers = Nothing

                IPEnum = clients.GetEnumerator()

                While IPEnum.MoveNext()

                    REM Si Dictionary son UserConnection
                    Dim conn As UserConnection

                    REM coger Entrada actual
                    entry = IPEnum.Current

                    conn = CType(entry.Value, UserConnection)

                    lstUsers.Items.Add(conn.Name)
                End While

                ListUserstoAll()
            End If

        Catch ex As Exception

        End Try


    End Sub

#Region "SEND"

    REM Enviar texto por generar
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try

            If ModeClient = 1 Then

                REM Si es Usuario Participante
                If Not txtSend.Text = "" Then

                    REM Carga Su Propio Mensaje
                    DisplayTextPropiHTML(NETUserName, RemoveHTML(txtSend.Text), UserFontFamily, UserFontSize, UserFontColor, UserFontBold, UserFontItalic, UserFontUnderLine)

                    REM Envío Texto
                    SendData("CHAT|" & UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine & "|" & txtSend.Text)

                    REM Borrar caja texto tras enviar
                    txtSend.Text = ""

                Else
                    REM Enviar línea en blanco
                    Crea_Pagina_CHAT()
                End If
            Else

                REM Si es Usuario Participante
                If Not txtSend.Text = "" Then

                    REM Carga Su Propio Mensaje
                    DisplayTextPropiHTML(NETUserName, RemoveHTML(txtSend.Text), UserFontFamily, UserFontSize, UserFontColor, UserFontBold, UserFontItalic, UserFontUnderLine)

                    REM Envío Texto
                    Broadcast("BROAD|" & UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine & "|" & txtSend.Text)

                    REM Borrar caja texto tras enviar
                    txtSend.Text = ""

                Else
                    REM Enviar línea en blanko
                    Crea_Pagina_CHAT()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSend_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSend.MouseDown
        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                REM Enviar Comentario
                Try

                    REM Si es Usuario Participante
                    If Not txtSend.Text = "" Then

                        REM Carga Su Propio Mensaje
                        DisplayComentarioHTML(txtSend.Text, UserFontFamily, UserFontSize, "Black", 0, 0, 0)

                        REM Borrar caja texto tras enviar
                        txtSend.Text = ""
                    Else

                        REM Enviar línea en Comentario
                        txtHTMLChat = txtHTMLChat + vbNewLine + "<br>" + vbNewLine
                        Crea_Pagina_CHAT()
                    End If

                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Send_Grafico(ByVal RutaGraf As String, ByVal NomGraf As String, ByVal Texto As String)
        Try
            If ModeClient = 1 Then
                DisplayGraficoPropiHTML(NETUserName, RutaGraf, NomGraf, Me.RemoveHTML(Texto), UserFontFamily, UserFontSize, UserFontColor, UserFontBold, UserFontItalic, UserFontUnderLine)

                REM Envío Gráfico
                SendData("GRAF|" & RutaGraf & "|" & NomGraf & "|" & UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine & "|" & Me.RemoveHTML(Texto))


            Else
                DisplayGraficoPropiHTML(NETUserName, RutaGraf, NomGraf, Me.RemoveHTML(Texto), UserFontFamily, UserFontSize, UserFontColor, UserFontBold, UserFontItalic, UserFontUnderLine)

                REM envío Gráfico
                Broadcast("GRAF|" & NETUserName & "|" & RutaGraf & "|" & NomGraf & "|" & UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine & "|" & Me.RemoveHTML(Texto))


            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Send_Widget(ByVal TitleWidget As String)
        Try
            If ModeClient = 1 Then
                DisplayWidgetPropiHTML(NETUserName, TitleWidget)

                REM Envío Widget
                SendData("WIDGET|" & TitleWidget & "|" & UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine & "|")


            Else
                DisplayWidgetPropiHTML(NETUserName, TitleWidget)

                REM envío Widget
                Broadcast("WIDGET|" & NETUserName & "|" & TitleWidget & "|" & UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine)


            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "HTML"
    REM Borrar TAGS
    Private Function RemoveHTML(ByRef strText As String) As String
        Dim RE As System.Text.RegularExpressions.Regex

        Try
            strText = Replace(strText, "window.close", "windov.close")
            REM Elimina contenido de "<", ">"

            RE = New System.Text.RegularExpressions.Regex("<[^>]*>")
            Return RE.Replace(strText, "")

        Catch EX As Exception
            Return strText
        End Try
    End Function
#End Region

    Private Sub DoRead(ByVal ar As IAsyncResult)
        Try

            REM Lectura
            Dim bytesRead As Integer
            Dim msg As String
            Dim i As Integer

            bytesRead = client.GetStream().EndRead(ar)

            REM Si no hay datos recibidos=Desconectada
            If bytesRead < 1 Then
                Entrar_a_NO_Connectat()
                Exit Sub
            End If

            REM Turn the incoming byte data into a string
            For i = 0 To bytesRead - 1
                If readBuffer(i) = 13 Or readBuffer(i) = 10 Then
                    msg = Encoding.UTF8.GetString(LiniaClient.ToArray())
                    LiniaClient.Clear()

                    REM Process the line read
                    If msg <> "" Then Me.BeginInvoke(New Action(Of String)(AddressOf ProcessCommands), msg)
                Else
                    LiniaClient.Add(readBuffer(i))
                End If
            Next

            REM More to read
            client.GetStream().BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf DoRead, Nothing)

        Catch ex As Exception

            REM An error occured, disconnected.
            Entrar_a_NO_Connectat()
            Exit Sub
        End Try
    End Sub

    REM Save the list of users from the server
    Private Sub ListUsersClient(ByVal users() As String)
        Try

            REM Reset ListBox/Array
            lstUsers.Items.Clear()
            sSelectedUsers = Nothing
            nSelectedUsers = Nothing

            Dim U As Integer

            REM Since we sent ourselves as users(0), we skp it
            For U = 1 To users.Length - 1

                REM Add the user to the listbox
                lstUsers.Items.Add(users(U))
            Next

        Catch ex As Exception

        End Try
    End Sub


End Class
