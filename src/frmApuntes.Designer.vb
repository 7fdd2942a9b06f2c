Partial Class frmApuntes
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApuntes))
        Me.txtCodi = New System.Windows.Forms.RichTextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CortarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PegarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator
        Me.ClassToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator58 = New System.Windows.Forms.ToolStripSeparator
        Me.ColorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2PageCSS = New System.Windows.Forms.ToolStripComboBox
        Me.BackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2BackCSS = New System.Windows.Forms.ToolStripComboBox
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2FontCSS = New System.Windows.Forms.ToolStripComboBox
        Me.TextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2TextCSS = New System.Windows.Forms.ToolStripComboBox
        Me.BordeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2BorderCSS = New System.Windows.Forms.ToolStripComboBox
        Me.PaddingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2PaddingCSS = New System.Windows.Forms.ToolStripComboBox
        Me.AuralToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2AuralCSS = New System.Windows.Forms.ToolStripComboBox
        Me.SpeechToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2SpeechCSS = New System.Windows.Forms.ToolStripComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ColoreaLosTAGsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ActivarColoresEnLosTAGSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.FuenteDelEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorDeLaFuenteDelEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorDeLosTAGsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorDeLosAtributosDeLosTAGsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator61 = New System.Windows.Forms.ToolStripSeparator
        Me.ColoresPorDefectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColoresEnNegativoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator62 = New System.Windows.Forms.ToolStripSeparator
        Me.ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActivarLaVentanaDeVistaPreliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.AutoPreverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.VerCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerCódigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VistaPreliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AceptarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.DeshacerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RehacerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.CortarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PegarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeleccionarTodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator
        Me.CopiarComoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RTFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HTMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TodosLosFormatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator
        Me.BuscarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReemplazarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButtonCrear = New System.Windows.Forms.ToolStripDropDownButton
        Me.AñadirUnArchivoAEsteUsuarioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator71 = New System.Windows.Forms.ToolStripSeparator
        Me.MisEstilosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator72 = New System.Windows.Forms.ToolStripSeparator
        Me.InsertarUnaImagenDelProgramaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertarUnaEcuaciónDelProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertarUnaFórmulaDelProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertarUnaImagenDeLosProblemasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator73 = New System.Windows.Forms.ToolStripSeparator
        Me.InsertarUnEnlaceAOtraPáginaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator74 = New System.Windows.Forms.ToolStripSeparator
        Me.BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BloqueSóloVisibleParaElModoNormalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator75 = New System.Windows.Forms.ToolStripSeparator
        Me.OpciónInvidentesTotalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SimularOpciónParaInvidentesTotalesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator77 = New System.Windows.Forms.ToolStripSeparator
        Me.OpciónVersiónParaImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SimularOpciónVersiónParaImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator76 = New System.Windows.Forms.ToolStripSeparator
        Me.BloqueOcultoSINConexiónAInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BloqueVisibleSINConexiónAInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SimularQueNoHayConexiónAInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.EstilosTeoríaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TítuloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CajaTextoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ResalteTextoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImágenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EcuaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResalteEcuaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnlaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EspacioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EjercicioDeOpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EcuacionesMovimientoEnHTMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompletasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SubceroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VectorialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator70 = New System.Windows.Forms.ToolStripSeparator
        Me.TestYEjerciciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestRespuestaÚnicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpcionesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpcionesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpcionesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestVariasPreguntasRespÚnicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerdaderoOFalsoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PresentaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SliderShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CuadroDeTextoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuméricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ProblemasSuplementariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CrearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WidgetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CrearWidgetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertarWidgetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarWidgetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator59 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.CentrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.IzquierdaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CentradoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DerechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JustificadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SangríaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextoConPreformatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ListaOrdenadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListaDesordenadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TiposParaListasDesordenadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CírculoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CuadradoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DiscoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.ListaDeDefinicionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemDefiniciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.TablaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Tabla2ColumnasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Tabla2x2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator
        Me.SaltoDePáginaAlImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AfterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BeforeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator
        Me.SPANToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DIVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FuenteCSSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorDeLaFuenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AplicarElColorDeFuenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator54 = New System.Windows.Forms.ToolStripSeparator
        Me.TamañoDeLaFuenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator60 = New System.Windows.Forms.ToolStripSeparator
        Me.BigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SmallToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TamañoDeLaFuenteCSSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LargerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator
        Me.XxlargeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XlargeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LargeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator
        Me.MediumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator
        Me.SmallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XsmallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XxsmallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator
        Me.SmallerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.PárrafoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator
        Me.EncabezadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.H1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.H2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.H3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.H4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.H5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.H6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.NegritaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CursivaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SubrayadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TachadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator
        Me.EfectosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SombraToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContornoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RelieveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RotarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EscalarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RotaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.SuperÍndiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SubÍndiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.FuerteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FuerteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EmfasisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.BlockquoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator68 = New System.Windows.Forms.ToolStripSeparator
        Me.CitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefiniciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.TeletipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EjemploToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CódigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TecladoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator63 = New System.Windows.Forms.ToolStripSeparator
        Me.AcrónimoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AbreviaturaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RubyTextToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InternetExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.W3CRecommendationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator
        Me.TransformarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnMayúsculasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnMinúsculasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnCapitalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SMALLCAPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnlaceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EstiloCSSToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertarTablaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarqueeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CajaRedondeadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTipOnClickToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnlaceAUnArchivoCSSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CódlaseCSSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComentarioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator64 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator
        Me.ControlesDeFormularioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextBoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RadioButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator67 = New System.Windows.Forms.ToolStripSeparator
        Me.CampoDeOpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LABELToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BUTTONToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator
        Me.SaltoDeLíneaBRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EspacioEnBlancoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LíneaHorizontalHRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton
        Me.LetrasGriegasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.OperadoresMatemáticosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripComboOperMath = New System.Windows.Forms.ToolStripComboBox
        Me.RelacionesMatemáticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripComboRelMath = New System.Windows.Forms.ToolStripComboBox
        Me.FlechasYCorchetesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripComboFlechas = New System.Windows.Forms.ToolStripComboBox
        Me.MásSimbolosMatemáticosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripComboPlusMath = New System.Windows.Forms.ToolStripComboBox
        Me.OtrosSímbolosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripComboOtrosSimbolos = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripDropDownButton
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton28 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton29 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator66 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton30 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton31 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton34 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton32 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator69 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonComentario = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton33 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonVector = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton27 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator55 = New System.Windows.Forms.ToolStripSeparator
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.txtHTML1 = New System.Windows.Forms.RichTextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.webCodi = New SelveRen.classWebFlashError
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator65 = New System.Windows.Forms.ToolStripSeparator
        Me.ConfigurarPáginaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VistaPreliminarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ImágenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextoToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCodi
        '
        Me.txtCodi.AccessibleName = "Introduzca aquí el apunte"
        Me.txtCodi.ContextMenuStrip = Me.ContextMenuStrip1
        Me.txtCodi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCodi.Location = New System.Drawing.Point(0, 0)
        Me.txtCodi.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodi.Name = "txtCodi"
        Me.txtCodi.Size = New System.Drawing.Size(847, 291)
        Me.txtCodi.TabIndex = 0
        Me.txtCodi.Text = My.Resources.Resources.ChatT12
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CortarToolStripMenuItem1, Me.CopiarToolStripMenuItem1, Me.PegarToolStripMenuItem1, Me.ToolStripSeparator57, Me.ClassToolStripMenuItem, Me.StyleToolStripMenuItem, Me.IdToolStripMenuItem, Me.ToolStripSeparator58, Me.ColorToolStripMenuItem1, Me.PageToolStripMenuItem, Me.BackgroundToolStripMenuItem, Me.FontToolStripMenuItem, Me.TextToolStripMenuItem, Me.BordeToolStripMenuItem, Me.PaddingToolStripMenuItem, Me.AuralToolStripMenuItem, Me.SpeechToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(189, 346)
        '
        'CortarToolStripMenuItem1
        '
        Me.CortarToolStripMenuItem1.Image = CType(resources.GetObject("CortarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CortarToolStripMenuItem1.Name = "CortarToolStripMenuItem1"
        Me.CortarToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.CortarToolStripMenuItem1.Text = "Cortar"
        Me.CortarToolStripMenuItem1.ToolTipText = "Cortar"
        '
        'CopiarToolStripMenuItem1
        '
        Me.CopiarToolStripMenuItem1.Image = CType(resources.GetObject("CopiarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CopiarToolStripMenuItem1.Name = "CopiarToolStripMenuItem1"
        Me.CopiarToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.CopiarToolStripMenuItem1.Text = "Copiar"
        Me.CopiarToolStripMenuItem1.ToolTipText = "Copiar"
        '
        'PegarToolStripMenuItem1
        '
        Me.PegarToolStripMenuItem1.Image = CType(resources.GetObject("PegarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.PegarToolStripMenuItem1.Name = "PegarToolStripMenuItem1"
        Me.PegarToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.PegarToolStripMenuItem1.Text = "Pegar"
        Me.PegarToolStripMenuItem1.ToolTipText = "Pegar"
        '
        'ToolStripSeparator57
        '
        Me.ToolStripSeparator57.Name = "ToolStripSeparator57"
        Me.ToolStripSeparator57.Size = New System.Drawing.Size(185, 6)
        '
        'ClassToolStripMenuItem
        '
        Me.ClassToolStripMenuItem.Name = "ClassToolStripMenuItem"
        Me.ClassToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ClassToolStripMenuItem.Text = "class="""""
        '
        'StyleToolStripMenuItem
        '
        Me.StyleToolStripMenuItem.Name = "StyleToolStripMenuItem"
        Me.StyleToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.StyleToolStripMenuItem.Text = "style="""""
        '
        'IdToolStripMenuItem
        '
        Me.IdToolStripMenuItem.Name = "IdToolStripMenuItem"
        Me.IdToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.IdToolStripMenuItem.Text = "id="""""
        '
        'ToolStripSeparator58
        '
        Me.ToolStripSeparator58.Name = "ToolStripSeparator58"
        Me.ToolStripSeparator58.Size = New System.Drawing.Size(185, 6)
        '
        'ColorToolStripMenuItem1
        '
        Me.ColorToolStripMenuItem1.Name = "ColorToolStripMenuItem1"
        Me.ColorToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.ColorToolStripMenuItem1.Text = "color..."
        '
        'PageToolStripMenuItem
        '
        Me.PageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M2PageCSS})
        Me.PageToolStripMenuItem.Name = "PageToolStripMenuItem"
        Me.PageToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PageToolStripMenuItem.Text = "page"
        '
        'M2PageCSS
        '
        Me.M2PageCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.M2PageCSS.Name = "M2PageCSS"
        Me.M2PageCSS.Size = New System.Drawing.Size(121, 150)
        '
        'BackgroundToolStripMenuItem
        '
        Me.BackgroundToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M2BackCSS})
        Me.BackgroundToolStripMenuItem.Name = "BackgroundToolStripMenuItem"
        Me.BackgroundToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.BackgroundToolStripMenuItem.Text = "background"
        '
        'M2BackCSS
        '
        Me.M2BackCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.M2BackCSS.Name = "M2BackCSS"
        Me.M2BackCSS.Size = New System.Drawing.Size(121, 150)
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M2FontCSS})
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.FontToolStripMenuItem.Text = "font"
        '
        'M2FontCSS
        '
        Me.M2FontCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.M2FontCSS.Name = "M2FontCSS"
        Me.M2FontCSS.Size = New System.Drawing.Size(121, 150)
        '
        'TextToolStripMenuItem
        '
        Me.TextToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M2TextCSS})
        Me.TextToolStripMenuItem.Name = "TextToolStripMenuItem"
        Me.TextToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.TextToolStripMenuItem.Text = "text"
        '
        'M2TextCSS
        '
        Me.M2TextCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.M2TextCSS.Name = "M2TextCSS"
        Me.M2TextCSS.Size = New System.Drawing.Size(121, 150)
        '
        'BordeToolStripMenuItem
        '
        Me.BordeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M2BorderCSS})
        Me.BordeToolStripMenuItem.Name = "BordeToolStripMenuItem"
        Me.BordeToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.BordeToolStripMenuItem.Text = "border"
        '
        'M2BorderCSS
        '
        Me.M2BorderCSS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.M2BorderCSS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.M2BorderCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.M2BorderCSS.Name = "M2BorderCSS"
        Me.M2BorderCSS.Size = New System.Drawing.Size(121, 150)
        '
        'PaddingToolStripMenuItem
        '
        Me.PaddingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M2PaddingCSS})
        Me.PaddingToolStripMenuItem.Name = "PaddingToolStripMenuItem"
        Me.PaddingToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PaddingToolStripMenuItem.Text = "padding/others"
        '
        'M2PaddingCSS
        '
        Me.M2PaddingCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.M2PaddingCSS.Name = "M2PaddingCSS"
        Me.M2PaddingCSS.Size = New System.Drawing.Size(121, 150)
        '
        'AuralToolStripMenuItem
        '
        Me.AuralToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M2AuralCSS})
        Me.AuralToolStripMenuItem.Name = "AuralToolStripMenuItem"
        Me.AuralToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.AuralToolStripMenuItem.Text = "aural"
        '
        'M2AuralCSS
        '
        Me.M2AuralCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.M2AuralCSS.Name = "M2AuralCSS"
        Me.M2AuralCSS.Size = New System.Drawing.Size(121, 150)
        '
        'SpeechToolStripMenuItem
        '
        Me.SpeechToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M2SpeechCSS})
        Me.SpeechToolStripMenuItem.Name = "SpeechToolStripMenuItem"
        Me.SpeechToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SpeechToolStripMenuItem.Text = "speech"
        '
        'M2SpeechCSS
        '
        Me.M2SpeechCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.M2SpeechCSS.Name = "M2SpeechCSS"
        Me.M2SpeechCSS.Size = New System.Drawing.Size(121, 150)
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.Location = New System.Drawing.Point(4, 510)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(267, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAceptar.Location = New System.Drawing.Point(572, 510)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(279, 25)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Location = New System.Drawing.Point(279, 510)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(285, 25)
        Me.btnRefresh.TabIndex = 4
        Me.btnRefresh.Text = "Actualizar"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleName = "Menús"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1, Me.ToolStripSeparator1, Me.ToolStripDropDownButton3, Me.ToolStripSeparator19, Me.ToolStripDropDownButtonCrear, Me.ToolStripSeparator59, Me.ToolStripDropDownButton1, Me.ToolStripSeparator13, Me.ToolStripDropDownButton2, Me.ToolStripSeparator14, Me.ToolStripDropDownButton5, Me.ToolStripSeparator26, Me.ToolStripDropDownButton4, Me.ToolStripSeparator27, Me.ToolStripButton20})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(855, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.AccessibleName = "Menú Archivo ALT-A"
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColoreaLosTAGsToolStripMenuItem, Me.ToolStripSeparator15, Me.ActivarColoresEnLosTAGSToolStripMenuItem, Me.ToolStripSeparator16, Me.FuenteDelEditorToolStripMenuItem, Me.ColorDeLaFuenteDelEditorToolStripMenuItem, Me.ColorDeLosTAGsToolStripMenuItem, Me.ColorDeLosAtributosDeLosTAGsToolStripMenuItem, Me.ToolStripSeparator61, Me.ColoresPorDefectoToolStripMenuItem, Me.ColoresEnNegativoToolStripMenuItem, Me.ToolStripSeparator62, Me.ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem, Me.ActivarLaVentanaDeVistaPreliminarToolStripMenuItem, Me.ToolStripSeparator22, Me.AutoPreverToolStripMenuItem, Me.ToolStripSeparator3, Me.VerCToolStripMenuItem, Me.VerCódigoToolStripMenuItem, Me.VistaPreliminarToolStripMenuItem, Me.ToolStripSeparator17, Me.ToolStripMenuItem3, Me.ToolStripSeparator18, Me.CancelarToolStripMenuItem, Me.AceptarToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripSplitButton1.Text = "&Archivo"
        Me.ToolStripSplitButton1.ToolTipText = "Archivo"
        '
        'ColoreaLosTAGsToolStripMenuItem
        '
        Me.ColoreaLosTAGsToolStripMenuItem.Image = CType(resources.GetObject("ColoreaLosTAGsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ColoreaLosTAGsToolStripMenuItem.Name = "ColoreaLosTAGsToolStripMenuItem"
        Me.ColoreaLosTAGsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ColoreaLosTAGsToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ColoreaLosTAGsToolStripMenuItem.Text = "Colorea los TAGs"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(373, 6)
        '
        'ActivarColoresEnLosTAGSToolStripMenuItem
        '
        Me.ActivarColoresEnLosTAGSToolStripMenuItem.Name = "ActivarColoresEnLosTAGSToolStripMenuItem"
        Me.ActivarColoresEnLosTAGSToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ActivarColoresEnLosTAGSToolStripMenuItem.Text = "Activar colores en los TAGs"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(373, 6)
        '
        'FuenteDelEditorToolStripMenuItem
        '
        Me.FuenteDelEditorToolStripMenuItem.Image = CType(resources.GetObject("FuenteDelEditorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FuenteDelEditorToolStripMenuItem.Name = "FuenteDelEditorToolStripMenuItem"
        Me.FuenteDelEditorToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.FuenteDelEditorToolStripMenuItem.Text = "Fuente del editor"
        '
        'ColorDeLaFuenteDelEditorToolStripMenuItem
        '
        Me.ColorDeLaFuenteDelEditorToolStripMenuItem.Name = "ColorDeLaFuenteDelEditorToolStripMenuItem"
        Me.ColorDeLaFuenteDelEditorToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ColorDeLaFuenteDelEditorToolStripMenuItem.Text = "Color de la fuente del editor"
        '
        'ColorDeLosTAGsToolStripMenuItem
        '
        Me.ColorDeLosTAGsToolStripMenuItem.Name = "ColorDeLosTAGsToolStripMenuItem"
        Me.ColorDeLosTAGsToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ColorDeLosTAGsToolStripMenuItem.Text = "Color de los TAGs"
        '
        'ColorDeLosAtributosDeLosTAGsToolStripMenuItem
        '
        Me.ColorDeLosAtributosDeLosTAGsToolStripMenuItem.Name = "ColorDeLosAtributosDeLosTAGsToolStripMenuItem"
        Me.ColorDeLosAtributosDeLosTAGsToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ColorDeLosAtributosDeLosTAGsToolStripMenuItem.Text = "Color de los atributos de los TAGs"
        '
        'ToolStripSeparator61
        '
        Me.ToolStripSeparator61.Name = "ToolStripSeparator61"
        Me.ToolStripSeparator61.Size = New System.Drawing.Size(373, 6)
        '
        'ColoresPorDefectoToolStripMenuItem
        '
        Me.ColoresPorDefectoToolStripMenuItem.Name = "ColoresPorDefectoToolStripMenuItem"
        Me.ColoresPorDefectoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.ColoresPorDefectoToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ColoresPorDefectoToolStripMenuItem.Text = "Colores por defecto"
        '
        'ColoresEnNegativoToolStripMenuItem
        '
        Me.ColoresEnNegativoToolStripMenuItem.Image = CType(resources.GetObject("ColoresEnNegativoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ColoresEnNegativoToolStripMenuItem.Name = "ColoresEnNegativoToolStripMenuItem"
        Me.ColoresEnNegativoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.ColoresEnNegativoToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ColoresEnNegativoToolStripMenuItem.Text = "Colores en negativo"
        '
        'ToolStripSeparator62
        '
        Me.ToolStripSeparator62.Name = "ToolStripSeparator62"
        Me.ToolStripSeparator62.Size = New System.Drawing.Size(373, 6)
        '
        'ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem
        '
        Me.ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem.Image = CType(resources.GetObject("ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem.Name = "ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem"
        Me.ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem.Text = "Activar la ventana de edición de código"
        '
        'ActivarLaVentanaDeVistaPreliminarToolStripMenuItem
        '
        Me.ActivarLaVentanaDeVistaPreliminarToolStripMenuItem.Image = CType(resources.GetObject("ActivarLaVentanaDeVistaPreliminarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ActivarLaVentanaDeVistaPreliminarToolStripMenuItem.Name = "ActivarLaVentanaDeVistaPreliminarToolStripMenuItem"
        Me.ActivarLaVentanaDeVistaPreliminarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.ActivarLaVentanaDeVistaPreliminarToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.ActivarLaVentanaDeVistaPreliminarToolStripMenuItem.Text = "Activar la ventana con la vista preliminar"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(373, 6)
        '
        'AutoPreverToolStripMenuItem
        '
        Me.AutoPreverToolStripMenuItem.Name = "AutoPreverToolStripMenuItem"
        Me.AutoPreverToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.AutoPreverToolStripMenuItem.Text = "Auto-Prever"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(373, 6)
        '
        'VerCToolStripMenuItem
        '
        Me.VerCToolStripMenuItem.Image = CType(resources.GetObject("VerCToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerCToolStripMenuItem.Name = "VerCToolStripMenuItem"
        Me.VerCToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.VerCToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.VerCToolStripMenuItem.Text = "Código fuente y vista preliminar"
        '
        'VerCódigoToolStripMenuItem
        '
        Me.VerCódigoToolStripMenuItem.Image = CType(resources.GetObject("VerCódigoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerCódigoToolStripMenuItem.Name = "VerCódigoToolStripMenuItem"
        Me.VerCódigoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.VerCódigoToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.VerCódigoToolStripMenuItem.Text = "Código fuente"
        '
        'VistaPreliminarToolStripMenuItem
        '
        Me.VistaPreliminarToolStripMenuItem.Image = CType(resources.GetObject("VistaPreliminarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VistaPreliminarToolStripMenuItem.Name = "VistaPreliminarToolStripMenuItem"
        Me.VistaPreliminarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.VistaPreliminarToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.VistaPreliminarToolStripMenuItem.Text = "Vista preliminar"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(373, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(376, 26)
        Me.ToolStripMenuItem3.Text = "Actualizar"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(373, 6)
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.CancelarToolStripMenuItem.Text = "Cancelar"
        '
        'AceptarToolStripMenuItem
        '
        Me.AceptarToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AceptarToolStripMenuItem.ForeColor = System.Drawing.SystemColors.Desktop
        Me.AceptarToolStripMenuItem.Name = "AceptarToolStripMenuItem"
        Me.AceptarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.AceptarToolStripMenuItem.Size = New System.Drawing.Size(376, 26)
        Me.AceptarToolStripMenuItem.Text = "Aceptar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.AccessibleName = "Menú Edición ALT-E"
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeshacerToolStripMenuItem, Me.RehacerToolStripMenuItem, Me.ToolStripSeparator28, Me.CortarToolStripMenuItem, Me.CopiarToolStripMenuItem, Me.PegarToolStripMenuItem, Me.ToolStripSeparator33, Me.BorrarToolStripMenuItem, Me.SeleccionarTodoToolStripMenuItem, Me.ToolStripSeparator34, Me.CopiarComoToolStripMenuItem, Me.ToolStripSeparator32, Me.BuscarToolStripMenuItem, Me.ReemplazarToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripDropDownButton3.Text = "&Edición"
        '
        'DeshacerToolStripMenuItem
        '
        Me.DeshacerToolStripMenuItem.Image = CType(resources.GetObject("DeshacerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeshacerToolStripMenuItem.Name = "DeshacerToolStripMenuItem"
        Me.DeshacerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.DeshacerToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.DeshacerToolStripMenuItem.Text = "Deshacer"
        '
        'RehacerToolStripMenuItem
        '
        Me.RehacerToolStripMenuItem.Image = CType(resources.GetObject("RehacerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RehacerToolStripMenuItem.Name = "RehacerToolStripMenuItem"
        Me.RehacerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RehacerToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.RehacerToolStripMenuItem.Text = "Rehacer"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(241, 6)
        '
        'CortarToolStripMenuItem
        '
        Me.CortarToolStripMenuItem.Image = CType(resources.GetObject("CortarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CortarToolStripMenuItem.Name = "CortarToolStripMenuItem"
        Me.CortarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CortarToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CortarToolStripMenuItem.Text = "Cortar"
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Image = CType(resources.GetObject("CopiarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CopiarToolStripMenuItem.Text = "Copiar"
        '
        'PegarToolStripMenuItem
        '
        Me.PegarToolStripMenuItem.Image = CType(resources.GetObject("PegarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PegarToolStripMenuItem.Name = "PegarToolStripMenuItem"
        Me.PegarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PegarToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PegarToolStripMenuItem.Text = "Pegar"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(241, 6)
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Name = "BorrarToolStripMenuItem"
        Me.BorrarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.BorrarToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.BorrarToolStripMenuItem.Text = "Borrar"
        '
        'SeleccionarTodoToolStripMenuItem
        '
        Me.SeleccionarTodoToolStripMenuItem.Name = "SeleccionarTodoToolStripMenuItem"
        Me.SeleccionarTodoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.SeleccionarTodoToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.SeleccionarTodoToolStripMenuItem.Text = "Seleccionar todo"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(241, 6)
        '
        'CopiarComoToolStripMenuItem
        '
        Me.CopiarComoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextoToolStripMenuItem, Me.RTFToolStripMenuItem, Me.HTMLToolStripMenuItem, Me.TodosLosFormatosToolStripMenuItem})
        Me.CopiarComoToolStripMenuItem.Image = CType(resources.GetObject("CopiarComoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiarComoToolStripMenuItem.Name = "CopiarComoToolStripMenuItem"
        Me.CopiarComoToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CopiarComoToolStripMenuItem.Text = "Copiar como..."
        '
        'TextoToolStripMenuItem
        '
        Me.TextoToolStripMenuItem.Name = "TextoToolStripMenuItem"
        Me.TextoToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.TextoToolStripMenuItem.Text = "Texto"
        '
        'RTFToolStripMenuItem
        '
        Me.RTFToolStripMenuItem.Name = "RTFToolStripMenuItem"
        Me.RTFToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.RTFToolStripMenuItem.Text = "RTF"
        '
        'HTMLToolStripMenuItem
        '
        Me.HTMLToolStripMenuItem.Name = "HTMLToolStripMenuItem"
        Me.HTMLToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.HTMLToolStripMenuItem.Text = "HTML"
        '
        'TodosLosFormatosToolStripMenuItem
        '
        Me.TodosLosFormatosToolStripMenuItem.Name = "TodosLosFormatosToolStripMenuItem"
        Me.TodosLosFormatosToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.TodosLosFormatosToolStripMenuItem.Text = "Todos los formatos"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(241, 6)
        '
        'BuscarToolStripMenuItem
        '
        Me.BuscarToolStripMenuItem.Image = CType(resources.GetObject("BuscarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BuscarToolStripMenuItem.Name = "BuscarToolStripMenuItem"
        Me.BuscarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BuscarToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.BuscarToolStripMenuItem.Text = "Buscar..."
        '
        'ReemplazarToolStripMenuItem
        '
        Me.ReemplazarToolStripMenuItem.Name = "ReemplazarToolStripMenuItem"
        Me.ReemplazarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ReemplazarToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ReemplazarToolStripMenuItem.Text = "Reemplazar..."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButtonCrear
        '
        Me.ToolStripDropDownButtonCrear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButtonCrear.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AñadirUnArchivoAEsteUsuarioToolStripMenuItem1, Me.VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem, Me.ToolStripSeparator71, Me.MisEstilosToolStripMenuItem1, Me.ToolStripSeparator72, Me.InsertarUnaImagenDelProgramaToolStripMenuItem1, Me.InsertarUnaEcuaciónDelProgramaToolStripMenuItem, Me.InsertarUnaFórmulaDelProgramaToolStripMenuItem, Me.InsertarUnaImagenDeLosProblemasToolStripMenuItem, Me.ToolStripSeparator73, Me.InsertarUnEnlaceAOtraPáginaToolStripMenuItem1, Me.ToolStripSeparator74, Me.BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1, Me.BloqueSóloVisibleParaElModoNormalToolStripMenuItem1, Me.ToolStripSeparator75, Me.OpciónInvidentesTotalesToolStripMenuItem, Me.ToolStripSeparator77, Me.OpciónVersiónParaImprimirToolStripMenuItem, Me.ToolStripSeparator76, Me.BloqueOcultoSINConexiónAInternetToolStripMenuItem, Me.BloqueVisibleSINConexiónAInternetToolStripMenuItem, Me.SimularQueNoHayConexiónAInternetToolStripMenuItem, Me.ToolStripSeparator29, Me.EstilosTeoríaToolStripMenuItem, Me.EcuacionesMovimientoEnHTMLToolStripMenuItem, Me.ToolStripSeparator70, Me.TestYEjerciciosToolStripMenuItem, Me.ProblemasSuplementariosToolStripMenuItem, Me.WidgetsToolStripMenuItem})
        Me.ToolStripDropDownButtonCrear.Image = CType(resources.GetObject("ToolStripDropDownButtonCrear.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonCrear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonCrear.Name = "ToolStripDropDownButtonCrear"
        Me.ToolStripDropDownButtonCrear.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripDropDownButtonCrear.Text = "Crear"
        '
        'AñadirUnArchivoAEsteUsuarioToolStripMenuItem1
        '
        Me.AñadirUnArchivoAEsteUsuarioToolStripMenuItem1.Image = CType(resources.GetObject("AñadirUnArchivoAEsteUsuarioToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AñadirUnArchivoAEsteUsuarioToolStripMenuItem1.Name = "AñadirUnArchivoAEsteUsuarioToolStripMenuItem1"
        Me.AñadirUnArchivoAEsteUsuarioToolStripMenuItem1.Size = New System.Drawing.Size(416, 22)
        Me.AñadirUnArchivoAEsteUsuarioToolStripMenuItem1.Text = "Añadir un archivo a este usuario..."
        '
        'VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem
        '
        Me.VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem.Image = CType(resources.GetObject("VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem.Name = "VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem"
        Me.VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem.Text = "Ver/Insertar/Quitar los archivos de este usuario..."
        '
        'ToolStripSeparator71
        '
        Me.ToolStripSeparator71.Name = "ToolStripSeparator71"
        Me.ToolStripSeparator71.Size = New System.Drawing.Size(413, 6)
        '
        'MisEstilosToolStripMenuItem1
        '
        Me.MisEstilosToolStripMenuItem1.Image = CType(resources.GetObject("MisEstilosToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.MisEstilosToolStripMenuItem1.Name = "MisEstilosToolStripMenuItem1"
        Me.MisEstilosToolStripMenuItem1.Size = New System.Drawing.Size(416, 22)
        Me.MisEstilosToolStripMenuItem1.Text = "Mis estilos..."
        '
        'ToolStripSeparator72
        '
        Me.ToolStripSeparator72.Name = "ToolStripSeparator72"
        Me.ToolStripSeparator72.Size = New System.Drawing.Size(413, 6)
        '
        'InsertarUnaImagenDelProgramaToolStripMenuItem1
        '
        Me.InsertarUnaImagenDelProgramaToolStripMenuItem1.Image = CType(resources.GetObject("InsertarUnaImagenDelProgramaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.InsertarUnaImagenDelProgramaToolStripMenuItem1.Name = "InsertarUnaImagenDelProgramaToolStripMenuItem1"
        Me.InsertarUnaImagenDelProgramaToolStripMenuItem1.Size = New System.Drawing.Size(416, 22)
        Me.InsertarUnaImagenDelProgramaToolStripMenuItem1.Text = "Insertar una imagen del programa..."
        '
        'InsertarUnaEcuaciónDelProgramaToolStripMenuItem
        '
        Me.InsertarUnaEcuaciónDelProgramaToolStripMenuItem.Name = "InsertarUnaEcuaciónDelProgramaToolStripMenuItem"
        Me.InsertarUnaEcuaciónDelProgramaToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.InsertarUnaEcuaciónDelProgramaToolStripMenuItem.Text = "Insertar una ecuación del programa..."
        '
        'InsertarUnaFórmulaDelProgramaToolStripMenuItem
        '
        Me.InsertarUnaFórmulaDelProgramaToolStripMenuItem.Name = "InsertarUnaFórmulaDelProgramaToolStripMenuItem"
        Me.InsertarUnaFórmulaDelProgramaToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.InsertarUnaFórmulaDelProgramaToolStripMenuItem.Text = "Insertar una fórmula del programa..."
        '
        'InsertarUnaImagenDeLosProblemasToolStripMenuItem
        '
        Me.InsertarUnaImagenDeLosProblemasToolStripMenuItem.Name = "InsertarUnaImagenDeLosProblemasToolStripMenuItem"
        Me.InsertarUnaImagenDeLosProblemasToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.InsertarUnaImagenDeLosProblemasToolStripMenuItem.Text = "Insertar una imagen de los problemas..."
        '
        'ToolStripSeparator73
        '
        Me.ToolStripSeparator73.Name = "ToolStripSeparator73"
        Me.ToolStripSeparator73.Size = New System.Drawing.Size(413, 6)
        '
        'InsertarUnEnlaceAOtraPáginaToolStripMenuItem1
        '
        Me.InsertarUnEnlaceAOtraPáginaToolStripMenuItem1.Image = CType(resources.GetObject("InsertarUnEnlaceAOtraPáginaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.InsertarUnEnlaceAOtraPáginaToolStripMenuItem1.Name = "InsertarUnEnlaceAOtraPáginaToolStripMenuItem1"
        Me.InsertarUnEnlaceAOtraPáginaToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.InsertarUnEnlaceAOtraPáginaToolStripMenuItem1.Size = New System.Drawing.Size(416, 22)
        Me.InsertarUnEnlaceAOtraPáginaToolStripMenuItem1.Text = "Insertar un enlace a otra página"
        '
        'ToolStripSeparator74
        '
        Me.ToolStripSeparator74.Name = "ToolStripSeparator74"
        Me.ToolStripSeparator74.Size = New System.Drawing.Size(413, 6)
        '
        'BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1
        '
        Me.BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1.Name = "BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1"
        Me.BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1.Size = New System.Drawing.Size(416, 22)
        Me.BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1.Text = "Bloque sólo visible para el modo Accesible"
        '
        'BloqueSóloVisibleParaElModoNormalToolStripMenuItem1
        '
        Me.BloqueSóloVisibleParaElModoNormalToolStripMenuItem1.Name = "BloqueSóloVisibleParaElModoNormalToolStripMenuItem1"
        Me.BloqueSóloVisibleParaElModoNormalToolStripMenuItem1.Size = New System.Drawing.Size(416, 22)
        Me.BloqueSóloVisibleParaElModoNormalToolStripMenuItem1.Text = "Bloque sólo visible para el modo Normal"
        '
        'ToolStripSeparator75
        '
        Me.ToolStripSeparator75.Name = "ToolStripSeparator75"
        Me.ToolStripSeparator75.Size = New System.Drawing.Size(413, 6)
        '
        'OpciónInvidentesTotalesToolStripMenuItem
        '
        Me.OpciónInvidentesTotalesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem, Me.BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem, Me.SimularOpciónParaInvidentesTotalesToolStripMenuItem1})
        Me.OpciónInvidentesTotalesToolStripMenuItem.Name = "OpciónInvidentesTotalesToolStripMenuItem"
        Me.OpciónInvidentesTotalesToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.OpciónInvidentesTotalesToolStripMenuItem.Text = "Opción invidentes totales"
        '
        'BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem
        '
        Me.BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem.Name = "BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem"
        Me.BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem.Size = New System.Drawing.Size(417, 22)
        Me.BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem.Text = "Bloque oculto con la opción para invidentes totales"
        '
        'BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem
        '
        Me.BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem.Name = "BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem"
        Me.BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem.Size = New System.Drawing.Size(417, 22)
        Me.BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem.Text = "Bloque visible con la opción para invidentes totales"
        '
        'SimularOpciónParaInvidentesTotalesToolStripMenuItem1
        '
        Me.SimularOpciónParaInvidentesTotalesToolStripMenuItem1.Name = "SimularOpciónParaInvidentesTotalesToolStripMenuItem1"
        Me.SimularOpciónParaInvidentesTotalesToolStripMenuItem1.Size = New System.Drawing.Size(417, 22)
        Me.SimularOpciónParaInvidentesTotalesToolStripMenuItem1.Text = "Simular opción para invidentes totales"
        '
        'ToolStripSeparator77
        '
        Me.ToolStripSeparator77.Name = "ToolStripSeparator77"
        Me.ToolStripSeparator77.Size = New System.Drawing.Size(413, 6)
        '
        'OpciónVersiónParaImprimirToolStripMenuItem
        '
        Me.OpciónVersiónParaImprimirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem, Me.BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem, Me.SimularOpciónVersiónParaImprimirToolStripMenuItem})
        Me.OpciónVersiónParaImprimirToolStripMenuItem.Name = "OpciónVersiónParaImprimirToolStripMenuItem"
        Me.OpciónVersiónParaImprimirToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.OpciónVersiónParaImprimirToolStripMenuItem.Text = "Opción versión para imprimir"
        '
        'BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem
        '
        Me.BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem.Name = "BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem"
        Me.BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem.Text = "Bloque oculto con la opción versión para imprimir"
        '
        'BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem
        '
        Me.BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem.Name = "BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem"
        Me.BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem.Text = "Bloque visible con la opción versión para imprimir"
        '
        'SimularOpciónVersiónParaImprimirToolStripMenuItem
        '
        Me.SimularOpciónVersiónParaImprimirToolStripMenuItem.Name = "SimularOpciónVersiónParaImprimirToolStripMenuItem"
        Me.SimularOpciónVersiónParaImprimirToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.SimularOpciónVersiónParaImprimirToolStripMenuItem.Text = "Simular opción versión para imprimir"
        '
        'ToolStripSeparator76
        '
        Me.ToolStripSeparator76.Name = "ToolStripSeparator76"
        Me.ToolStripSeparator76.Size = New System.Drawing.Size(413, 6)
        '
        'BloqueOcultoSINConexiónAInternetToolStripMenuItem
        '
        Me.BloqueOcultoSINConexiónAInternetToolStripMenuItem.Name = "BloqueOcultoSINConexiónAInternetToolStripMenuItem"
        Me.BloqueOcultoSINConexiónAInternetToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.BloqueOcultoSINConexiónAInternetToolStripMenuItem.Text = "Bloque oculto SIN conexión a Internet"
        '
        'BloqueVisibleSINConexiónAInternetToolStripMenuItem
        '
        Me.BloqueVisibleSINConexiónAInternetToolStripMenuItem.Name = "BloqueVisibleSINConexiónAInternetToolStripMenuItem"
        Me.BloqueVisibleSINConexiónAInternetToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.BloqueVisibleSINConexiónAInternetToolStripMenuItem.Text = "Bloque visible SIN conexión a Internet"
        '
        'SimularQueNoHayConexiónAInternetToolStripMenuItem
        '
        Me.SimularQueNoHayConexiónAInternetToolStripMenuItem.Name = "SimularQueNoHayConexiónAInternetToolStripMenuItem"
        Me.SimularQueNoHayConexiónAInternetToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.SimularQueNoHayConexiónAInternetToolStripMenuItem.Text = "Simular que no hay conexión a Internet"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(413, 6)
        '
        'EstilosTeoríaToolStripMenuItem
        '
        Me.EstilosTeoríaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TítuloToolStripMenuItem, Me.CajaTextoToolStripMenuItem, Me.TextoToolStripMenuItem1, Me.ResalteTextoToolStripMenuItem, Me.ImágenToolStripMenuItem, Me.EcuaciónToolStripMenuItem, Me.ResalteEcuaciónToolStripMenuItem, Me.EnlaceToolStripMenuItem, Me.EspacioToolStripMenuItem, Me.EjercicioDeOpcionesToolStripMenuItem})
        Me.EstilosTeoríaToolStripMenuItem.Name = "EstilosTeoríaToolStripMenuItem"
        Me.EstilosTeoríaToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.EstilosTeoríaToolStripMenuItem.Text = "Estilos Teoría"
        '
        'TítuloToolStripMenuItem
        '
        Me.TítuloToolStripMenuItem.Name = "TítuloToolStripMenuItem"
        Me.TítuloToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.TítuloToolStripMenuItem.Text = "Título"
        '
        'CajaTextoToolStripMenuItem
        '
        Me.CajaTextoToolStripMenuItem.Name = "CajaTextoToolStripMenuItem"
        Me.CajaTextoToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.CajaTextoToolStripMenuItem.Text = "Caja Texto"
        '
        'TextoToolStripMenuItem1
        '
        Me.TextoToolStripMenuItem1.Name = "TextoToolStripMenuItem1"
        Me.TextoToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.TextoToolStripMenuItem1.Text = "Texto"
        '
        'ResalteTextoToolStripMenuItem
        '
        Me.ResalteTextoToolStripMenuItem.Name = "ResalteTextoToolStripMenuItem"
        Me.ResalteTextoToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ResalteTextoToolStripMenuItem.Text = "Resalte Texto"
        '
        'ImágenToolStripMenuItem
        '
        Me.ImágenToolStripMenuItem.Name = "ImágenToolStripMenuItem"
        Me.ImágenToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ImágenToolStripMenuItem.Text = "Imagen"
        '
        'EcuaciónToolStripMenuItem
        '
        Me.EcuaciónToolStripMenuItem.Name = "EcuaciónToolStripMenuItem"
        Me.EcuaciónToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.EcuaciónToolStripMenuItem.Text = "Ecuación"
        '
        'ResalteEcuaciónToolStripMenuItem
        '
        Me.ResalteEcuaciónToolStripMenuItem.Name = "ResalteEcuaciónToolStripMenuItem"
        Me.ResalteEcuaciónToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ResalteEcuaciónToolStripMenuItem.Text = "Ecuación resaltada"
        '
        'EnlaceToolStripMenuItem
        '
        Me.EnlaceToolStripMenuItem.Name = "EnlaceToolStripMenuItem"
        Me.EnlaceToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.EnlaceToolStripMenuItem.Text = "Enlace"
        '
        'EspacioToolStripMenuItem
        '
        Me.EspacioToolStripMenuItem.Name = "EspacioToolStripMenuItem"
        Me.EspacioToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.EspacioToolStripMenuItem.Text = "Espacio"
        '
        'EjercicioDeOpcionesToolStripMenuItem
        '
        Me.EjercicioDeOpcionesToolStripMenuItem.Name = "EjercicioDeOpcionesToolStripMenuItem"
        Me.EjercicioDeOpcionesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.EjercicioDeOpcionesToolStripMenuItem.Text = "Ejercicio de opciones"
        '
        'EcuacionesMovimientoEnHTMLToolStripMenuItem
        '
        Me.EcuacionesMovimientoEnHTMLToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormalToolStripMenuItem, Me.CompletasToolStripMenuItem, Me.SubceroToolStripMenuItem, Me.VectorialesToolStripMenuItem})
        Me.EcuacionesMovimientoEnHTMLToolStripMenuItem.Name = "EcuacionesMovimientoEnHTMLToolStripMenuItem"
        Me.EcuacionesMovimientoEnHTMLToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.EcuacionesMovimientoEnHTMLToolStripMenuItem.Text = "Ecuaciones del movimiento en HTML"
        '
        'NormalToolStripMenuItem
        '
        Me.NormalToolStripMenuItem.Name = "NormalToolStripMenuItem"
        Me.NormalToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NormalToolStripMenuItem.Text = "Normales"
        '
        'CompletasToolStripMenuItem
        '
        Me.CompletasToolStripMenuItem.Name = "CompletasToolStripMenuItem"
        Me.CompletasToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.CompletasToolStripMenuItem.Text = "Completas"
        '
        'SubceroToolStripMenuItem
        '
        Me.SubceroToolStripMenuItem.Name = "SubceroToolStripMenuItem"
        Me.SubceroToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SubceroToolStripMenuItem.Text = "Subcero"
        '
        'VectorialesToolStripMenuItem
        '
        Me.VectorialesToolStripMenuItem.Name = "VectorialesToolStripMenuItem"
        Me.VectorialesToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.VectorialesToolStripMenuItem.Text = "Vectoriales"
        '
        'ToolStripSeparator70
        '
        Me.ToolStripSeparator70.Name = "ToolStripSeparator70"
        Me.ToolStripSeparator70.Size = New System.Drawing.Size(413, 6)
        '
        'TestYEjerciciosToolStripMenuItem
        '
        Me.TestYEjerciciosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestRespuestaÚnicaToolStripMenuItem, Me.TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem, Me.TestVariasPreguntasRespÚnicaToolStripMenuItem, Me.VerdaderoOFalsoToolStripMenuItem, Me.PresentaciónToolStripMenuItem, Me.SliderShowToolStripMenuItem, Me.CuadroDeTextoToolStripMenuItem})
        Me.TestYEjerciciosToolStripMenuItem.Name = "TestYEjerciciosToolStripMenuItem"
        Me.TestYEjerciciosToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.TestYEjerciciosToolStripMenuItem.Text = "Test y ejercicios"
        '
        'TestRespuestaÚnicaToolStripMenuItem
        '
        Me.TestRespuestaÚnicaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpcionesToolStripMenuItem, Me.OpcionesToolStripMenuItem1, Me.OpcionesToolStripMenuItem2, Me.OpcionesToolStripMenuItem3})
        Me.TestRespuestaÚnicaToolStripMenuItem.Name = "TestRespuestaÚnicaToolStripMenuItem"
        Me.TestRespuestaÚnicaToolStripMenuItem.Size = New System.Drawing.Size(374, 22)
        Me.TestRespuestaÚnicaToolStripMenuItem.Text = "Test respuesta única"
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.OpcionesToolStripMenuItem.Text = "2 opciones"
        '
        'OpcionesToolStripMenuItem1
        '
        Me.OpcionesToolStripMenuItem1.Name = "OpcionesToolStripMenuItem1"
        Me.OpcionesToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.OpcionesToolStripMenuItem1.Text = "3 opciones"
        '
        'OpcionesToolStripMenuItem2
        '
        Me.OpcionesToolStripMenuItem2.Name = "OpcionesToolStripMenuItem2"
        Me.OpcionesToolStripMenuItem2.Size = New System.Drawing.Size(160, 22)
        Me.OpcionesToolStripMenuItem2.Text = "4 opciones"
        '
        'OpcionesToolStripMenuItem3
        '
        Me.OpcionesToolStripMenuItem3.Name = "OpcionesToolStripMenuItem3"
        Me.OpcionesToolStripMenuItem3.Size = New System.Drawing.Size(160, 22)
        Me.OpcionesToolStripMenuItem3.Text = "5 opciones"
        '
        'TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem
        '
        Me.TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem.Name = "TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem"
        Me.TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem.Size = New System.Drawing.Size(374, 22)
        Me.TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem.Text = "Test  varias preguntas con respuesta única"
        '
        'TestVariasPreguntasRespÚnicaToolStripMenuItem
        '
        Me.TestVariasPreguntasRespÚnicaToolStripMenuItem.Name = "TestVariasPreguntasRespÚnicaToolStripMenuItem"
        Me.TestVariasPreguntasRespÚnicaToolStripMenuItem.Size = New System.Drawing.Size(374, 22)
        Me.TestVariasPreguntasRespÚnicaToolStripMenuItem.Text = "Test varias preg. ocultas con resp. única"
        '
        'VerdaderoOFalsoToolStripMenuItem
        '
        Me.VerdaderoOFalsoToolStripMenuItem.Name = "VerdaderoOFalsoToolStripMenuItem"
        Me.VerdaderoOFalsoToolStripMenuItem.Size = New System.Drawing.Size(374, 22)
        Me.VerdaderoOFalsoToolStripMenuItem.Text = "Verdadero o Falso"
        '
        'PresentaciónToolStripMenuItem
        '
        Me.PresentaciónToolStripMenuItem.Name = "PresentaciónToolStripMenuItem"
        Me.PresentaciónToolStripMenuItem.Size = New System.Drawing.Size(374, 22)
        Me.PresentaciónToolStripMenuItem.Text = "Presentación"
        '
        'SliderShowToolStripMenuItem
        '
        Me.SliderShowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImágenesToolStripMenuItem, Me.TextoToolStripMenuItem3})
        Me.SliderShowToolStripMenuItem.Name = "SliderShowToolStripMenuItem"
        Me.SliderShowToolStripMenuItem.Size = New System.Drawing.Size(374, 22)
        Me.SliderShowToolStripMenuItem.Text = "Diapositivas"
        '
        'CuadroDeTextoToolStripMenuItem
        '
        Me.CuadroDeTextoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuméricoToolStripMenuItem, Me.TextoToolStripMenuItem2})
        Me.CuadroDeTextoToolStripMenuItem.Name = "CuadroDeTextoToolStripMenuItem"
        Me.CuadroDeTextoToolStripMenuItem.Size = New System.Drawing.Size(374, 22)
        Me.CuadroDeTextoToolStripMenuItem.Text = "Cuadro de texto"
        '
        'NuméricoToolStripMenuItem
        '
        Me.NuméricoToolStripMenuItem.Name = "NuméricoToolStripMenuItem"
        Me.NuméricoToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NuméricoToolStripMenuItem.Text = "Numérico"
        '
        'TextoToolStripMenuItem2
        '
        Me.TextoToolStripMenuItem2.Name = "TextoToolStripMenuItem2"
        Me.TextoToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.TextoToolStripMenuItem2.Text = "Texto"
        '
        'ProblemasSuplementariosToolStripMenuItem
        '
        Me.ProblemasSuplementariosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrearToolStripMenuItem, Me.EditarToolStripMenuItem, Me.EliminarToolStripMenuItem})
        Me.ProblemasSuplementariosToolStripMenuItem.Name = "ProblemasSuplementariosToolStripMenuItem"
        Me.ProblemasSuplementariosToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.ProblemasSuplementariosToolStripMenuItem.Text = "Problemas suplementarios"
        '
        'CrearToolStripMenuItem
        '
        Me.CrearToolStripMenuItem.Name = "CrearToolStripMenuItem"
        Me.CrearToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.CrearToolStripMenuItem.Text = "Crear"
        '
        'EditarToolStripMenuItem
        '
        Me.EditarToolStripMenuItem.Name = "EditarToolStripMenuItem"
        Me.EditarToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EditarToolStripMenuItem.Text = "Editar"
        '
        'EliminarToolStripMenuItem
        '
        Me.EliminarToolStripMenuItem.Name = "EliminarToolStripMenuItem"
        Me.EliminarToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EliminarToolStripMenuItem.Text = "Eliminar"
        '
        'WidgetsToolStripMenuItem
        '
        Me.WidgetsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrearWidgetToolStripMenuItem, Me.InsertarWidgetToolStripMenuItem, Me.EliminarWidgetToolStripMenuItem})
        Me.WidgetsToolStripMenuItem.Name = "WidgetsToolStripMenuItem"
        Me.WidgetsToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.WidgetsToolStripMenuItem.Text = "Widgets"
        '
        'CrearWidgetToolStripMenuItem
        '
        Me.CrearWidgetToolStripMenuItem.Name = "CrearWidgetToolStripMenuItem"
        Me.CrearWidgetToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CrearWidgetToolStripMenuItem.Text = "Crear widget"
        '
        'InsertarWidgetToolStripMenuItem
        '
        Me.InsertarWidgetToolStripMenuItem.Name = "InsertarWidgetToolStripMenuItem"
        Me.InsertarWidgetToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.InsertarWidgetToolStripMenuItem.Text = "Insertar widget"
        '
        'EliminarWidgetToolStripMenuItem
        '
        Me.EliminarWidgetToolStripMenuItem.Name = "EliminarWidgetToolStripMenuItem"
        Me.EliminarWidgetToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.EliminarWidgetToolStripMenuItem.Text = "Eliminar widget"
        '
        'ToolStripSeparator59
        '
        Me.ToolStripSeparator59.Name = "ToolStripSeparator59"
        Me.ToolStripSeparator59.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.AccessibleName = "Menú Alineación ALT-L"
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CentrarToolStripMenuItem, Me.ToolStripMenuItem1, Me.SangríaToolStripMenuItem, Me.TextoConPreformatoToolStripMenuItem, Me.ToolStripSeparator20, Me.ListaOrdenadaToolStripMenuItem, Me.ListaDesordenadaToolStripMenuItem, Me.ItemToolStripMenuItem, Me.TiposParaListasDesordenadasToolStripMenuItem, Me.ToolStripSeparator21, Me.ListaDeDefinicionesToolStripMenuItem, Me.ItemDefiniciónToolStripMenuItem, Me.ToolStripSeparator25, Me.TablaToolStripMenuItem, Me.Tabla2ColumnasToolStripMenuItem, Me.Tabla2x2ToolStripMenuItem, Me.ToolStripSeparator31, Me.SaltoDePáginaAlImprimirToolStripMenuItem, Me.ToolStripSeparator35, Me.SPANToolStripMenuItem, Me.DIVToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(83, 22)
        Me.ToolStripDropDownButton1.Text = "A&lineación"
        '
        'CentrarToolStripMenuItem
        '
        Me.CentrarToolStripMenuItem.Image = CType(resources.GetObject("CentrarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CentrarToolStripMenuItem.Name = "CentrarToolStripMenuItem"
        Me.CentrarToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CentrarToolStripMenuItem.Text = "Centrar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IzquierdaToolStripMenuItem, Me.CentradoToolStripMenuItem, Me.DerechaToolStripMenuItem, Me.JustificadoToolStripMenuItem})
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(402, 22)
        Me.ToolStripMenuItem1.Text = "Párrafo"
        '
        'IzquierdaToolStripMenuItem
        '
        Me.IzquierdaToolStripMenuItem.Image = CType(resources.GetObject("IzquierdaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IzquierdaToolStripMenuItem.Name = "IzquierdaToolStripMenuItem"
        Me.IzquierdaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.IzquierdaToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.IzquierdaToolStripMenuItem.Text = "Izquierda"
        '
        'CentradoToolStripMenuItem
        '
        Me.CentradoToolStripMenuItem.Image = CType(resources.GetObject("CentradoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CentradoToolStripMenuItem.Name = "CentradoToolStripMenuItem"
        Me.CentradoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.CentradoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CentradoToolStripMenuItem.Text = "Centrado"
        '
        'DerechaToolStripMenuItem
        '
        Me.DerechaToolStripMenuItem.Image = CType(resources.GetObject("DerechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DerechaToolStripMenuItem.Name = "DerechaToolStripMenuItem"
        Me.DerechaToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.DerechaToolStripMenuItem.Text = "Derecha"
        '
        'JustificadoToolStripMenuItem
        '
        Me.JustificadoToolStripMenuItem.Image = CType(resources.GetObject("JustificadoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.JustificadoToolStripMenuItem.Name = "JustificadoToolStripMenuItem"
        Me.JustificadoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.JustificadoToolStripMenuItem.Text = "Justificado"
        '
        'SangríaToolStripMenuItem
        '
        Me.SangríaToolStripMenuItem.Image = CType(resources.GetObject("SangríaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SangríaToolStripMenuItem.Name = "SangríaToolStripMenuItem"
        Me.SangríaToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.SangríaToolStripMenuItem.Text = "Sangría (con bloque de cita)"
        '
        'TextoConPreformatoToolStripMenuItem
        '
        Me.TextoConPreformatoToolStripMenuItem.Image = CType(resources.GetObject("TextoConPreformatoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TextoConPreformatoToolStripMenuItem.Name = "TextoConPreformatoToolStripMenuItem"
        Me.TextoConPreformatoToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.TextoConPreformatoToolStripMenuItem.Text = "Texto con preformato"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(399, 6)
        '
        'ListaOrdenadaToolStripMenuItem
        '
        Me.ListaOrdenadaToolStripMenuItem.Image = CType(resources.GetObject("ListaOrdenadaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ListaOrdenadaToolStripMenuItem.Name = "ListaOrdenadaToolStripMenuItem"
        Me.ListaOrdenadaToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.ListaOrdenadaToolStripMenuItem.Text = "Lista ordenada"
        '
        'ListaDesordenadaToolStripMenuItem
        '
        Me.ListaDesordenadaToolStripMenuItem.Image = CType(resources.GetObject("ListaDesordenadaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ListaDesordenadaToolStripMenuItem.Name = "ListaDesordenadaToolStripMenuItem"
        Me.ListaDesordenadaToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.ListaDesordenadaToolStripMenuItem.Text = "Lista marcada"
        '
        'ItemToolStripMenuItem
        '
        Me.ItemToolStripMenuItem.Image = CType(resources.GetObject("ItemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ItemToolStripMenuItem.Name = "ItemToolStripMenuItem"
        Me.ItemToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.ItemToolStripMenuItem.Text = "Item"
        '
        'TiposParaListasDesordenadasToolStripMenuItem
        '
        Me.TiposParaListasDesordenadasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CírculoToolStripMenuItem, Me.CuadradoToolStripMenuItem, Me.DiscoToolStripMenuItem, Me.ToolStripSeparator50, Me.ToolStripMenuItem5, Me.AToolStripMenuItem, Me.AToolStripMenuItem1, Me.IToolStripMenuItem, Me.IToolStripMenuItem1})
        Me.TiposParaListasDesordenadasToolStripMenuItem.Name = "TiposParaListasDesordenadasToolStripMenuItem"
        Me.TiposParaListasDesordenadasToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.TiposParaListasDesordenadasToolStripMenuItem.Text = "Tipos para las listas"
        '
        'CírculoToolStripMenuItem
        '
        Me.CírculoToolStripMenuItem.Name = "CírculoToolStripMenuItem"
        Me.CírculoToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.CírculoToolStripMenuItem.Text = "Círculo"
        '
        'CuadradoToolStripMenuItem
        '
        Me.CuadradoToolStripMenuItem.Name = "CuadradoToolStripMenuItem"
        Me.CuadradoToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.CuadradoToolStripMenuItem.Text = "Cuadrado"
        '
        'DiscoToolStripMenuItem
        '
        Me.DiscoToolStripMenuItem.Name = "DiscoToolStripMenuItem"
        Me.DiscoToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.DiscoToolStripMenuItem.Text = "Disco"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        Me.ToolStripSeparator50.Size = New System.Drawing.Size(150, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripMenuItem5.Text = "1"
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.AToolStripMenuItem.Text = "a"
        '
        'AToolStripMenuItem1
        '
        Me.AToolStripMenuItem1.Name = "AToolStripMenuItem1"
        Me.AToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
        Me.AToolStripMenuItem1.Text = "A"
        '
        'IToolStripMenuItem
        '
        Me.IToolStripMenuItem.Name = "IToolStripMenuItem"
        Me.IToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.IToolStripMenuItem.Text = "i"
        '
        'IToolStripMenuItem1
        '
        Me.IToolStripMenuItem1.Name = "IToolStripMenuItem1"
        Me.IToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
        Me.IToolStripMenuItem1.Text = "I"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(399, 6)
        '
        'ListaDeDefinicionesToolStripMenuItem
        '
        Me.ListaDeDefinicionesToolStripMenuItem.Name = "ListaDeDefinicionesToolStripMenuItem"
        Me.ListaDeDefinicionesToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.ListaDeDefinicionesToolStripMenuItem.Text = "Lista de definiciones"
        '
        'ItemDefiniciónToolStripMenuItem
        '
        Me.ItemDefiniciónToolStripMenuItem.Name = "ItemDefiniciónToolStripMenuItem"
        Me.ItemDefiniciónToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.ItemDefiniciónToolStripMenuItem.Text = "Item (definición)"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(399, 6)
        '
        'TablaToolStripMenuItem
        '
        Me.TablaToolStripMenuItem.Image = CType(resources.GetObject("TablaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TablaToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TablaToolStripMenuItem.Name = "TablaToolStripMenuItem"
        Me.TablaToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.TablaToolStripMenuItem.Text = "Tabla"
        '
        'Tabla2ColumnasToolStripMenuItem
        '
        Me.Tabla2ColumnasToolStripMenuItem.Image = CType(resources.GetObject("Tabla2ColumnasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Tabla2ColumnasToolStripMenuItem.Name = "Tabla2ColumnasToolStripMenuItem"
        Me.Tabla2ColumnasToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.Tabla2ColumnasToolStripMenuItem.Text = "Tabla (2 columnas)"
        '
        'Tabla2x2ToolStripMenuItem
        '
        Me.Tabla2x2ToolStripMenuItem.Image = CType(resources.GetObject("Tabla2x2ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Tabla2x2ToolStripMenuItem.Name = "Tabla2x2ToolStripMenuItem"
        Me.Tabla2x2ToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.Tabla2x2ToolStripMenuItem.Text = "Tabla (2x2)"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(399, 6)
        '
        'SaltoDePáginaAlImprimirToolStripMenuItem
        '
        Me.SaltoDePáginaAlImprimirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AfterToolStripMenuItem, Me.BeforeToolStripMenuItem})
        Me.SaltoDePáginaAlImprimirToolStripMenuItem.Image = CType(resources.GetObject("SaltoDePáginaAlImprimirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaltoDePáginaAlImprimirToolStripMenuItem.Name = "SaltoDePáginaAlImprimirToolStripMenuItem"
        Me.SaltoDePáginaAlImprimirToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.SaltoDePáginaAlImprimirToolStripMenuItem.Text = "Salto de página al imprimir"
        '
        'AfterToolStripMenuItem
        '
        Me.AfterToolStripMenuItem.Image = CType(resources.GetObject("AfterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AfterToolStripMenuItem.Name = "AfterToolStripMenuItem"
        Me.AfterToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.AfterToolStripMenuItem.Text = "After"
        '
        'BeforeToolStripMenuItem
        '
        Me.BeforeToolStripMenuItem.Image = CType(resources.GetObject("BeforeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BeforeToolStripMenuItem.Name = "BeforeToolStripMenuItem"
        Me.BeforeToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.BeforeToolStripMenuItem.Text = "Before"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(399, 6)
        '
        'SPANToolStripMenuItem
        '
        Me.SPANToolStripMenuItem.Name = "SPANToolStripMenuItem"
        Me.SPANToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.SPANToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.SPANToolStripMenuItem.Text = "Contenedor SIN salto de linea <SPAN>"
        '
        'DIVToolStripMenuItem
        '
        Me.DIVToolStripMenuItem.Name = "DIVToolStripMenuItem"
        Me.DIVToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.DIVToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.DIVToolStripMenuItem.Text = "Contenedor CON salto de linea <DIV>"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.AccessibleName = "Menú Formato ALT-F"
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.FuenteCSSToolStripMenuItem, Me.ColorDeLaFuenteToolStripMenuItem, Me.AplicarElColorDeFuenteToolStripMenuItem, Me.ToolStripSeparator54, Me.TamañoDeLaFuenteToolStripMenuItem, Me.TamañoDeLaFuenteCSSToolStripMenuItem, Me.ToolStripSeparator10, Me.PárrafoToolStripMenuItem, Me.ToolStripSeparator48, Me.EncabezadosToolStripMenuItem, Me.ToolStripSeparator11, Me.NegritaToolStripMenuItem, Me.CursivaToolStripMenuItem, Me.SubrayadoToolStripMenuItem, Me.TachadoToolStripMenuItem, Me.ToolStripSeparator42, Me.EfectosToolStripMenuItem, Me.ToolStripSeparator8, Me.SuperÍndiceToolStripMenuItem, Me.SubÍndiceToolStripMenuItem, Me.VectorToolStripMenuItem, Me.ToolStripSeparator12, Me.FuerteToolStripMenuItem, Me.ToolStripSeparator39, Me.TransformarToolStripMenuItem})
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(76, 22)
        Me.ToolStripDropDownButton2.Text = "&Formato"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(259, 22)
        Me.ToolStripMenuItem2.Text = "Fuente HTML"
        '
        'FuenteCSSToolStripMenuItem
        '
        Me.FuenteCSSToolStripMenuItem.Image = CType(resources.GetObject("FuenteCSSToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FuenteCSSToolStripMenuItem.Name = "FuenteCSSToolStripMenuItem"
        Me.FuenteCSSToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.FuenteCSSToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.FuenteCSSToolStripMenuItem.Text = "Fuente CSS"
        '
        'ColorDeLaFuenteToolStripMenuItem
        '
        Me.ColorDeLaFuenteToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColorDeLaFuenteToolStripMenuItem.Image = CType(resources.GetObject("ColorDeLaFuenteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ColorDeLaFuenteToolStripMenuItem.Name = "ColorDeLaFuenteToolStripMenuItem"
        Me.ColorDeLaFuenteToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ColorDeLaFuenteToolStripMenuItem.Text = "Color de la fuente"
        '
        'AplicarElColorDeFuenteToolStripMenuItem
        '
        Me.AplicarElColorDeFuenteToolStripMenuItem.Image = CType(resources.GetObject("AplicarElColorDeFuenteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AplicarElColorDeFuenteToolStripMenuItem.Name = "AplicarElColorDeFuenteToolStripMenuItem"
        Me.AplicarElColorDeFuenteToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.AplicarElColorDeFuenteToolStripMenuItem.Text = "Aplicar el color de fuente"
        '
        'ToolStripSeparator54
        '
        Me.ToolStripSeparator54.Name = "ToolStripSeparator54"
        Me.ToolStripSeparator54.Size = New System.Drawing.Size(256, 6)
        '
        'TamañoDeLaFuenteToolStripMenuItem
        '
        Me.TamañoDeLaFuenteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem13, Me.ToolStripMenuItem12, Me.ToolStripMenuItem11, Me.ToolStripMenuItem10, Me.ToolStripMenuItem7, Me.ToolStripMenuItem6, Me.ToolStripSeparator6, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem14, Me.ToolStripSeparator60, Me.BigToolStripMenuItem, Me.SmallToolStripMenuItem1})
        Me.TamañoDeLaFuenteToolStripMenuItem.Name = "TamañoDeLaFuenteToolStripMenuItem"
        Me.TamañoDeLaFuenteToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.TamañoDeLaFuenteToolStripMenuItem.Text = "Tamaño de la fuente"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem13.Text = "+6"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem12.Text = "+5"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem11.Text = "+4"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem10.Text = "+3"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem7.Text = "+2"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem6.Text = "+1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(121, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem8.Text = "-1"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem9.Text = "-2"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem14.Text = "-3"
        '
        'ToolStripSeparator60
        '
        Me.ToolStripSeparator60.Name = "ToolStripSeparator60"
        Me.ToolStripSeparator60.Size = New System.Drawing.Size(121, 6)
        '
        'BigToolStripMenuItem
        '
        Me.BigToolStripMenuItem.Name = "BigToolStripMenuItem"
        Me.BigToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.BigToolStripMenuItem.Text = "Big"
        '
        'SmallToolStripMenuItem1
        '
        Me.SmallToolStripMenuItem1.Name = "SmallToolStripMenuItem1"
        Me.SmallToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.SmallToolStripMenuItem1.Text = "Small"
        '
        'TamañoDeLaFuenteCSSToolStripMenuItem
        '
        Me.TamañoDeLaFuenteCSSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LargerToolStripMenuItem, Me.ToolStripSeparator52, Me.XxlargeToolStripMenuItem, Me.XlargeToolStripMenuItem, Me.LargeToolStripMenuItem, Me.ToolStripSeparator51, Me.MediumToolStripMenuItem, Me.ToolStripSeparator43, Me.SmallToolStripMenuItem, Me.XsmallToolStripMenuItem, Me.XxsmallToolStripMenuItem, Me.ToolStripSeparator53, Me.SmallerToolStripMenuItem})
        Me.TamañoDeLaFuenteCSSToolStripMenuItem.Name = "TamañoDeLaFuenteCSSToolStripMenuItem"
        Me.TamañoDeLaFuenteCSSToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.TamañoDeLaFuenteCSSToolStripMenuItem.Text = "Tamaño de la fuente CSS"
        '
        'LargerToolStripMenuItem
        '
        Me.LargerToolStripMenuItem.Name = "LargerToolStripMenuItem"
        Me.LargerToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.LargerToolStripMenuItem.Text = "larger"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(141, 6)
        '
        'XxlargeToolStripMenuItem
        '
        Me.XxlargeToolStripMenuItem.Name = "XxlargeToolStripMenuItem"
        Me.XxlargeToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.XxlargeToolStripMenuItem.Text = "xx-large"
        '
        'XlargeToolStripMenuItem
        '
        Me.XlargeToolStripMenuItem.Name = "XlargeToolStripMenuItem"
        Me.XlargeToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.XlargeToolStripMenuItem.Text = "x-large"
        '
        'LargeToolStripMenuItem
        '
        Me.LargeToolStripMenuItem.Name = "LargeToolStripMenuItem"
        Me.LargeToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.LargeToolStripMenuItem.Text = "large"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(141, 6)
        '
        'MediumToolStripMenuItem
        '
        Me.MediumToolStripMenuItem.Name = "MediumToolStripMenuItem"
        Me.MediumToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.MediumToolStripMenuItem.Text = "medium"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(141, 6)
        '
        'SmallToolStripMenuItem
        '
        Me.SmallToolStripMenuItem.Name = "SmallToolStripMenuItem"
        Me.SmallToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.SmallToolStripMenuItem.Text = "small"
        '
        'XsmallToolStripMenuItem
        '
        Me.XsmallToolStripMenuItem.Name = "XsmallToolStripMenuItem"
        Me.XsmallToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.XsmallToolStripMenuItem.Text = "x-small"
        '
        'XxsmallToolStripMenuItem
        '
        Me.XxsmallToolStripMenuItem.Name = "XxsmallToolStripMenuItem"
        Me.XxsmallToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.XxsmallToolStripMenuItem.Text = "xx-small"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        Me.ToolStripSeparator53.Size = New System.Drawing.Size(141, 6)
        '
        'SmallerToolStripMenuItem
        '
        Me.SmallerToolStripMenuItem.Name = "SmallerToolStripMenuItem"
        Me.SmallerToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.SmallerToolStripMenuItem.Text = "smaller"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(256, 6)
        '
        'PárrafoToolStripMenuItem
        '
        Me.PárrafoToolStripMenuItem.Image = CType(resources.GetObject("PárrafoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PárrafoToolStripMenuItem.Name = "PárrafoToolStripMenuItem"
        Me.PárrafoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.PárrafoToolStripMenuItem.Text = "Párrafo..."
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        Me.ToolStripSeparator48.Size = New System.Drawing.Size(256, 6)
        '
        'EncabezadosToolStripMenuItem
        '
        Me.EncabezadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.H1ToolStripMenuItem, Me.H2ToolStripMenuItem, Me.H3ToolStripMenuItem, Me.H4ToolStripMenuItem, Me.H5ToolStripMenuItem, Me.H6ToolStripMenuItem})
        Me.EncabezadosToolStripMenuItem.Image = CType(resources.GetObject("EncabezadosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EncabezadosToolStripMenuItem.Name = "EncabezadosToolStripMenuItem"
        Me.EncabezadosToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.EncabezadosToolStripMenuItem.Text = "Encabezados"
        '
        'H1ToolStripMenuItem
        '
        Me.H1ToolStripMenuItem.Name = "H1ToolStripMenuItem"
        Me.H1ToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.H1ToolStripMenuItem.Text = "H1"
        '
        'H2ToolStripMenuItem
        '
        Me.H2ToolStripMenuItem.Name = "H2ToolStripMenuItem"
        Me.H2ToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.H2ToolStripMenuItem.Text = "H2"
        '
        'H3ToolStripMenuItem
        '
        Me.H3ToolStripMenuItem.Name = "H3ToolStripMenuItem"
        Me.H3ToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.H3ToolStripMenuItem.Text = "H3"
        '
        'H4ToolStripMenuItem
        '
        Me.H4ToolStripMenuItem.Name = "H4ToolStripMenuItem"
        Me.H4ToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.H4ToolStripMenuItem.Text = "H4"
        '
        'H5ToolStripMenuItem
        '
        Me.H5ToolStripMenuItem.Name = "H5ToolStripMenuItem"
        Me.H5ToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.H5ToolStripMenuItem.Text = "H5"
        '
        'H6ToolStripMenuItem
        '
        Me.H6ToolStripMenuItem.Name = "H6ToolStripMenuItem"
        Me.H6ToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.H6ToolStripMenuItem.Text = "H6"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(256, 6)
        '
        'NegritaToolStripMenuItem
        '
        Me.NegritaToolStripMenuItem.Image = CType(resources.GetObject("NegritaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NegritaToolStripMenuItem.Name = "NegritaToolStripMenuItem"
        Me.NegritaToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.NegritaToolStripMenuItem.Text = "Negrita"
        '
        'CursivaToolStripMenuItem
        '
        Me.CursivaToolStripMenuItem.Image = CType(resources.GetObject("CursivaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CursivaToolStripMenuItem.Name = "CursivaToolStripMenuItem"
        Me.CursivaToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CursivaToolStripMenuItem.Text = "Cursiva"
        '
        'SubrayadoToolStripMenuItem
        '
        Me.SubrayadoToolStripMenuItem.Image = CType(resources.GetObject("SubrayadoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SubrayadoToolStripMenuItem.Name = "SubrayadoToolStripMenuItem"
        Me.SubrayadoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SubrayadoToolStripMenuItem.Text = "Subrayado"
        '
        'TachadoToolStripMenuItem
        '
        Me.TachadoToolStripMenuItem.Image = CType(resources.GetObject("TachadoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TachadoToolStripMenuItem.Name = "TachadoToolStripMenuItem"
        Me.TachadoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.TachadoToolStripMenuItem.Text = "Tachado"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(256, 6)
        '
        'EfectosToolStripMenuItem
        '
        Me.EfectosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SombraToolStripMenuItem1, Me.ContornoToolStripMenuItem1, Me.RelieveToolStripMenuItem1, Me.RotarToolStripMenuItem, Me.EscalarToolStripMenuItem, Me.RotaciónToolStripMenuItem})
        Me.EfectosToolStripMenuItem.Name = "EfectosToolStripMenuItem"
        Me.EfectosToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.EfectosToolStripMenuItem.Text = "Efectos"
        '
        'SombraToolStripMenuItem1
        '
        Me.SombraToolStripMenuItem1.Name = "SombraToolStripMenuItem1"
        Me.SombraToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.SombraToolStripMenuItem1.Text = "Sombra..."
        '
        'ContornoToolStripMenuItem1
        '
        Me.ContornoToolStripMenuItem1.Name = "ContornoToolStripMenuItem1"
        Me.ContornoToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.ContornoToolStripMenuItem1.Text = "Contorno"
        '
        'RelieveToolStripMenuItem1
        '
        Me.RelieveToolStripMenuItem1.Name = "RelieveToolStripMenuItem1"
        Me.RelieveToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.RelieveToolStripMenuItem1.Text = "Relieve"
        '
        'RotarToolStripMenuItem
        '
        Me.RotarToolStripMenuItem.Name = "RotarToolStripMenuItem"
        Me.RotarToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.RotarToolStripMenuItem.Text = "Rotar..."
        '
        'EscalarToolStripMenuItem
        '
        Me.EscalarToolStripMenuItem.Name = "EscalarToolStripMenuItem"
        Me.EscalarToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.EscalarToolStripMenuItem.Text = "Escalar..."
        Me.EscalarToolStripMenuItem.Visible = False
        '
        'RotaciónToolStripMenuItem
        '
        Me.RotaciónToolStripMenuItem.Name = "RotaciónToolStripMenuItem"
        Me.RotaciónToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.RotaciónToolStripMenuItem.Text = "Rotación..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(256, 6)
        '
        'SuperÍndiceToolStripMenuItem
        '
        Me.SuperÍndiceToolStripMenuItem.Image = CType(resources.GetObject("SuperÍndiceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SuperÍndiceToolStripMenuItem.Name = "SuperÍndiceToolStripMenuItem"
        Me.SuperÍndiceToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SuperÍndiceToolStripMenuItem.Text = "Superíndice"
        '
        'SubÍndiceToolStripMenuItem
        '
        Me.SubÍndiceToolStripMenuItem.Image = CType(resources.GetObject("SubÍndiceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SubÍndiceToolStripMenuItem.Name = "SubÍndiceToolStripMenuItem"
        Me.SubÍndiceToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SubÍndiceToolStripMenuItem.Text = "Subíndice"
        '
        'VectorToolStripMenuItem
        '
        Me.VectorToolStripMenuItem.Image = CType(resources.GetObject("VectorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VectorToolStripMenuItem.Name = "VectorToolStripMenuItem"
        Me.VectorToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.VectorToolStripMenuItem.Text = "Vector"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(256, 6)
        '
        'FuerteToolStripMenuItem
        '
        Me.FuerteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FuerteToolStripMenuItem1, Me.EmfasisToolStripMenuItem, Me.ToolStripSeparator24, Me.BlockquoteToolStripMenuItem, Me.QToolStripMenuItem, Me.ToolStripSeparator68, Me.CitaToolStripMenuItem, Me.DefiniciónToolStripMenuItem, Me.ToolStripSeparator23, Me.TeletipoToolStripMenuItem, Me.EjemploToolStripMenuItem, Me.CódigoToolStripMenuItem, Me.VariableToolStripMenuItem, Me.TecladoToolStripMenuItem, Me.ToolStripSeparator63, Me.AcrónimoToolStripMenuItem1, Me.AbreviaturaToolStripMenuItem1, Me.RubyTextToolStripMenuItem1})
        Me.FuerteToolStripMenuItem.Image = CType(resources.GetObject("FuerteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FuerteToolStripMenuItem.Name = "FuerteToolStripMenuItem"
        Me.FuerteToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.FuerteToolStripMenuItem.Text = "Estilos"
        '
        'FuerteToolStripMenuItem1
        '
        Me.FuerteToolStripMenuItem1.Name = "FuerteToolStripMenuItem1"
        Me.FuerteToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.FuerteToolStripMenuItem1.Text = "Fuerte"
        '
        'EmfasisToolStripMenuItem
        '
        Me.EmfasisToolStripMenuItem.Name = "EmfasisToolStripMenuItem"
        Me.EmfasisToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.EmfasisToolStripMenuItem.Text = "Emfasis"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(162, 6)
        '
        'BlockquoteToolStripMenuItem
        '
        Me.BlockquoteToolStripMenuItem.Name = "BlockquoteToolStripMenuItem"
        Me.BlockquoteToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.BlockquoteToolStripMenuItem.Text = "blockquote"
        '
        'QToolStripMenuItem
        '
        Me.QToolStripMenuItem.Name = "QToolStripMenuItem"
        Me.QToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.QToolStripMenuItem.Text = "q"
        '
        'ToolStripSeparator68
        '
        Me.ToolStripSeparator68.Name = "ToolStripSeparator68"
        Me.ToolStripSeparator68.Size = New System.Drawing.Size(162, 6)
        '
        'CitaToolStripMenuItem
        '
        Me.CitaToolStripMenuItem.Name = "CitaToolStripMenuItem"
        Me.CitaToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.CitaToolStripMenuItem.Text = "Cita"
        '
        'DefiniciónToolStripMenuItem
        '
        Me.DefiniciónToolStripMenuItem.Name = "DefiniciónToolStripMenuItem"
        Me.DefiniciónToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.DefiniciónToolStripMenuItem.Text = "Definición"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(162, 6)
        '
        'TeletipoToolStripMenuItem
        '
        Me.TeletipoToolStripMenuItem.Name = "TeletipoToolStripMenuItem"
        Me.TeletipoToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.TeletipoToolStripMenuItem.Text = "Teletipo"
        '
        'EjemploToolStripMenuItem
        '
        Me.EjemploToolStripMenuItem.Name = "EjemploToolStripMenuItem"
        Me.EjemploToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.EjemploToolStripMenuItem.Text = "Ejemplo"
        '
        'CódigoToolStripMenuItem
        '
        Me.CódigoToolStripMenuItem.Name = "CódigoToolStripMenuItem"
        Me.CódigoToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.CódigoToolStripMenuItem.Text = "Código"
        '
        'VariableToolStripMenuItem
        '
        Me.VariableToolStripMenuItem.Name = "VariableToolStripMenuItem"
        Me.VariableToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.VariableToolStripMenuItem.Text = "Variable"
        '
        'TecladoToolStripMenuItem
        '
        Me.TecladoToolStripMenuItem.Name = "TecladoToolStripMenuItem"
        Me.TecladoToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.TecladoToolStripMenuItem.Text = "Teclado"
        '
        'ToolStripSeparator63
        '
        Me.ToolStripSeparator63.Name = "ToolStripSeparator63"
        Me.ToolStripSeparator63.Size = New System.Drawing.Size(162, 6)
        '
        'AcrónimoToolStripMenuItem1
        '
        Me.AcrónimoToolStripMenuItem1.Name = "AcrónimoToolStripMenuItem1"
        Me.AcrónimoToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.AcrónimoToolStripMenuItem1.Text = "Acrónimo"
        '
        'AbreviaturaToolStripMenuItem1
        '
        Me.AbreviaturaToolStripMenuItem1.Name = "AbreviaturaToolStripMenuItem1"
        Me.AbreviaturaToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.AbreviaturaToolStripMenuItem1.Text = "Abreviatura"
        '
        'RubyTextToolStripMenuItem1
        '
        Me.RubyTextToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InternetExplorerToolStripMenuItem, Me.W3CRecommendationToolStripMenuItem})
        Me.RubyTextToolStripMenuItem1.Name = "RubyTextToolStripMenuItem1"
        Me.RubyTextToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.RubyTextToolStripMenuItem1.Text = "Ruby Text"
        '
        'InternetExplorerToolStripMenuItem
        '
        Me.InternetExplorerToolStripMenuItem.Name = "InternetExplorerToolStripMenuItem"
        Me.InternetExplorerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.InternetExplorerToolStripMenuItem.Text = "Internet Explorer"
        '
        'W3CRecommendationToolStripMenuItem
        '
        Me.W3CRecommendationToolStripMenuItem.Name = "W3CRecommendationToolStripMenuItem"
        Me.W3CRecommendationToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.W3CRecommendationToolStripMenuItem.Text = "W3C Recommendation"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(256, 6)
        '
        'TransformarToolStripMenuItem
        '
        Me.TransformarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnMayúsculasToolStripMenuItem, Me.EnMinúsculasToolStripMenuItem, Me.EnCapitalesToolStripMenuItem, Me.SMALLCAPSToolStripMenuItem})
        Me.TransformarToolStripMenuItem.Image = CType(resources.GetObject("TransformarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TransformarToolStripMenuItem.Name = "TransformarToolStripMenuItem"
        Me.TransformarToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.TransformarToolStripMenuItem.Text = "Transformar"
        '
        'EnMayúsculasToolStripMenuItem
        '
        Me.EnMayúsculasToolStripMenuItem.Name = "EnMayúsculasToolStripMenuItem"
        Me.EnMayúsculasToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.EnMayúsculasToolStripMenuItem.Text = "en MAYÚSCULAS"
        '
        'EnMinúsculasToolStripMenuItem
        '
        Me.EnMinúsculasToolStripMenuItem.Name = "EnMinúsculasToolStripMenuItem"
        Me.EnMinúsculasToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.EnMinúsculasToolStripMenuItem.Text = "en minúsculas"
        '
        'EnCapitalesToolStripMenuItem
        '
        Me.EnCapitalesToolStripMenuItem.Name = "EnCapitalesToolStripMenuItem"
        Me.EnCapitalesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.EnCapitalesToolStripMenuItem.Text = "En Capitales"
        '
        'SMALLCAPSToolStripMenuItem
        '
        Me.SMALLCAPSToolStripMenuItem.Name = "SMALLCAPSToolStripMenuItem"
        Me.SMALLCAPSToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SMALLCAPSToolStripMenuItem.Text = "Small-Caps"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.AccessibleName = "Menú Insertar ALT-I"
        Me.ToolStripDropDownButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImageToolStripMenuItem, Me.EnlaceToolStripMenuItem1, Me.ColorToolStripMenuItem, Me.EstiloCSSToolStripMenuItem1, Me.InsertarTablaToolStripMenuItem, Me.MarqueeToolStripMenuItem1, Me.CajaRedondeadaToolStripMenuItem, Me.TToolStripMenuItem, Me.EnlaceAUnArchivoCSSToolStripMenuItem, Me.CódlaseCSSToolStripMenuItem, Me.ComentarioToolStripMenuItem1, Me.ToolStripSeparator64, Me.ToolStripMenuItem4, Me.ToolStripSeparator56, Me.ControlesDeFormularioToolStripMenuItem, Me.ToolStripSeparator30, Me.SaltoDeLíneaBRToolStripMenuItem, Me.EspacioEnBlancoToolStripMenuItem, Me.LíneaHorizontalHRToolStripMenuItem})
        Me.ToolStripDropDownButton5.Image = CType(resources.GetObject("ToolStripDropDownButton5.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        Me.ToolStripDropDownButton5.Size = New System.Drawing.Size(73, 22)
        Me.ToolStripDropDownButton5.Text = "&Insertar"
        '
        'ImageToolStripMenuItem
        '
        Me.ImageToolStripMenuItem.Image = CType(resources.GetObject("ImageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ImageToolStripMenuItem.Text = "Imagen..."
        '
        'EnlaceToolStripMenuItem1
        '
        Me.EnlaceToolStripMenuItem1.Image = CType(resources.GetObject("EnlaceToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.EnlaceToolStripMenuItem1.Name = "EnlaceToolStripMenuItem1"
        Me.EnlaceToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.EnlaceToolStripMenuItem1.Size = New System.Drawing.Size(267, 22)
        Me.EnlaceToolStripMenuItem1.Text = "Enlace..."
        '
        'ColorToolStripMenuItem
        '
        Me.ColorToolStripMenuItem.Name = "ColorToolStripMenuItem"
        Me.ColorToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ColorToolStripMenuItem.Text = "Color..."
        '
        'EstiloCSSToolStripMenuItem1
        '
        Me.EstiloCSSToolStripMenuItem1.Name = "EstiloCSSToolStripMenuItem1"
        Me.EstiloCSSToolStripMenuItem1.Size = New System.Drawing.Size(267, 22)
        Me.EstiloCSSToolStripMenuItem1.Text = "Estilo CSS..."
        '
        'InsertarTablaToolStripMenuItem
        '
        Me.InsertarTablaToolStripMenuItem.Name = "InsertarTablaToolStripMenuItem"
        Me.InsertarTablaToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.InsertarTablaToolStripMenuItem.Text = "Tabla..."
        '
        'MarqueeToolStripMenuItem1
        '
        Me.MarqueeToolStripMenuItem1.Name = "MarqueeToolStripMenuItem1"
        Me.MarqueeToolStripMenuItem1.Size = New System.Drawing.Size(267, 22)
        Me.MarqueeToolStripMenuItem1.Text = "Marco animado..."
        '
        'CajaRedondeadaToolStripMenuItem
        '
        Me.CajaRedondeadaToolStripMenuItem.Name = "CajaRedondeadaToolStripMenuItem"
        Me.CajaRedondeadaToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.CajaRedondeadaToolStripMenuItem.Text = "Caja redondeada..."
        '
        'TToolStripMenuItem
        '
        Me.TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolTipToolStripMenuItem, Me.ToolTipOnClickToolStripMenuItem})
        Me.TToolStripMenuItem.Name = "TToolStripMenuItem"
        Me.TToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.TToolStripMenuItem.Text = "ToolTip"
        '
        'ToolTipToolStripMenuItem
        '
        Me.ToolTipToolStripMenuItem.Name = "ToolTipToolStripMenuItem"
        Me.ToolTipToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ToolTipToolStripMenuItem.Text = "ToolTip onMouseOver"
        '
        'ToolTipOnClickToolStripMenuItem
        '
        Me.ToolTipOnClickToolStripMenuItem.Name = "ToolTipOnClickToolStripMenuItem"
        Me.ToolTipOnClickToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ToolTipOnClickToolStripMenuItem.Text = "ToolTip onClick"
        '
        'EnlaceAUnArchivoCSSToolStripMenuItem
        '
        Me.EnlaceAUnArchivoCSSToolStripMenuItem.Name = "EnlaceAUnArchivoCSSToolStripMenuItem"
        Me.EnlaceAUnArchivoCSSToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.EnlaceAUnArchivoCSSToolStripMenuItem.Text = "Enlace a un archivo CSS..."
        '
        'CódlaseCSSToolStripMenuItem
        '
        Me.CódlaseCSSToolStripMenuItem.Name = "CódlaseCSSToolStripMenuItem"
        Me.CódlaseCSSToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.CódlaseCSSToolStripMenuItem.Text = "Código para una clase CSS"
        '
        'ComentarioToolStripMenuItem1
        '
        Me.ComentarioToolStripMenuItem1.Image = CType(resources.GetObject("ComentarioToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ComentarioToolStripMenuItem1.Name = "ComentarioToolStripMenuItem1"
        Me.ComentarioToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.ComentarioToolStripMenuItem1.Size = New System.Drawing.Size(267, 22)
        Me.ComentarioToolStripMenuItem1.Text = "Comentario"
        '
        'ToolStripSeparator64
        '
        Me.ToolStripSeparator64.Name = "ToolStripSeparator64"
        Me.ToolStripSeparator64.Size = New System.Drawing.Size(264, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(267, 22)
        Me.ToolStripMenuItem4.Text = "Insertar Audio/Video..."
        '
        'ToolStripSeparator56
        '
        Me.ToolStripSeparator56.Name = "ToolStripSeparator56"
        Me.ToolStripSeparator56.Size = New System.Drawing.Size(264, 6)
        '
        'ControlesDeFormularioToolStripMenuItem
        '
        Me.ControlesDeFormularioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonToolStripMenuItem, Me.TextBoxToolStripMenuItem, Me.TextAreaToolStripMenuItem, Me.RadioButtonToolStripMenuItem, Me.CheckboxToolStripMenuItem, Me.OptionToolStripMenuItem, Me.OptionGroupToolStripMenuItem, Me.ToolStripSeparator67, Me.CampoDeOpcionesToolStripMenuItem, Me.LABELToolStripMenuItem, Me.BUTTONToolStripMenuItem1})
        Me.ControlesDeFormularioToolStripMenuItem.Name = "ControlesDeFormularioToolStripMenuItem"
        Me.ControlesDeFormularioToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ControlesDeFormularioToolStripMenuItem.Text = "Controles de formulario"
        '
        'ButtonToolStripMenuItem
        '
        Me.ButtonToolStripMenuItem.Name = "ButtonToolStripMenuItem"
        Me.ButtonToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ButtonToolStripMenuItem.Text = "Button"
        '
        'TextBoxToolStripMenuItem
        '
        Me.TextBoxToolStripMenuItem.Name = "TextBoxToolStripMenuItem"
        Me.TextBoxToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.TextBoxToolStripMenuItem.Text = "TextBox"
        '
        'TextAreaToolStripMenuItem
        '
        Me.TextAreaToolStripMenuItem.Name = "TextAreaToolStripMenuItem"
        Me.TextAreaToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.TextAreaToolStripMenuItem.Text = "TextArea"
        '
        'RadioButtonToolStripMenuItem
        '
        Me.RadioButtonToolStripMenuItem.Name = "RadioButtonToolStripMenuItem"
        Me.RadioButtonToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.RadioButtonToolStripMenuItem.Text = "RadioButton"
        '
        'CheckboxToolStripMenuItem
        '
        Me.CheckboxToolStripMenuItem.Name = "CheckboxToolStripMenuItem"
        Me.CheckboxToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.CheckboxToolStripMenuItem.Text = "CheckBox"
        '
        'OptionToolStripMenuItem
        '
        Me.OptionToolStripMenuItem.Name = "OptionToolStripMenuItem"
        Me.OptionToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.OptionToolStripMenuItem.Text = "Select"
        '
        'OptionGroupToolStripMenuItem
        '
        Me.OptionGroupToolStripMenuItem.Name = "OptionGroupToolStripMenuItem"
        Me.OptionGroupToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.OptionGroupToolStripMenuItem.Text = "OptionGroup"
        '
        'ToolStripSeparator67
        '
        Me.ToolStripSeparator67.Name = "ToolStripSeparator67"
        Me.ToolStripSeparator67.Size = New System.Drawing.Size(169, 6)
        '
        'CampoDeOpcionesToolStripMenuItem
        '
        Me.CampoDeOpcionesToolStripMenuItem.Name = "CampoDeOpcionesToolStripMenuItem"
        Me.CampoDeOpcionesToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.CampoDeOpcionesToolStripMenuItem.Text = "FIELDSET"
        '
        'LABELToolStripMenuItem
        '
        Me.LABELToolStripMenuItem.Name = "LABELToolStripMenuItem"
        Me.LABELToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.LABELToolStripMenuItem.Text = "LABEL"
        '
        'BUTTONToolStripMenuItem1
        '
        Me.BUTTONToolStripMenuItem1.Name = "BUTTONToolStripMenuItem1"
        Me.BUTTONToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.BUTTONToolStripMenuItem1.Text = "BUTTON"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(264, 6)
        '
        'SaltoDeLíneaBRToolStripMenuItem
        '
        Me.SaltoDeLíneaBRToolStripMenuItem.Name = "SaltoDeLíneaBRToolStripMenuItem"
        Me.SaltoDeLíneaBRToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.SaltoDeLíneaBRToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.SaltoDeLíneaBRToolStripMenuItem.Text = "Salto de línea (BR)"
        '
        'EspacioEnBlancoToolStripMenuItem
        '
        Me.EspacioEnBlancoToolStripMenuItem.Name = "EspacioEnBlancoToolStripMenuItem"
        Me.EspacioEnBlancoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.EspacioEnBlancoToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.EspacioEnBlancoToolStripMenuItem.Text = "Espacio en blanco"
        '
        'LíneaHorizontalHRToolStripMenuItem
        '
        Me.LíneaHorizontalHRToolStripMenuItem.Name = "LíneaHorizontalHRToolStripMenuItem"
        Me.LíneaHorizontalHRToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.LíneaHorizontalHRToolStripMenuItem.Text = "Línea horizontal (HR)"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.AccessibleName = "Menú Símbolos ALT-S"
        Me.ToolStripDropDownButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LetrasGriegasToolStripMenuItem, Me.OperadoresMatemáticosToolStripMenuItem, Me.RelacionesMatemáticasToolStripMenuItem, Me.FlechasYCorchetesToolStripMenuItem, Me.MásSimbolosMatemáticosToolStripMenuItem, Me.OtrosSímbolosToolStripMenuItem})
        Me.ToolStripDropDownButton4.Image = CType(resources.GetObject("ToolStripDropDownButton4.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Size = New System.Drawing.Size(77, 22)
        Me.ToolStripDropDownButton4.Text = "&Símbolos"
        '
        'LetrasGriegasToolStripMenuItem
        '
        Me.LetrasGriegasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox1})
        Me.LetrasGriegasToolStripMenuItem.Name = "LetrasGriegasToolStripMenuItem"
        Me.LetrasGriegasToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.LetrasGriegasToolStripMenuItem.Text = "Letras griegas"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ToolStripComboBox1.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(75, 150)
        '
        'OperadoresMatemáticosToolStripMenuItem
        '
        Me.OperadoresMatemáticosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboOperMath})
        Me.OperadoresMatemáticosToolStripMenuItem.Name = "OperadoresMatemáticosToolStripMenuItem"
        Me.OperadoresMatemáticosToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.OperadoresMatemáticosToolStripMenuItem.Text = "Operadores matemáticos"
        '
        'ToolStripComboOperMath
        '
        Me.ToolStripComboOperMath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ToolStripComboOperMath.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripComboOperMath.Name = "ToolStripComboOperMath"
        Me.ToolStripComboOperMath.Size = New System.Drawing.Size(75, 150)
        '
        'RelacionesMatemáticasToolStripMenuItem
        '
        Me.RelacionesMatemáticasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboRelMath})
        Me.RelacionesMatemáticasToolStripMenuItem.Name = "RelacionesMatemáticasToolStripMenuItem"
        Me.RelacionesMatemáticasToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.RelacionesMatemáticasToolStripMenuItem.Text = "Relaciones matemáticas"
        '
        'ToolStripComboRelMath
        '
        Me.ToolStripComboRelMath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ToolStripComboRelMath.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripComboRelMath.Name = "ToolStripComboRelMath"
        Me.ToolStripComboRelMath.Size = New System.Drawing.Size(75, 150)
        '
        'FlechasYCorchetesToolStripMenuItem
        '
        Me.FlechasYCorchetesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboFlechas})
        Me.FlechasYCorchetesToolStripMenuItem.Name = "FlechasYCorchetesToolStripMenuItem"
        Me.FlechasYCorchetesToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.FlechasYCorchetesToolStripMenuItem.Text = "Flechas y corchetes"
        '
        'ToolStripComboFlechas
        '
        Me.ToolStripComboFlechas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ToolStripComboFlechas.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripComboFlechas.Name = "ToolStripComboFlechas"
        Me.ToolStripComboFlechas.Size = New System.Drawing.Size(75, 150)
        '
        'MásSimbolosMatemáticosToolStripMenuItem
        '
        Me.MásSimbolosMatemáticosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboPlusMath})
        Me.MásSimbolosMatemáticosToolStripMenuItem.Name = "MásSimbolosMatemáticosToolStripMenuItem"
        Me.MásSimbolosMatemáticosToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.MásSimbolosMatemáticosToolStripMenuItem.Text = "Más simbolos matemáticos"
        '
        'ToolStripComboPlusMath
        '
        Me.ToolStripComboPlusMath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ToolStripComboPlusMath.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripComboPlusMath.Name = "ToolStripComboPlusMath"
        Me.ToolStripComboPlusMath.Size = New System.Drawing.Size(75, 150)
        '
        'OtrosSímbolosToolStripMenuItem
        '
        Me.OtrosSímbolosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboOtrosSimbolos})
        Me.OtrosSímbolosToolStripMenuItem.Name = "OtrosSímbolosToolStripMenuItem"
        Me.OtrosSímbolosToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.OtrosSímbolosToolStripMenuItem.Text = "Otros símbolos"
        '
        'ToolStripComboOtrosSimbolos
        '
        Me.ToolStripComboOtrosSimbolos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ToolStripComboOtrosSimbolos.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripComboOtrosSimbolos.Name = "ToolStripComboOtrosSimbolos"
        Me.ToolStripComboOtrosSimbolos.Size = New System.Drawing.Size(75, 150)
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton20.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyudaToolStripMenuItem})
        Me.ToolStripButton20.Image = CType(resources.GetObject("ToolStripButton20.Image"), System.Drawing.Image)
        Me.ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripButton20.Text = "A&yuda"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AccessibleName = "Barra de Herramientas"
        Me.ToolStrip2.AllowItemReorder = True
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton17, Me.ToolStripButton18, Me.ToolStripButton19, Me.ToolStripSeparator5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripSeparator4, Me.ToolStripButton25, Me.ToolStripButton26, Me.ToolStripSeparator44, Me.ToolStripButton28, Me.ToolStripButton29, Me.ToolStripSeparator45, Me.ToolStripButton24, Me.ToolStripSeparator66, Me.ToolStripButton30, Me.ToolStripButton31, Me.ToolStripSeparator46, Me.ToolStripButton34, Me.ToolStripSeparator49, Me.ToolStripButton32, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton23, Me.ToolStripSeparator38, Me.ToolStripLabel10, Me.ToolStripSeparator69, Me.ToolStripButtonComentario, Me.ToolStripSeparator9, Me.ToolStripLabel3, Me.ToolStripLabel9, Me.ToolStripLabel4, Me.ToolStripLabel5, Me.ToolStripSeparator47, Me.ToolStripLabel6, Me.ToolStripLabel7, Me.ToolStripLabel8, Me.ToolStripSeparator7, Me.ToolStripButton33, Me.ToolStripSeparator37, Me.ToolStripButton21, Me.ToolStripButton22, Me.ToolStripButtonVector, Me.ToolStripSeparator2, Me.ToolStripButton9, Me.ToolStripButton12, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripButton13, Me.ToolStripSeparator40, Me.ToolStripButton3, Me.ToolStripButton27, Me.ToolStripSeparator36, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripButton16, Me.ToolStripSeparator41, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator55})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(855, 48)
        Me.ToolStrip2.TabIndex = 6
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton17.Text = "Ver código y Vista preliminar"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton18.Text = "Ver código"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton19.Image = CType(resources.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton19.Text = "Vista preliminar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton6.Text = "Cortar"
        Me.ToolStripButton6.ToolTipText = "Cortar"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton7.Text = "Copiar"
        Me.ToolStripButton7.ToolTipText = "Copiar"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton8.Text = "Pegar"
        Me.ToolStripButton8.ToolTipText = "Pegar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton25.Image = CType(resources.GetObject("ToolStripButton25.Image"), System.Drawing.Image)
        Me.ToolStripButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton25.Text = "Deshacer"
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton26.Image = CType(resources.GetObject("ToolStripButton26.Image"), System.Drawing.Image)
        Me.ToolStripButton26.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton26.Text = "Rehacer"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton28
        '
        Me.ToolStripButton28.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton28.Image = CType(resources.GetObject("ToolStripButton28.Image"), System.Drawing.Image)
        Me.ToolStripButton28.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton28.Name = "ToolStripButton28"
        Me.ToolStripButton28.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton28.Text = "Añadir un archivo a este usuario..."
        '
        'ToolStripButton29
        '
        Me.ToolStripButton29.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton29.Image = CType(resources.GetObject("ToolStripButton29.Image"), System.Drawing.Image)
        Me.ToolStripButton29.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton29.Name = "ToolStripButton29"
        Me.ToolStripButton29.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton29.Text = "Ver/Insertar/Quitar los archivos de este usuario..."
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton24
        '
        Me.ToolStripButton24.AccessibleName = "Mis Estilos"
        Me.ToolStripButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton24.Image = CType(resources.GetObject("ToolStripButton24.Image"), System.Drawing.Image)
        Me.ToolStripButton24.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton24.Text = "Mis estilos"
        '
        'ToolStripSeparator66
        '
        Me.ToolStripSeparator66.Name = "ToolStripSeparator66"
        Me.ToolStripSeparator66.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton30
        '
        Me.ToolStripButton30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton30.Image = CType(resources.GetObject("ToolStripButton30.Image"), System.Drawing.Image)
        Me.ToolStripButton30.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton30.Name = "ToolStripButton30"
        Me.ToolStripButton30.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton30.Text = "Insertar una imagen del programa..."
        '
        'ToolStripButton31
        '
        Me.ToolStripButton31.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton31.Image = CType(resources.GetObject("ToolStripButton31.Image"), System.Drawing.Image)
        Me.ToolStripButton31.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton31.Name = "ToolStripButton31"
        Me.ToolStripButton31.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton31.Text = "Insertar un enlace a otra página"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.ToolStripSeparator46.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton34
        '
        Me.ToolStripButton34.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton34.Image = CType(resources.GetObject("ToolStripButton34.Image"), System.Drawing.Image)
        Me.ToolStripButton34.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton34.Name = "ToolStripButton34"
        Me.ToolStripButton34.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton34.Text = "Párrafo"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton32
        '
        Me.ToolStripButton32.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton32.Image = CType(resources.GetObject("ToolStripButton32.Image"), System.Drawing.Image)
        Me.ToolStripButton32.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton32.Name = "ToolStripButton32"
        Me.ToolStripButton32.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton32.Text = "Fuente HTML"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton4.Text = "Fuente CSS"
        Me.ToolStripButton4.ToolTipText = "Fuente CSS"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton5.Text = "Color de la fuente"
        '
        'ToolStripButton23
        '
        Me.ToolStripButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton23.Image = CType(resources.GetObject("ToolStripButton23.Image"), System.Drawing.Image)
        Me.ToolStripButton23.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton23.Text = "Aplicar color de fuente"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLabel10
        '
        Me.ToolStripLabel10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel10.Image = CType(resources.GetObject("ToolStripLabel10.Image"), System.Drawing.Image)
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        Me.ToolStripLabel10.Size = New System.Drawing.Size(16, 16)
        Me.ToolStripLabel10.Text = "Centrar"
        Me.ToolStripLabel10.ToolTipText = "Centrar"
        '
        'ToolStripSeparator69
        '
        Me.ToolStripSeparator69.Name = "ToolStripSeparator69"
        Me.ToolStripSeparator69.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonComentario
        '
        Me.ToolStripButtonComentario.AccessibleName = "Insertar un comentario"
        Me.ToolStripButtonComentario.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonComentario.Image = CType(resources.GetObject("ToolStripButtonComentario.Image"), System.Drawing.Image)
        Me.ToolStripButtonComentario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonComentario.Name = "ToolStripButtonComentario"
        Me.ToolStripButtonComentario.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButtonComentario.Text = "Comentario"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(38, 18)
        Me.ToolStripLabel3.Text = "<P>"
        Me.ToolStripLabel3.ToolTipText = "Parágrafo"
        '
        'ToolStripLabel9
        '
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        Me.ToolStripLabel9.Size = New System.Drawing.Size(54, 18)
        Me.ToolStripLabel9.Text = "&&nbsp;"
        Me.ToolStripLabel9.ToolTipText = "Espacio en blanco"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(48, 18)
        Me.ToolStripLabel4.Text = "<BR>"
        Me.ToolStripLabel4.ToolTipText = "Salto de Línea"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(49, 18)
        Me.ToolStripLabel5.Text = "<HR>"
        Me.ToolStripLabel5.ToolTipText = "Linea horizontal"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel6.Image = CType(resources.GetObject("ToolStripLabel6.Image"), System.Drawing.Image)
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(16, 16)
        Me.ToolStripLabel6.Text = "Negrita"
        Me.ToolStripLabel6.ToolTipText = "Negrita"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel7.Image = CType(resources.GetObject("ToolStripLabel7.Image"), System.Drawing.Image)
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(16, 16)
        Me.ToolStripLabel7.Text = "Cursiva"
        Me.ToolStripLabel7.ToolTipText = "Cursiva"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel8.Image = CType(resources.GetObject("ToolStripLabel8.Image"), System.Drawing.Image)
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(16, 16)
        Me.ToolStripLabel8.Text = "Subrayado"
        Me.ToolStripLabel8.ToolTipText = "Subrayado"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton33
        '
        Me.ToolStripButton33.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton33.Image = CType(resources.GetObject("ToolStripButton33.Image"), System.Drawing.Image)
        Me.ToolStripButton33.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton33.Name = "ToolStripButton33"
        Me.ToolStripButton33.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton33.Text = "Encabezado H1"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton21.Image = CType(resources.GetObject("ToolStripButton21.Image"), System.Drawing.Image)
        Me.ToolStripButton21.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton21.Text = "Superíndice"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton22.Image = CType(resources.GetObject("ToolStripButton22.Image"), System.Drawing.Image)
        Me.ToolStripButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton22.Text = "Subíndice"
        '
        'ToolStripButtonVector
        '
        Me.ToolStripButtonVector.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonVector.Image = CType(resources.GetObject("ToolStripButtonVector.Image"), System.Drawing.Image)
        Me.ToolStripButtonVector.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonVector.Name = "ToolStripButtonVector"
        Me.ToolStripButtonVector.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButtonVector.Text = "Vector"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.AccessibleName = "Alinea a la izquierda el contenido con una etiqueta DIV"
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton9.Text = "Alineado a la izquierda"
        Me.ToolStripButton9.ToolTipText = "Alineado a la izquierda"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.AccessibleName = "Centra el contenido"
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton12.Text = "Parágrafo centrado"
        Me.ToolStripButton12.ToolTipText = "Parágrafo centrado"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.AccessibleName = "Alinea a la derecha el contenido"
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton10.Text = "Alineado a la derecha"
        Me.ToolStripButton10.ToolTipText = "Alineado a la derecha"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.AccessibleName = "Justifica el texto"
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton11.Text = "Parágrafo justificado"
        Me.ToolStripButton11.ToolTipText = "Parágrafo justificado"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.AccessibleName = "Sangría el texto con blockquote"
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton13.Text = "Indexado"
        Me.ToolStripButton13.ToolTipText = "Sangría"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AccessibleName = "Inserta la etiqueta SPAN"
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(69, 22)
        Me.ToolStripButton3.Text = "<SPAN>"
        '
        'ToolStripButton27
        '
        Me.ToolStripButton27.AccessibleName = "Inserta la etiqueta DIV"
        Me.ToolStripButton27.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton27.Image = CType(resources.GetObject("ToolStripButton27.Image"), System.Drawing.Image)
        Me.ToolStripButton27.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton27.Name = "ToolStripButton27"
        Me.ToolStripButton27.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButton27.Text = "<DIV>"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.AccessibleName = "Inserta una tabla simple, con una sola celda"
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton14.Text = "Tabla simple"
        Me.ToolStripButton14.ToolTipText = "Tabla Simple"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.AccessibleName = "Inserta una tabla con dos columnas"
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton15.Text = "Tabla 2 columnas"
        Me.ToolStripButton15.ToolTipText = "Tabla 2 columnas"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.AccessibleName = "Inserta una tabla 2 por 2"
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton16.Text = "Tabla 2x2"
        Me.ToolStripButton16.ToolTipText = "Tabla 2x2"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AccessibleName = "Abre la calculadora de Windows"
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton1.Text = "Calculadora"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AccessibleName = "Abre el Bloc de Notas de Windows"
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton2.Text = "Bloc de notas"
        '
        'ToolStripSeparator55
        '
        Me.ToolStripSeparator55.Name = "ToolStripSeparator55"
        Me.ToolStripSeparator55.Size = New System.Drawing.Size(6, 23)
        '
        'txtHTML1
        '
        Me.txtHTML1.Location = New System.Drawing.Point(87, 123)
        Me.txtHTML1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHTML1.Name = "txtHTML1"
        Me.txtHTML1.Size = New System.Drawing.Size(240, 122)
        Me.txtHTML1.TabIndex = 7
        Me.txtHTML1.Text = "{0}, ¿está seguro/a de querer editar el problema de id='{1}'?"
        Me.txtHTML1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SplitContainer1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.SplitContainer1, 3)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 4)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtCodi)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.webCodi)
        Me.SplitContainer1.Size = New System.Drawing.Size(847, 498)
        Me.SplitContainer1.SplitterDistance = 291
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 8
        '
        'webCodi
        '
        Me.webCodi.AccessibleName = "Vista previa del apunte"
        Me.webCodi.ContextMenuStrip = Me.ContextMenuStrip2
        Me.webCodi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webCodi.IsWebBrowserContextMenuEnabled = False
        Me.webCodi.Location = New System.Drawing.Point(0, 0)
        Me.webCodi.Margin = New System.Windows.Forms.Padding(4)
        Me.webCodi.MinimumSize = New System.Drawing.Size(27, 25)
        Me.webCodi.Name = "webCodi"
        Me.webCodi.ScriptErrorsSuppressed = True
        Me.webCodi.Size = New System.Drawing.Size(847, 202)
        Me.webCodi.TabIndex = 1
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GuardarToolStripMenuItem, Me.ToolStripSeparator65, Me.ConfigurarPáginaToolStripMenuItem, Me.VistaPreliminarToolStripMenuItem1, Me.ImprimirToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(220, 98)
        '
        'GuardarToolStripMenuItem
        '
        Me.GuardarToolStripMenuItem.Image = CType(resources.GetObject("GuardarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        Me.GuardarToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.GuardarToolStripMenuItem.Text = "Guardar"
        '
        'ToolStripSeparator65
        '
        Me.ToolStripSeparator65.Name = "ToolStripSeparator65"
        Me.ToolStripSeparator65.Size = New System.Drawing.Size(216, 6)
        '
        'ConfigurarPáginaToolStripMenuItem
        '
        Me.ConfigurarPáginaToolStripMenuItem.Image = CType(resources.GetObject("ConfigurarPáginaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConfigurarPáginaToolStripMenuItem.Name = "ConfigurarPáginaToolStripMenuItem"
        Me.ConfigurarPáginaToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ConfigurarPáginaToolStripMenuItem.Text = "Configurar página..."
        '
        'VistaPreliminarToolStripMenuItem1
        '
        Me.VistaPreliminarToolStripMenuItem1.Image = CType(resources.GetObject("VistaPreliminarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.VistaPreliminarToolStripMenuItem1.Name = "VistaPreliminarToolStripMenuItem1"
        Me.VistaPreliminarToolStripMenuItem1.Size = New System.Drawing.Size(219, 22)
        Me.VistaPreliminarToolStripMenuItem1.Text = "Vista preliminar..."
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Image = CType(resources.GetObject("ImprimirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir..."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.13729!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.32137!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.35775!))
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnRefresh, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAceptar, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 73)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(855, 539)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'ImágenesToolStripMenuItem
        '
        Me.ImágenesToolStripMenuItem.Name = "ImágenesToolStripMenuItem"
        Me.ImágenesToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ImágenesToolStripMenuItem.Text = "Imágenes"
        '
        'TextoToolStripMenuItem3
        '
        Me.TextoToolStripMenuItem3.Name = "TextoToolStripMenuItem3"
        Me.TextoToolStripMenuItem3.Size = New System.Drawing.Size(157, 22)
        Me.TextoToolStripMenuItem3.Text = "Texto"
        '
        'frmApuntes
        '
        Me.AccessibleName = "Ventana para editar apuntes. ALT A para abrir menús."
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 612)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.txtHTML1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmApuntes"
        Me.ShowInTaskbar = False
        Me.Text = "Editar apuntes"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
