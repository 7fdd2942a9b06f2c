' Declares the main window's controls and the private state that the rest of this partial class
' works with; it holds no logic of its own. The WithEvents control fields are the menu items,
' timers, chat controls, browser and status label that event handlers bind to through Handles
' clauses. The private fields fall into groups: two background threads, each paired with a fixed
' file name, two strings and an Integer; saved window geometry; a TCP client with a byte array and
' byte list; a TCP listener with its own thread and a Hashtable; and an import thread with a
' remote path. Every reference field starts as Nothing and every Integer as 0 until other code
' assigns it.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Net.Sockets
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any part of this partial class handle these controls' events with Handles
    ''' clauses. Assigning a new object to one of these fields moves those bindings to the new
    ''' object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents GarvaTiaSoftwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppWebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AdelanteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The three ToolTip components are independent, and each keeps its own control-to-text pairs.
    ''' A tip registered on one of them is neither shown nor cleared by the others.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ExamenesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExamenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A RichTextBox keeps formatting in its Rtf property, while Text holds only the plain
    ''' characters. Copying Text alone therefore drops fonts and colours.
    ''' </summary>
    Friend WithEvents ctrlText As System.Windows.Forms.RichTextBox
    Friend WithEvents VersiónAccesibleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VersiónAccesibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IrAlExamenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EntregarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetirarseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' System.Windows.Forms timers raise Tick on the UI thread, so their handlers may touch
    ''' controls directly. Code running on the Thread fields declared below cannot do the same.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents txtSend As System.Windows.Forms.TextBox
    Friend WithEvents ChatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTutorName As System.Windows.Forms.Label
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents lstUsers As System.Windows.Forms.ListBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents PanelFont As System.Windows.Forms.Panel
    Friend WithEvents pictColorHTML As System.Windows.Forms.PictureBox
    Friend WithEvents labFont As System.Windows.Forms.Label
    Friend WithEvents ContextMenuWebCHAT As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BorrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarChatToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProbarConexionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This timer also ticks on the UI thread and fires only while Enabled is True. Its interval is
    ''' in milliseconds.
    ''' </summary>
    Friend WithEvents TimerShowChat As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuUsuarios As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MensajePrivadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarUsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpulsarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformaciónToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuTutor As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnviarMensajeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MásEmoticonesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon21ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon22ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon23ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emoticon24ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NavegarAdelanteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavegarAtrásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InicioToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÍndiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActivarLaVentanaPrincipalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivarLaVentanaDelChatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AyudaToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdelanteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtrásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AdelanteToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A text box hosted inside a tool strip holds its content as a String. Any number read from it
    ''' must be parsed, and parsing can fail on empty or non-numeric text.
    ''' </summary>
    Friend WithEvents txtTiempoTool As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents InsertarEcuaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SonidoCHATToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionarElContenidoAMostrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonCalc As System.Windows.Forms.ToolStripButton
    Friend WithEvents PáginaNºXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DudasSobreLaTeoríaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarImagenDeProblemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnlacesÚtilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' WebBrowser events such as DocumentCompleted arrive on the UI thread. Navigation is
    ''' asynchronous, so the document is not ready immediately after a Navigate call returns.
    ''' </summary>
    Friend WithEvents webRUN As System.Windows.Forms.WebBrowser
    Friend WithEvents InsertarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarAnotaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VersiónParaImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ' distintas variables privadas para el modulo principal
    ' para el envio a traves de intranet de comentarios
    Private sendComentThread As System.Threading.Thread
    ''' <summary>
    ''' As a Const, this file name is fixed at compile time. The Ini and End strings next to it are
    ''' ordinary fields that remain Nothing until something assigns them.
    ''' </summary>
    Private Const NomArxiuFormComent As String = "ncom.dat"
    Private NomArxiuFormComentIni As String
    Private NomArxiuFormComentEnd As String
    Private ImportantAraFormComent As Integer
    ' para el envio de dudas a traves de intranet
    Private sendDudasThread As System.Threading.Thread
    ''' <summary>
    ''' This group follows the same pattern as the comment-sending group above: a thread, a fixed
    ''' file name, two strings and an Integer. Because the fields are separate, both senders can
    ''' hold their state at the same time.
    ''' </summary>
    Private Const NomArxiuFormDudas As String = "ndud.dat"
    Private NomArxiuFormDudasIni As String
    Private NomArxiuFormDudasEnd As String
    Private ImportantAraFormDudas As Integer
    ' para calcular la posición de la ventana y salvar las referencias
    Private MeTop As Integer
    Private MeLeft As Integer
    Private MeWidth As Integer
    Private MeHeight As Integer
    Private MeState As Integer
    ' buffer
    Private Const READ_BUFFER_SIZE As Integer = 255
    ' para la comunicación TCP en local/remota
    Private client As TcpClient
    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing until allocated. READ_BUFFER_SIZE is
    ''' the constant available for sizing it. VB array bounds are upper indices, so declaring it
    ''' with a bound of 255 gives 256 elements, indices 0 to 255.
    ''' </summary>
    Private readBuffer() As Byte
    ''' <summary>
    ''' A List(Of Byte) grows as bytes are added, unlike the fixed-size array above, so it can
    ''' collect bytes across several reads. It too is Nothing until created with New.
    ''' </summary>
    Private LiniaClient As List(Of Byte)
    ' varibles de conexion con el servidor
    Private sSelectedUsers() As Integer

    ' para el servidor
    Private nSelectedUsers() As String
    ' para el proceso de importación
    Private importThread As System.Threading.Thread
    ''' <summary>
    ''' This string stays Nothing until assigned, so any code using it as a path needs it set first.
    ''' The Integer below it starts at 0.
    ''' </summary>
    Private RutaRemoteImport As String
    Private ImportantAra As Integer
    ' dos puntos para el texto plano (formulario de añadir anotaciones)
    Private SelT As Integer
    Private SelL As Integer
    ' para el estilo predefinido (control toolstripeditor)
    Private NumEstilPreActual As Integer
    ' para guardar la barra de status
    Private sStatusTextActual As String
#Region "variables  interfaz modular con clases"
    ''' <summary>
    ''' A non-generic Hashtable stores keys and values as Object, so readers must cast them back. It
    ''' supports one writer with several readers at a time. If several threads write to it, the
    ''' writes must go through Hashtable.Synchronized or a SyncLock.
    ''' </summary>
    Private clients As Hashtable
    ''' <summary>
    ''' The form declares both a listener and a single TcpClient, so it can act as either side of a
    ''' TCP connection. A TcpListener accepts no connections until Start is called, and Stop
    ''' releases its port.
    ''' </summary>
    Private listener As TcpListener
    ''' <summary>
    ''' AcceptTcpClient blocks until a client connects, so running that call on this thread keeps
    ''' the UI thread responsive. Any code on this thread must use Invoke or BeginInvoke to update
    ''' the controls declared above.
    ''' </summary>
    Private listenerThread As Thread


#End Region
End Class
