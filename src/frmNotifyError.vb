' Windows Forms dialog for reporting a problem with the exercise at index NumPNotifyError in
' Problemas. It can upload an HTML report or copy a plain-text summary to the clipboard. The
' constructor fills TextBox1 with the tag-stripped statement and solution for the user to edit. OK
' builds the HTML report, saves it to a fixed local file and starts a background thread that
' uploads that file under a name made of the date and five random digits. ImportantAra is 1 while
' that thread is uploading, and OK refuses to send again until it is back to 0.
Imports System.Text
Imports System.text.RegularExpressions


Public Class frmNotifyError
    ''' <summary>
    ''' A new thread is created on each send, and this field holds the latest one.
    ''' </summary>
    Dim notifyThread As System.Threading.Thread
    ''' <summary>
    ''' The local copy always uses this one name and is overwritten on each send, because
    ''' WriteAllText is called with append False.
    ''' </summary>
    Const NomArxiuError = "ntfer.dat"
    ''' <summary>
    ''' Set on the UI thread by Enviar_Error_Problema and read by UploadError_ASYN on the worker
    ''' thread, so both names must be assigned before the thread starts.
    ''' </summary>
    Dim NomArxiuErrorIni As String = ""
    Dim NomArxiuErrorEnd As String = ""
    ''' <summary>
    ''' 1 while UploadError_ASYN runs, 0 otherwise; both its success and failure paths reset it.
    ''' </summary>
    Dim ImportantAra As Integer = 0

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' While an upload is in progress, a warning is shown instead of starting a second
            ' send.
            If (ImportantAra = 0) = True Then
                Enviar_Error_Problema(NumPNotifyError)
            Else
                MsgBox(My.Resources.Texte289, MsgBoxStyle.Exclamation, My.Resources.Texte288)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Enviar_Error_Problema(ByVal NumP As Integer)
        Dim strContent As String = ""

        Try
            RichTextBox1.Text = ""
            NomArxiuErrorIni = ""
            ' Builds the "dd_MM_yyyy_" prefix. With the five-digit suffix below, a remote name
            ' looks like "…_2024_48213.htm".
            NomArxiuErrorIni = Date.Now.ToString("dd")
            NomArxiuErrorIni = NomArxiuErrorIni + "_" + Date.Now.ToString("MM")
            NomArxiuErrorIni = NomArxiuErrorIni + "_" + Date.Now.ToString("yyyy") + "_"
            strContent = "<html></head><title>" & My.Resources.Texte223 & " Cinemática 2D</title></head><body>"
            strContent = strContent & "<p>" & My.Application.Info.Title & " / " & My.Application.Info.ProductName & " (" & My.Application.Info.Version.Major & "." & CInt(My.Application.Info.Version.MajorRevision) & "." & My.Application.Info.Version.Minor & "." & CInt(My.Application.Info.Version.MinorRevision) & ")</p>"
            strContent = strContent & "<p>" & My.Resources.Texte224 & " (TP=" & CStr(Problemas(NumP).TipoProb) & " SP=" & CStr(Problemas(NumP).SubTipoProb) & ")</p><p>" & Date.Now.ToString("d/M/yy") & " , " & Format(Now, "H:mm") & "</p><hr>"
            ' Author, e-mail, user name, user mail and the edited text are HTML-encoded, so markup
            ' they contain is shown as text. vIDENINSTAL and htmlTABLESol are inserted without
            ' encoding.
            strContent = strContent & "<p>Author: " & System.Net.WebUtility.HtmlEncode(Problemas(NumP).sAuthor) & "</p>"
            strContent = strContent & "<p>" & My.Resources.Texte297 & " " & System.Net.WebUtility.HtmlEncode(Problemas(NumP).sEmail) & "</p><hr>"
            strContent = strContent & "<p>" & My.Resources.Texte291 & " " & System.Net.WebUtility.HtmlEncode(TextBoxNom.Text) & "</p>"
            strContent = strContent & "<p>" & My.Resources.Texte297 & ": " & System.Net.WebUtility.HtmlEncode(TextBoxMail.Text) & "</p><hr>"
            ' Everything from here to the closing div sits in a hidden div, so a browser shows
            ' only the report above it.
            strContent = strContent & "<p><pre>" & System.Net.WebUtility.HtmlEncode(TextBox1.Text) & "</pre></p><hr><div style='display: none'>"
            strContent = strContent & "<p>" & vIDENINSTAL & "</p>" + vbCrLf ' ids. de la instalación
            strContent = strContent & Problemas(NumP).htmlTABLESol ' taules embegudes del problema 
            strContent = strContent & "</div></body></html>"
            RichTextBox1.Text = strContent
            Dim i As Integer
            Dim RandomInt As Integer
            NomArxiuErrorEnd = ""
            ' Each digit is Int(9*Rnd())+1, so it is in 1..9 and zero never appears.
            For i = 1 To 5
                RandomInt = Int(9 * Rnd()) + 1
                NomArxiuErrorEnd = NomArxiuErrorEnd & RandomInt
            Next i

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            ' The network check is repeated before the upload, so the upload thread is started
            ' only if the network is still available.
            If My.Computer.Network.IsAvailable = True Then
                My.Computer.FileSystem.WriteAllText(DirectoriSystem & NomArxiuError, RichTextBox1.Text, False, Encoding.UTF8)
            Else
                MsgBox(My.Resources.Texte51, MsgBoxStyle.Information, "GarvaTia Física")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            If My.Computer.Network.IsAvailable = True Then
                ' The upload runs off the UI thread so the form stays responsive, and this thread
                ' shows its own result message boxes.
                notifyThread = New Threading.Thread(AddressOf UploadError_ASYN)
                notifyThread.Start()
            Else
                MsgBox(My.Resources.Texte51, MsgBoxStyle.Information, "GarvaTia Física")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prepara un missatge per a enviar el problema per email
    ''' </summary>
    Private Function Prepara_Enviar_Error_Problema_PerEmail(ByVal NumP As Integer) As String
        ' If a step throws, the text built so far is still returned after the message.
        Dim strContent As String = ""
        Try
            strContent = strContent & My.Application.Info.Title & " / " & My.Application.Info.ProductName & " (" & My.Application.Info.Version.Major & "." & CInt(My.Application.Info.Version.MajorRevision) & "." & My.Application.Info.Version.Minor & "." & CInt(My.Application.Info.Version.MinorRevision) & ")" + vbCrLf
            strContent = strContent & My.Resources.Texte224 & " (TP=" & CStr(Problemas(NumP).TipoProb) & " SP=" & CStr(Problemas(NumP).SubTipoProb) & ")" + vbCrLf
            If Problemas(NumP).sAuthor <> "" Then strContent = strContent & My.Resources.Texte292 & " " & Problemas(NumP).sAuthor + vbCrLf
            If Problemas(NumP).sEmail <> "" Then strContent = strContent & My.Resources.Texte293 & " " & Problemas(NumP).sEmail + vbCrLf + vbCrLf
            strContent = strContent & My.Resources.Texte294 & " " & RemoveHTML(Problemas(NumP).Enunciado) + vbCrLf
            strContent = strContent & My.Resources.Texte295 & " " & Problemas(NumP).Solucion + vbCrLf
            strContent = strContent & My.Resources.Texte296 & " " & TextBoxNom.Text + vbCrLf
            strContent = strContent & My.Resources.Texte297 & " " & TextBoxMail.Text + vbCrLf
            strContent = strContent & "--------------------------------------" + vbCrLf + vbCrLf
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return strContent
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads Problemas(NumPNotifyError), so that index must be set before the form is created;
    ''' failures here are swallowed and leave the boxes unfilled.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        InitializeComponent()
        Try
            TextInfo.Text = My.Resources.Texte52 & vbCrLf & My.Resources.Texte53
            TextBox1.Text = RemoveHTML(Problemas(NumPNotifyError).Enunciado) & vbCrLf & vbCrLf & "Sol.:" & Problemas(NumPNotifyError).Solucion + vbCrLf
        Catch ex As Exception
            ' solucionar error en algun sistema muy antiguo...
        End Try
    End Sub

    Private Sub UploadError_ASYN()
        Try
            ImportantAra = 1
            ' Sends the saved local file with the configured credentials, no progress UI and a
            ' 60000 ms connection timeout.
            My.Computer.Network.UploadFile(DirectoriSystem & NomArxiuError, RutaNotifyError & NomArxiuErrorIni & NomArxiuErrorEnd & ".htm", FTPUserNotifyError, FTPPassNotifyError, False, 60000)
            MsgBox(My.Resources.Texte54 & vbCrLf & My.Resources.Texte55, MsgBoxStyle.Information, "GarvaTia Física")
            ImportantAra = 0
        Catch ex As Exception
            ImportantAra = 0
            MsgBox(My.Resources.Texte56 & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub frmNotifyError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Replaces the designer's first link with one spanning the whole label text, pointing
            ' at ppnotiferr.htm under URLHomeAppWEBPage.
            LinkLabel1.Links.Remove(LinkLabel1.Links(0))
            LinkLabel1.Links.Add(0, LinkLabel1.Text.Length(), URLHomeAppWEBPage + "ppnotiferr.htm")
        Catch ex As Exception
            ' solució temporal pels casos en que cal verificar la conexió a Internet
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' The link data is passed to Process.Start, so the system opens it with its default
            ' handler; any failure is ignored.
            Dim psi As New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString())
            System.Diagnostics.Process.Start(psi)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strContent As String = ""
        ' TextBox1 starts with the same statement and solution that the summary already contains,
        ' so the copied text holds both: the summary's version and the user-edited one.
        strContent = Prepara_Enviar_Error_Problema_PerEmail(NumPNotifyError) & TextBox1.Text
        ' True keeps the data on the clipboard after the application exits.
        System.Windows.Forms.Clipboard.SetDataObject(strContent, True)
        MsgBox(My.Resources.Texte290, MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Because strText is ByRef, the "windov.close" substitution is assigned back to the argument.
    ''' The pattern drops every "&lt;...&gt;" span, so "&lt;b&gt;v&lt;/b&gt; = 3" becomes "v = 3". A
    ''' "&lt;" with no later "&gt;" is left in place.
    ''' </summary>
    Private Function RemoveHTML(ByRef strText As String) As String
        Dim rx As Regex
        Dim s2 As String
        Try
            strText = Replace(strText, "window.close", "windov.close")
            rx = New Regex("<[^>]*>")
            s2 = rx.Replace(strText, "")
        Catch
            ' On failure the input is returned as it stands, including the substitution if that
            ' step had already run.
            s2 = strText
        End Try
        Return s2
    End Function

End Class
