' Builds the form: the constructor sets up the designer controls first and only then calls
' PosaXMLMidaFormMain, while the fields below hold integer flags, HTML style defaults and
' undo/redo buffers for the rest of the partial class.
Partial Class frmApuntes
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        Call PosaXMLMidaFormMain()

    End Sub

    Public TipoVista As Integer = 2

    Dim SimularNoINet As Integer = 0
    Dim SimularTotalBlind As Integer = 0
    Dim SimularPrintVersion As Integer = 0

    Dim ColorHTML As String = "Black"
    Dim FontHTMLCSS As String = "Arial"
    Dim FontSizeHTMLCSS As String = "12"

    Dim SurtHaventGuardat As Integer = 0
    Dim HiHaCanvis As Integer = 0

    Dim NoPreveureAra As Integer = 0

    'http://msdn.microsoft.com/en-us/library/7y0b58d3(v=vs.71).aspx
    'http://www.codeproject.com/Articles/2908/Implementing-Undo-Redo-capabilities-in-VB-NET
    Dim MatUndoRedoText() As String = New String(0) {}
    ''' <summary>
    ''' The text, selection-start and selection-length arrays are each created with one element at
    ''' index 0.
    ''' </summary>
    Dim MatUndoRedoSelStart() As Integer = New Integer(0) {}
    Dim MatUndoRedoSelLen() As Integer = New Integer(0) {}
    Dim NumUndoRedo As Integer = 0
    Dim PosUndoRedo As Integer = 0
    Dim bFetUndoRedo As Boolean = False

    ''' <summary>
    ''' Field initializers run inside New before InitializeComponent, so these keep the values
    ''' ArxiuXML and ArxiuXML_BackUp have when the form is created.
    ''' </summary>
    Dim tmpWidgetArxiuXML As String = ArxiuXML
    Dim tmpWidgetArxiuXML_BackUp As String = ArxiuXML_BackUp

End Class
