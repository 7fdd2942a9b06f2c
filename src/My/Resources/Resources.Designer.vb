Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SelveRen.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property Cecs01() As String
            Get
                Return ResourceManager.GetString("Cecs01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Cecs02() As String
            Get
                Return ResourceManager.GetString("Cecs02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Cecs03() As String
            Get
                Return ResourceManager.GetString("Cecs03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Cecs04() As String
            Get
                Return ResourceManager.GetString("Cecs04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat01() As String
            Get
                Return ResourceManager.GetString("Chat01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat02() As String
            Get
                Return ResourceManager.GetString("Chat02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat03() As String
            Get
                Return ResourceManager.GetString("Chat03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat04() As String
            Get
                Return ResourceManager.GetString("Chat04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat05() As String
            Get
                Return ResourceManager.GetString("Chat05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat06() As String
            Get
                Return ResourceManager.GetString("Chat06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat07() As String
            Get
                Return ResourceManager.GetString("Chat07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat08() As String
            Get
                Return ResourceManager.GetString("Chat08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat09() As String
            Get
                Return ResourceManager.GetString("Chat09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat10() As String
            Get
                Return ResourceManager.GetString("Chat10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat11() As String
            Get
                Return ResourceManager.GetString("Chat11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat12() As String
            Get
                Return ResourceManager.GetString("Chat12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat13() As String
            Get
                Return ResourceManager.GetString("Chat13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat14() As String
            Get
                Return ResourceManager.GetString("Chat14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat15() As String
            Get
                Return ResourceManager.GetString("Chat15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat16() As String
            Get
                Return ResourceManager.GetString("Chat16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat17() As String
            Get
                Return ResourceManager.GetString("Chat17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat18() As String
            Get
                Return ResourceManager.GetString("Chat18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat19() As String
            Get
                Return ResourceManager.GetString("Chat19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat20() As String
            Get
                Return ResourceManager.GetString("Chat20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat21() As String
            Get
                Return ResourceManager.GetString("Chat21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat22() As String
            Get
                Return ResourceManager.GetString("Chat22", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat23() As String
            Get
                Return ResourceManager.GetString("Chat23", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat24() As String
            Get
                Return ResourceManager.GetString("Chat24", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat25() As String
            Get
                Return ResourceManager.GetString("Chat25", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat26() As String
            Get
                Return ResourceManager.GetString("Chat26", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat27() As String
            Get
                Return ResourceManager.GetString("Chat27", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat28() As String
            Get
                Return ResourceManager.GetString("Chat28", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat29() As String
            Get
                Return ResourceManager.GetString("Chat29", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat30() As String
            Get
                Return ResourceManager.GetString("Chat30", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat31() As String
            Get
                Return ResourceManager.GetString("Chat31", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat32() As String
            Get
                Return ResourceManager.GetString("Chat32", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat33() As String
            Get
                Return ResourceManager.GetString("Chat33", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat34() As String
            Get
                Return ResourceManager.GetString("Chat34", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat35() As String
            Get
                Return ResourceManager.GetString("Chat35", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat36() As String
            Get
                Return ResourceManager.GetString("Chat36", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat37() As String
            Get
                Return ResourceManager.GetString("Chat37", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat38() As String
            Get
                Return ResourceManager.GetString("Chat38", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat39() As String
            Get
                Return ResourceManager.GetString("Chat39", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat40() As String
            Get
                Return ResourceManager.GetString("Chat40", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat41() As String
            Get
                Return ResourceManager.GetString("Chat41", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat42() As String
            Get
                Return ResourceManager.GetString("Chat42", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat43() As String
            Get
                Return ResourceManager.GetString("Chat43", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat44() As String
            Get
                Return ResourceManager.GetString("Chat44", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat45() As String
            Get
                Return ResourceManager.GetString("Chat45", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat46() As String
            Get
                Return ResourceManager.GetString("Chat46", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat47() As String
            Get
                Return ResourceManager.GetString("Chat47", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat48() As String
            Get
                Return ResourceManager.GetString("Chat48", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat49() As String
            Get
                Return ResourceManager.GetString("Chat49", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat50() As String
            Get
                Return ResourceManager.GetString("Chat50", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat51() As String
            Get
                Return ResourceManager.GetString("Chat51", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat52() As String
            Get
                Return ResourceManager.GetString("Chat52", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat53() As String
            Get
                Return ResourceManager.GetString("Chat53", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat54() As String
            Get
                Return ResourceManager.GetString("Chat54", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat55() As String
            Get
                Return ResourceManager.GetString("Chat55", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat56() As String
            Get
                Return ResourceManager.GetString("Chat56", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat57() As String
            Get
                Return ResourceManager.GetString("Chat57", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat58() As String
            Get
                Return ResourceManager.GetString("Chat58", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat59() As String
            Get
                Return ResourceManager.GetString("Chat59", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat60() As String
            Get
                Return ResourceManager.GetString("Chat60", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat61() As String
            Get
                Return ResourceManager.GetString("Chat61", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat62() As String
            Get
                Return ResourceManager.GetString("Chat62", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat63() As String
            Get
                Return ResourceManager.GetString("Chat63", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat64() As String
            Get
                Return ResourceManager.GetString("Chat64", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat65() As String
            Get
                Return ResourceManager.GetString("Chat65", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat66() As String
            Get
                Return ResourceManager.GetString("Chat66", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat67() As String
            Get
                Return ResourceManager.GetString("Chat67", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat68() As String
            Get
                Return ResourceManager.GetString("Chat68", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat69() As String
            Get
                Return ResourceManager.GetString("Chat69", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat70() As String
            Get
                Return ResourceManager.GetString("Chat70", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat71() As String
            Get
                Return ResourceManager.GetString("Chat71", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat72() As String
            Get
                Return ResourceManager.GetString("Chat72", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat73() As String
            Get
                Return ResourceManager.GetString("Chat73", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat74() As String
            Get
                Return ResourceManager.GetString("Chat74", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat75() As String
            Get
                Return ResourceManager.GetString("Chat75", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat76() As String
            Get
                Return ResourceManager.GetString("Chat76", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat77() As String
            Get
                Return ResourceManager.GetString("Chat77", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat78() As String
            Get
                Return ResourceManager.GetString("Chat78", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat79() As String
            Get
                Return ResourceManager.GetString("Chat79", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat80() As String
            Get
                Return ResourceManager.GetString("Chat80", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat81() As String
            Get
                Return ResourceManager.GetString("Chat81", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Chat82() As String
            Get
                Return ResourceManager.GetString("Chat82", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT00() As String
            Get
                Return ResourceManager.GetString("ChatT00", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT01() As String
            Get
                Return ResourceManager.GetString("ChatT01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT02() As String
            Get
                Return ResourceManager.GetString("ChatT02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT03() As String
            Get
                Return ResourceManager.GetString("ChatT03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT04() As String
            Get
                Return ResourceManager.GetString("ChatT04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT05() As String
            Get
                Return ResourceManager.GetString("ChatT05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT06() As String
            Get
                Return ResourceManager.GetString("ChatT06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT07() As String
            Get
                Return ResourceManager.GetString("ChatT07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT08() As String
            Get
                Return ResourceManager.GetString("ChatT08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT09() As String
            Get
                Return ResourceManager.GetString("ChatT09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT10() As String
            Get
                Return ResourceManager.GetString("ChatT10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT11() As String
            Get
                Return ResourceManager.GetString("ChatT11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatT12() As String
            Get
                Return ResourceManager.GetString("ChatT12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatTComent() As String
            Get
                Return ResourceManager.GetString("ChatTComent", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatTGraf() As String
            Get
                Return ResourceManager.GetString("ChatTGraf", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatTUser() As String
            Get
                Return ResourceManager.GetString("ChatTUser", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChatTWidget() As String
            Get
                Return ResourceManager.GetString("ChatTWidget", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEErrorAbrir() As String
            Get
                Return ResourceManager.GetString("EEErrorAbrir", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEErrorNoFile() As String
            Get
                Return ResourceManager.GetString("EEErrorNoFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEIdiomaApp() As String
            Get
                Return ResourceManager.GetString("EEIdiomaApp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEIdiomaArchivoGraficos() As String
            Get
                Return ResourceManager.GetString("EEIdiomaArchivoGraficos", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEIdiomaArchivosEstilo() As String
            Get
                Return ResourceManager.GetString("EEIdiomaArchivosEstilo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEIdiomaNombreForm() As String
            Get
                Return ResourceManager.GetString("EEIdiomaNombreForm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEIdiomaSalidaEditor() As String
            Get
                Return ResourceManager.GetString("EEIdiomaSalidaEditor", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEIdiomaSinFondo() As String
            Get
                Return ResourceManager.GetString("EEIdiomaSinFondo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEText01() As String
            Get
                Return ResourceManager.GetString("EEText01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EEText02() As String
            Get
                Return ResourceManager.GetString("EEText02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Error01() As String
            Get
                Return ResourceManager.GetString("Error01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErrorFirewall() As String
            Get
                Return ResourceManager.GetString("ErrorFirewall", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Examen01() As String
            Get
                Return ResourceManager.GetString("Examen01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FiltreAfegirArxiu() As String
            Get
                Return ResourceManager.GetString("FiltreAfegirArxiu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FiltreCSS() As String
            Get
                Return ResourceManager.GetString("FiltreCSS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FiltreInsertarLink() As String
            Get
                Return ResourceManager.GetString("FiltreInsertarLink", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FiltreUser() As String
            Get
                Return ResourceManager.GetString("FiltreUser", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FiltreXML() As String
            Get
                Return ResourceManager.GetString("FiltreXML", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property KrazyKornerInset() As String
            Get
                Return ResourceManager.GetString("KrazyKornerInset", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property KrazyKornerPillar() As String
            Get
                Return ResourceManager.GetString("KrazyKornerPillar", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property KrazyKornerRaised() As String
            Get
                Return ResourceManager.GetString("KrazyKornerRaised", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NiftyCorners() As String
            Get
                Return ResourceManager.GetString("NiftyCorners", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SpanishAND() As String
            Get
                Return ResourceManager.GetString("SpanishAND", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte01() As String
            Get
                Return ResourceManager.GetString("Texte01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte02() As String
            Get
                Return ResourceManager.GetString("Texte02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte03() As String
            Get
                Return ResourceManager.GetString("Texte03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte04() As String
            Get
                Return ResourceManager.GetString("Texte04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte05() As String
            Get
                Return ResourceManager.GetString("Texte05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte06() As String
            Get
                Return ResourceManager.GetString("Texte06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte07() As String
            Get
                Return ResourceManager.GetString("Texte07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte08() As String
            Get
                Return ResourceManager.GetString("Texte08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte09() As String
            Get
                Return ResourceManager.GetString("Texte09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte10() As String
            Get
                Return ResourceManager.GetString("Texte10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte100() As String
            Get
                Return ResourceManager.GetString("Texte100", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte101() As String
            Get
                Return ResourceManager.GetString("Texte101", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte102() As String
            Get
                Return ResourceManager.GetString("Texte102", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte103() As String
            Get
                Return ResourceManager.GetString("Texte103", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte104() As String
            Get
                Return ResourceManager.GetString("Texte104", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte105() As String
            Get
                Return ResourceManager.GetString("Texte105", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte106() As String
            Get
                Return ResourceManager.GetString("Texte106", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte107() As String
            Get
                Return ResourceManager.GetString("Texte107", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte108() As String
            Get
                Return ResourceManager.GetString("Texte108", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte109() As String
            Get
                Return ResourceManager.GetString("Texte109", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte11() As String
            Get
                Return ResourceManager.GetString("Texte11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte110() As String
            Get
                Return ResourceManager.GetString("Texte110", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte111() As String
            Get
                Return ResourceManager.GetString("Texte111", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte112() As String
            Get
                Return ResourceManager.GetString("Texte112", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte113() As String
            Get
                Return ResourceManager.GetString("Texte113", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte114() As String
            Get
                Return ResourceManager.GetString("Texte114", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte115() As String
            Get
                Return ResourceManager.GetString("Texte115", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte116() As String
            Get
                Return ResourceManager.GetString("Texte116", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte117() As String
            Get
                Return ResourceManager.GetString("Texte117", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte118() As String
            Get
                Return ResourceManager.GetString("Texte118", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte119() As String
            Get
                Return ResourceManager.GetString("Texte119", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte12() As String
            Get
                Return ResourceManager.GetString("Texte12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte120() As String
            Get
                Return ResourceManager.GetString("Texte120", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte121() As String
            Get
                Return ResourceManager.GetString("Texte121", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte122() As String
            Get
                Return ResourceManager.GetString("Texte122", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte123() As String
            Get
                Return ResourceManager.GetString("Texte123", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte124() As String
            Get
                Return ResourceManager.GetString("Texte124", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte125() As String
            Get
                Return ResourceManager.GetString("Texte125", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte126() As String
            Get
                Return ResourceManager.GetString("Texte126", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte127() As String
            Get
                Return ResourceManager.GetString("Texte127", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte128() As String
            Get
                Return ResourceManager.GetString("Texte128", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte129() As String
            Get
                Return ResourceManager.GetString("Texte129", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte13() As String
            Get
                Return ResourceManager.GetString("Texte13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte130() As String
            Get
                Return ResourceManager.GetString("Texte130", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte131() As String
            Get
                Return ResourceManager.GetString("Texte131", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte132() As String
            Get
                Return ResourceManager.GetString("Texte132", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte133() As String
            Get
                Return ResourceManager.GetString("Texte133", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte134() As String
            Get
                Return ResourceManager.GetString("Texte134", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte135() As String
            Get
                Return ResourceManager.GetString("Texte135", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte136() As String
            Get
                Return ResourceManager.GetString("Texte136", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte137() As String
            Get
                Return ResourceManager.GetString("Texte137", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte138() As String
            Get
                Return ResourceManager.GetString("Texte138", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte139() As String
            Get
                Return ResourceManager.GetString("Texte139", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte14() As String
            Get
                Return ResourceManager.GetString("Texte14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte140() As String
            Get
                Return ResourceManager.GetString("Texte140", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte141() As String
            Get
                Return ResourceManager.GetString("Texte141", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte142() As String
            Get
                Return ResourceManager.GetString("Texte142", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte143() As String
            Get
                Return ResourceManager.GetString("Texte143", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte144() As String
            Get
                Return ResourceManager.GetString("Texte144", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte145() As String
            Get
                Return ResourceManager.GetString("Texte145", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte146() As String
            Get
                Return ResourceManager.GetString("Texte146", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte147() As String
            Get
                Return ResourceManager.GetString("Texte147", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte148() As String
            Get
                Return ResourceManager.GetString("Texte148", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte149() As String
            Get
                Return ResourceManager.GetString("Texte149", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte15() As String
            Get
                Return ResourceManager.GetString("Texte15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte150() As String
            Get
                Return ResourceManager.GetString("Texte150", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte151() As String
            Get
                Return ResourceManager.GetString("Texte151", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte152() As String
            Get
                Return ResourceManager.GetString("Texte152", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte153() As String
            Get
                Return ResourceManager.GetString("Texte153", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte154() As String
            Get
                Return ResourceManager.GetString("Texte154", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte155() As String
            Get
                Return ResourceManager.GetString("Texte155", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte156() As String
            Get
                Return ResourceManager.GetString("Texte156", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte157() As String
            Get
                Return ResourceManager.GetString("Texte157", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte158() As String
            Get
                Return ResourceManager.GetString("Texte158", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte159() As String
            Get
                Return ResourceManager.GetString("Texte159", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte16() As String
            Get
                Return ResourceManager.GetString("Texte16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte160() As String
            Get
                Return ResourceManager.GetString("Texte160", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte161() As String
            Get
                Return ResourceManager.GetString("Texte161", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte162() As String
            Get
                Return ResourceManager.GetString("Texte162", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte163() As String
            Get
                Return ResourceManager.GetString("Texte163", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte164() As String
            Get
                Return ResourceManager.GetString("Texte164", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte165() As String
            Get
                Return ResourceManager.GetString("Texte165", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte166() As String
            Get
                Return ResourceManager.GetString("Texte166", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte167() As String
            Get
                Return ResourceManager.GetString("Texte167", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte168() As String
            Get
                Return ResourceManager.GetString("Texte168", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte169() As String
            Get
                Return ResourceManager.GetString("Texte169", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte17() As String
            Get
                Return ResourceManager.GetString("Texte17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte170() As String
            Get
                Return ResourceManager.GetString("Texte170", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte171() As String
            Get
                Return ResourceManager.GetString("Texte171", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte172() As String
            Get
                Return ResourceManager.GetString("Texte172", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte173() As String
            Get
                Return ResourceManager.GetString("Texte173", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte174() As String
            Get
                Return ResourceManager.GetString("Texte174", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte175() As String
            Get
                Return ResourceManager.GetString("Texte175", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte176() As String
            Get
                Return ResourceManager.GetString("Texte176", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte177() As String
            Get
                Return ResourceManager.GetString("Texte177", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte178() As String
            Get
                Return ResourceManager.GetString("Texte178", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte179() As String
            Get
                Return ResourceManager.GetString("Texte179", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte18() As String
            Get
                Return ResourceManager.GetString("Texte18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte180() As String
            Get
                Return ResourceManager.GetString("Texte180", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte181() As String
            Get
                Return ResourceManager.GetString("Texte181", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte182() As String
            Get
                Return ResourceManager.GetString("Texte182", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte183() As String
            Get
                Return ResourceManager.GetString("Texte183", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte184() As String
            Get
                Return ResourceManager.GetString("Texte184", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte185() As String
            Get
                Return ResourceManager.GetString("Texte185", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte186() As String
            Get
                Return ResourceManager.GetString("Texte186", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte187() As String
            Get
                Return ResourceManager.GetString("Texte187", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte188() As String
            Get
                Return ResourceManager.GetString("Texte188", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte189() As String
            Get
                Return ResourceManager.GetString("Texte189", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte19() As String
            Get
                Return ResourceManager.GetString("Texte19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte190() As String
            Get
                Return ResourceManager.GetString("Texte190", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte191() As String
            Get
                Return ResourceManager.GetString("Texte191", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte192() As String
            Get
                Return ResourceManager.GetString("Texte192", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte193() As String
            Get
                Return ResourceManager.GetString("Texte193", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte194() As String
            Get
                Return ResourceManager.GetString("Texte194", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte195() As String
            Get
                Return ResourceManager.GetString("Texte195", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte196() As String
            Get
                Return ResourceManager.GetString("Texte196", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte197() As String
            Get
                Return ResourceManager.GetString("Texte197", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte198() As String
            Get
                Return ResourceManager.GetString("Texte198", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte199() As String
            Get
                Return ResourceManager.GetString("Texte199", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte20() As String
            Get
                Return ResourceManager.GetString("Texte20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte200() As String
            Get
                Return ResourceManager.GetString("Texte200", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte201() As String
            Get
                Return ResourceManager.GetString("Texte201", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte202() As String
            Get
                Return ResourceManager.GetString("Texte202", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte203() As String
            Get
                Return ResourceManager.GetString("Texte203", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte204() As String
            Get
                Return ResourceManager.GetString("Texte204", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte205() As String
            Get
                Return ResourceManager.GetString("Texte205", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte206() As String
            Get
                Return ResourceManager.GetString("Texte206", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte207() As String
            Get
                Return ResourceManager.GetString("Texte207", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte208() As String
            Get
                Return ResourceManager.GetString("Texte208", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte209() As String
            Get
                Return ResourceManager.GetString("Texte209", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte21() As String
            Get
                Return ResourceManager.GetString("Texte21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte210() As String
            Get
                Return ResourceManager.GetString("Texte210", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte211() As String
            Get
                Return ResourceManager.GetString("Texte211", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte212() As String
            Get
                Return ResourceManager.GetString("Texte212", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte213() As String
            Get
                Return ResourceManager.GetString("Texte213", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte214() As String
            Get
                Return ResourceManager.GetString("Texte214", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte215() As String
            Get
                Return ResourceManager.GetString("Texte215", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte216() As String
            Get
                Return ResourceManager.GetString("Texte216", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte217() As String
            Get
                Return ResourceManager.GetString("Texte217", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte218() As String
            Get
                Return ResourceManager.GetString("Texte218", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte219() As String
            Get
                Return ResourceManager.GetString("Texte219", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte22() As String
            Get
                Return ResourceManager.GetString("Texte22", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte220() As String
            Get
                Return ResourceManager.GetString("Texte220", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte221() As String
            Get
                Return ResourceManager.GetString("Texte221", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte222() As String
            Get
                Return ResourceManager.GetString("Texte222", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte223() As String
            Get
                Return ResourceManager.GetString("Texte223", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte224() As String
            Get
                Return ResourceManager.GetString("Texte224", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte225() As String
            Get
                Return ResourceManager.GetString("Texte225", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte226() As String
            Get
                Return ResourceManager.GetString("Texte226", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte227() As String
            Get
                Return ResourceManager.GetString("Texte227", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte228() As String
            Get
                Return ResourceManager.GetString("Texte228", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte229() As String
            Get
                Return ResourceManager.GetString("Texte229", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte23() As String
            Get
                Return ResourceManager.GetString("Texte23", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte230() As String
            Get
                Return ResourceManager.GetString("Texte230", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte231() As String
            Get
                Return ResourceManager.GetString("Texte231", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte232() As String
            Get
                Return ResourceManager.GetString("Texte232", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte233() As String
            Get
                Return ResourceManager.GetString("Texte233", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte234() As String
            Get
                Return ResourceManager.GetString("Texte234", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte235() As String
            Get
                Return ResourceManager.GetString("Texte235", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte236() As String
            Get
                Return ResourceManager.GetString("Texte236", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte237() As String
            Get
                Return ResourceManager.GetString("Texte237", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte238() As String
            Get
                Return ResourceManager.GetString("Texte238", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte239() As String
            Get
                Return ResourceManager.GetString("Texte239", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte24() As String
            Get
                Return ResourceManager.GetString("Texte24", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte240() As String
            Get
                Return ResourceManager.GetString("Texte240", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte241() As String
            Get
                Return ResourceManager.GetString("Texte241", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte242() As String
            Get
                Return ResourceManager.GetString("Texte242", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte243() As String
            Get
                Return ResourceManager.GetString("Texte243", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte244() As String
            Get
                Return ResourceManager.GetString("Texte244", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte245() As String
            Get
                Return ResourceManager.GetString("Texte245", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte246() As String
            Get
                Return ResourceManager.GetString("Texte246", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte247() As String
            Get
                Return ResourceManager.GetString("Texte247", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte248() As String
            Get
                Return ResourceManager.GetString("Texte248", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte249() As String
            Get
                Return ResourceManager.GetString("Texte249", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte25() As String
            Get
                Return ResourceManager.GetString("Texte25", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte250() As String
            Get
                Return ResourceManager.GetString("Texte250", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte251() As String
            Get
                Return ResourceManager.GetString("Texte251", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte252() As String
            Get
                Return ResourceManager.GetString("Texte252", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte253() As String
            Get
                Return ResourceManager.GetString("Texte253", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte254() As String
            Get
                Return ResourceManager.GetString("Texte254", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte255() As String
            Get
                Return ResourceManager.GetString("Texte255", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte256() As String
            Get
                Return ResourceManager.GetString("Texte256", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte257() As String
            Get
                Return ResourceManager.GetString("Texte257", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte258() As String
            Get
                Return ResourceManager.GetString("Texte258", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte259() As String
            Get
                Return ResourceManager.GetString("Texte259", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte26() As String
            Get
                Return ResourceManager.GetString("Texte26", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte260() As String
            Get
                Return ResourceManager.GetString("Texte260", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte261() As String
            Get
                Return ResourceManager.GetString("Texte261", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte262() As String
            Get
                Return ResourceManager.GetString("Texte262", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte263() As String
            Get
                Return ResourceManager.GetString("Texte263", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte264() As String
            Get
                Return ResourceManager.GetString("Texte264", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte265() As String
            Get
                Return ResourceManager.GetString("Texte265", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte266() As String
            Get
                Return ResourceManager.GetString("Texte266", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte267() As String
            Get
                Return ResourceManager.GetString("Texte267", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte268() As String
            Get
                Return ResourceManager.GetString("Texte268", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte269() As String
            Get
                Return ResourceManager.GetString("Texte269", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte27() As String
            Get
                Return ResourceManager.GetString("Texte27", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte270() As String
            Get
                Return ResourceManager.GetString("Texte270", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte271() As String
            Get
                Return ResourceManager.GetString("Texte271", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte272() As String
            Get
                Return ResourceManager.GetString("Texte272", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte273() As String
            Get
                Return ResourceManager.GetString("Texte273", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte274() As String
            Get
                Return ResourceManager.GetString("Texte274", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte275() As String
            Get
                Return ResourceManager.GetString("Texte275", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte276() As String
            Get
                Return ResourceManager.GetString("Texte276", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte277() As String
            Get
                Return ResourceManager.GetString("Texte277", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte278() As String
            Get
                Return ResourceManager.GetString("Texte278", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte279() As String
            Get
                Return ResourceManager.GetString("Texte279", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte28() As String
            Get
                Return ResourceManager.GetString("Texte28", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte280() As String
            Get
                Return ResourceManager.GetString("Texte280", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte281() As String
            Get
                Return ResourceManager.GetString("Texte281", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte282() As String
            Get
                Return ResourceManager.GetString("Texte282", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte283() As String
            Get
                Return ResourceManager.GetString("Texte283", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte284() As String
            Get
                Return ResourceManager.GetString("Texte284", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte285() As String
            Get
                Return ResourceManager.GetString("Texte285", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte286() As String
            Get
                Return ResourceManager.GetString("Texte286", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte287() As String
            Get
                Return ResourceManager.GetString("Texte287", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte288() As String
            Get
                Return ResourceManager.GetString("Texte288", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte289() As String
            Get
                Return ResourceManager.GetString("Texte289", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte29() As String
            Get
                Return ResourceManager.GetString("Texte29", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte290() As String
            Get
                Return ResourceManager.GetString("Texte290", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte291() As String
            Get
                Return ResourceManager.GetString("Texte291", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte292() As String
            Get
                Return ResourceManager.GetString("Texte292", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte293() As String
            Get
                Return ResourceManager.GetString("Texte293", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte294() As String
            Get
                Return ResourceManager.GetString("Texte294", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte295() As String
            Get
                Return ResourceManager.GetString("Texte295", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte296() As String
            Get
                Return ResourceManager.GetString("Texte296", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte297() As String
            Get
                Return ResourceManager.GetString("Texte297", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte298() As String
            Get
                Return ResourceManager.GetString("Texte298", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte299() As String
            Get
                Return ResourceManager.GetString("Texte299", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte30() As String
            Get
                Return ResourceManager.GetString("Texte30", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte300() As String
            Get
                Return ResourceManager.GetString("Texte300", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte301() As String
            Get
                Return ResourceManager.GetString("Texte301", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte302() As String
            Get
                Return ResourceManager.GetString("Texte302", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte303() As String
            Get
                Return ResourceManager.GetString("Texte303", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte304() As String
            Get
                Return ResourceManager.GetString("Texte304", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte305() As String
            Get
                Return ResourceManager.GetString("Texte305", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte306() As String
            Get
                Return ResourceManager.GetString("Texte306", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte307() As String
            Get
                Return ResourceManager.GetString("Texte307", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte308() As String
            Get
                Return ResourceManager.GetString("Texte308", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte309() As String
            Get
                Return ResourceManager.GetString("Texte309", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte31() As String
            Get
                Return ResourceManager.GetString("Texte31", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte310() As String
            Get
                Return ResourceManager.GetString("Texte310", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte311() As String
            Get
                Return ResourceManager.GetString("Texte311", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte312() As String
            Get
                Return ResourceManager.GetString("Texte312", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte313() As String
            Get
                Return ResourceManager.GetString("Texte313", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte314() As String
            Get
                Return ResourceManager.GetString("Texte314", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte315() As String
            Get
                Return ResourceManager.GetString("Texte315", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte316() As String
            Get
                Return ResourceManager.GetString("Texte316", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte317() As String
            Get
                Return ResourceManager.GetString("Texte317", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte318() As String
            Get
                Return ResourceManager.GetString("Texte318", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte319() As String
            Get
                Return ResourceManager.GetString("Texte319", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte32() As String
            Get
                Return ResourceManager.GetString("Texte32", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte320() As String
            Get
                Return ResourceManager.GetString("Texte320", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte321() As String
            Get
                Return ResourceManager.GetString("Texte321", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte322() As String
            Get
                Return ResourceManager.GetString("Texte322", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte323() As String
            Get
                Return ResourceManager.GetString("Texte323", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte324() As String
            Get
                Return ResourceManager.GetString("Texte324", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte325() As String
            Get
                Return ResourceManager.GetString("Texte325", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte326() As String
            Get
                Return ResourceManager.GetString("Texte326", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte327() As String
            Get
                Return ResourceManager.GetString("Texte327", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte328() As String
            Get
                Return ResourceManager.GetString("Texte328", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte329() As String
            Get
                Return ResourceManager.GetString("Texte329", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte33() As String
            Get
                Return ResourceManager.GetString("Texte33", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte330() As String
            Get
                Return ResourceManager.GetString("Texte330", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte331() As String
            Get
                Return ResourceManager.GetString("Texte331", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte332() As String
            Get
                Return ResourceManager.GetString("Texte332", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte333() As String
            Get
                Return ResourceManager.GetString("Texte333", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte334() As String
            Get
                Return ResourceManager.GetString("Texte334", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte34() As String
            Get
                Return ResourceManager.GetString("Texte34", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte35() As String
            Get
                Return ResourceManager.GetString("Texte35", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte36() As String
            Get
                Return ResourceManager.GetString("Texte36", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte37() As String
            Get
                Return ResourceManager.GetString("Texte37", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte38() As String
            Get
                Return ResourceManager.GetString("Texte38", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte39() As String
            Get
                Return ResourceManager.GetString("Texte39", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte40() As String
            Get
                Return ResourceManager.GetString("Texte40", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte41() As String
            Get
                Return ResourceManager.GetString("Texte41", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte42() As String
            Get
                Return ResourceManager.GetString("Texte42", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte43() As String
            Get
                Return ResourceManager.GetString("Texte43", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte44() As String
            Get
                Return ResourceManager.GetString("Texte44", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte45() As String
            Get
                Return ResourceManager.GetString("Texte45", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte46() As String
            Get
                Return ResourceManager.GetString("Texte46", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte47() As String
            Get
                Return ResourceManager.GetString("Texte47", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte48() As String
            Get
                Return ResourceManager.GetString("Texte48", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte49() As String
            Get
                Return ResourceManager.GetString("Texte49", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte50() As String
            Get
                Return ResourceManager.GetString("Texte50", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte51() As String
            Get
                Return ResourceManager.GetString("Texte51", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte52() As String
            Get
                Return ResourceManager.GetString("Texte52", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte53() As String
            Get
                Return ResourceManager.GetString("Texte53", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte54() As String
            Get
                Return ResourceManager.GetString("Texte54", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte55() As String
            Get
                Return ResourceManager.GetString("Texte55", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte56() As String
            Get
                Return ResourceManager.GetString("Texte56", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte57() As String
            Get
                Return ResourceManager.GetString("Texte57", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte58() As String
            Get
                Return ResourceManager.GetString("Texte58", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte59() As String
            Get
                Return ResourceManager.GetString("Texte59", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte60() As String
            Get
                Return ResourceManager.GetString("Texte60", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte61() As String
            Get
                Return ResourceManager.GetString("Texte61", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte62() As String
            Get
                Return ResourceManager.GetString("Texte62", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte63() As String
            Get
                Return ResourceManager.GetString("Texte63", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte64() As String
            Get
                Return ResourceManager.GetString("Texte64", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte65() As String
            Get
                Return ResourceManager.GetString("Texte65", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte66() As String
            Get
                Return ResourceManager.GetString("Texte66", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte67() As String
            Get
                Return ResourceManager.GetString("Texte67", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte68() As String
            Get
                Return ResourceManager.GetString("Texte68", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte69() As String
            Get
                Return ResourceManager.GetString("Texte69", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte70() As String
            Get
                Return ResourceManager.GetString("Texte70", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte71() As String
            Get
                Return ResourceManager.GetString("Texte71", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte72() As String
            Get
                Return ResourceManager.GetString("Texte72", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte73() As String
            Get
                Return ResourceManager.GetString("Texte73", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte74() As String
            Get
                Return ResourceManager.GetString("Texte74", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte75() As String
            Get
                Return ResourceManager.GetString("Texte75", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte76() As String
            Get
                Return ResourceManager.GetString("Texte76", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte77() As String
            Get
                Return ResourceManager.GetString("Texte77", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte78() As String
            Get
                Return ResourceManager.GetString("Texte78", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte79() As String
            Get
                Return ResourceManager.GetString("Texte79", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte80() As String
            Get
                Return ResourceManager.GetString("Texte80", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte81() As String
            Get
                Return ResourceManager.GetString("Texte81", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte82() As String
            Get
                Return ResourceManager.GetString("Texte82", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte83() As String
            Get
                Return ResourceManager.GetString("Texte83", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte84() As String
            Get
                Return ResourceManager.GetString("Texte84", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte85() As String
            Get
                Return ResourceManager.GetString("Texte85", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte86() As String
            Get
                Return ResourceManager.GetString("Texte86", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte87() As String
            Get
                Return ResourceManager.GetString("Texte87", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte88() As String
            Get
                Return ResourceManager.GetString("Texte88", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte89() As String
            Get
                Return ResourceManager.GetString("Texte89", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte90() As String
            Get
                Return ResourceManager.GetString("Texte90", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte91() As String
            Get
                Return ResourceManager.GetString("Texte91", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte92() As String
            Get
                Return ResourceManager.GetString("Texte92", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte93() As String
            Get
                Return ResourceManager.GetString("Texte93", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte94() As String
            Get
                Return ResourceManager.GetString("Texte94", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte95() As String
            Get
                Return ResourceManager.GetString("Texte95", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte96() As String
            Get
                Return ResourceManager.GetString("Texte96", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte97() As String
            Get
                Return ResourceManager.GetString("Texte97", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte98() As String
            Get
                Return ResourceManager.GetString("Texte98", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Texte99() As String
            Get
                Return ResourceManager.GetString("Texte99", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TexteNoBanner() As String
            Get
                Return ResourceManager.GetString("TexteNoBanner", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tip01() As String
            Get
                Return ResourceManager.GetString("Tip01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tip02() As String
            Get
                Return ResourceManager.GetString("Tip02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tip03() As String
            Get
                Return ResourceManager.GetString("Tip03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tip04() As String
            Get
                Return ResourceManager.GetString("Tip04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tip05() As String
            Get
                Return ResourceManager.GetString("Tip05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tip06() As String
            Get
                Return ResourceManager.GetString("Tip06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tip07() As String
            Get
                Return ResourceManager.GetString("Tip07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tip08() As String
            Get
                Return ResourceManager.GetString("Tip08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TxTALinkCSS() As String
            Get
                Return ResourceManager.GetString("TxTALinkCSS", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
