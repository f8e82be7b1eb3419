' Holds the program-wide state and helpers that the forms share: per-system lists of channels,
' favourites and satellites, tables that pair each device code with the text shown for it, the
' user messages, and the defaults kept under the eSettings+ registry key. The module constructor
' loads the bundled font into pfc and hooks RiabilitaForm to Application.Idle before any member is
' used. InizializzaDati must then run once to fill the tables and the language list and to empty
' both sets of lists. InizializzaRegistro writes any missing registry value, and deserializeXML
' later reads the Proxy value to pick its resolver. The remaining functions convert frequencies,
' reference strings, escapes, encodings and file sizes, and put the private font on forms and
' menus.
Imports System.Drawing.Text
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Xml
Imports System.IO
Imports Microsoft.Win32
''' <summary>
''' Module members are shared and can be reached by bare name from any file of the program. Each
''' list, table and message below is therefore one process-wide instance, and any form may read it
''' or replace it.
''' </summary>
Module Modulo_Generico

#Region "Dichiarazione dati"
    ''' <summary>
    ''' Every font change in this module takes family 0 of this collection, so it must hold at least
    ''' one family before ImpostaFont, GetMenues or FontRighe run. The module constructor fills it.
    ''' </summary>
    Public pfc As New RaccoltaFont

    ''' <summary>
    ''' The program's font file (DejaVu Sans) ships beside it and is added when the module is
    ''' first used, so pfc holds it before the first ImpostaFont. RiabilitaForm is joined here too.
    ''' </summary>
    Sub New()
        ' An exception here, such as a missing font file in the startup folder, escapes the module
        ' constructor. The first use of any module member then fails with a
        ' TypeInitializationException.
        pfc.AddFontFile(Path.Combine(Application.StartupPath, "DejaVuSans.ttf"))
        ' The module constructor runs only once, so the handler is attached once. RiabilitaForm
        ' then runs every time the message loop goes idle.
        AddHandler Application.Idle, AddressOf RiabilitaForm
    End Sub

    ''' <summary>
    ''' The dialogs close themselves with Dispose. Under Mono, ShowDialog disables the other forms
    ''' and only FormClosed, which Dispose does not raise, enables them again; so the dialog now on
    ''' top (one that opened a dialog of its own, as Confronta opens Leggi da file) or, with none
    ''' showing, any form left disabled is enabled.
    ''' </summary>
    Private Sub RiabilitaForm(sender As Object, e As EventArgs)
        ' The last visible modal form in OpenForms is taken as the dialog on top. The result is
        ' Nothing when no modal form is showing, and that is the case in which every disabled form
        ' is enabled.
        Dim modale = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        For Each f As Form In Application.OpenForms
            ' The check runs on every idle tick and costs one pass over OpenForms. While no dialog
            ' is showing, a form that other code disables on purpose is enabled again at the next
            ' idle.
            If Not f.Enabled AndAlso (modale Is Nothing OrElse f Is modale) Then f.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' The tb_ lists, emptied by PulisciTabelleServizio, and their w_tb_ twins below, emptied by
    ''' PulisciTabelleBuffer, are cleared by separate routines. One set can therefore be reset while
    ''' the other keeps its content.
    ''' </summary>
    Public tb_ListaCanaliGenerali As New List(Of ListaCanali)
    Public tb_ListaPreferiti As New List(Of ListaPreferiti)
    Public tb_ListaSatelliti As New List(Of ListaSatelliti)
    ''' <summary>
    ''' Neither clearing routine touches tb_Profili, so the profiles survive InizializzaDati and
    ''' every later clear.
    ''' </summary>
    Public tb_Profili As New List(Of SottochiaveProfili)

    Public w_tb_ListaCanaliGenerali As New List(Of ListaCanali)
    Public w_tb_ListaPreferiti As New List(Of ListaPreferiti)
    Public w_tb_ListaSatelliti As New List(Of ListaSatelliti)

    ''' <summary>
    ''' Each wtb_ array pairs a code with the text shown for it, as the region title says. The
    ''' arrays stay Nothing until InizializzaDati assigns them, and reading an entry of one before
    ''' that throws a NullReferenceException.
    ''' </summary>
    Public wtb_TipoSistema As [tabellaDati]()
    Public wtb_SettaggiDecoder As [tabellaDati]()
    Public wtb_TypeServizio As [tabellaDati]()
    Public wtb_FEC As [tabellaDati]()
    Public wtb_pol As [tabellaDati]()
    Public wtb_Inversion As [tabellaDati]()
    Public wtb_StandardTrasm As [tabellaDati]()
    Public wtb_Modulazione As [tabellaDati]()
    Public wtb_Pilot As [tabellaDati]()
    Public wtb_RollOff As [tabellaDati]()
    Public wtb_BandWidth As [tabellaDati]()
    Public wtb_CodeRateHP As [tabellaDati]()
    Public wtb_CodeRateLP As [tabellaDati]()
    Public wtb_TrasmissionMode As [tabellaDati]()
    Public wtb_GuardInterval As [tabellaDati]()
    Public wtb_HierarchyInfo As [tabellaDati]()
    Public wtb_TpFTAFlag As [tabellaDati]()
    Public wtb_typeCanale As [tabellaDati]()
    Public wtb_PuntiCardinali As [tabellaDati]()
    Public wtb_TipoCanale As [tabellaDati]()
    Public wtb_LNB As [tabellaDati]()
    Public wtb_TypeAudio As [tabellaDati]()
    Public wtb_AudioLanguage As [tabellaDati]()
    Public wtb_TypeVideo As [tabellaDati]()
    ' dati su E2
    Public wtb_E2_FEC As [tabellaDati]()
    Public wtb_E2_pol As [tabellaDati]()
    Public wtb_E2_TipoCanale As [tabellaDati]()
    Public wtb_E2_StandardDVB As [tabellaDati]()
    Public wtb_E2_Inversion As [tabellaDati]()
    Public wtb_E2_StandardTrasm As [tabellaDati]()
    Public wtb_E2_Modulazione As [tabellaDati]()
    Public wtb_E2_RollOff As [tabellaDati]()
    Public wtb_E2_Pilot As [tabellaDati]()
    Public wtb_E2_BandWidth As [tabellaDati]()
    Public wtb_E2_CodeRateHP As [tabellaDati]()
    Public wtb_E2_CodeRateLP As [tabellaDati]()
    Public wtb_E2_TrasmissionMode As [tabellaDati]()
    Public wtb_E2_GuardInterval As [tabellaDati]()
    Public wtb_E2_HierarchyInfo As [tabellaDati]()
    Public wtb_E2_TPFTAFlag As [tabellaDati]()
    Public wtb_E2_TypeVideo As [tabellaDati]()

    'dati su NeutrinoHD
    Public wtb_NeutrinoHD_pol As [tabellaDati]()
    ''' <summary>
    ''' Several NeutrinoHD tables have no -1 blank entry and start their real values at code 0,
    ''' unlike their generic counterparts.
    ''' </summary>
    Public wtb_NeutrinoHD_FEC As [tabellaDati]()
    Public wtb_NeutrinoHD_Inversion As [tabellaDati]()
    Public wtb_NeutrinoHD_StandardTrasm As [tabellaDati]()
    Public wtb_NeutrinoHD_BandWidth As [tabellaDati]()
    Public wtb_NeutrinoHD_CodeRateHP As [tabellaDati]()
    Public wtb_NeutrinoHD_CodeRateLP As [tabellaDati]()
    Public wtb_NeutrinoHD_TrasmissionMode As [tabellaDati]()
    Public wtb_NeutrinoHD_GuardInterval As [tabellaDati]()
    Public wtb_NeutrinoHD_HierarchyInfo As [tabellaDati]()
    Public wtb_NeutrinoHD_Modulazione As [tabellaDati]()

    ''' <summary>
    ''' The ALi3612 codes are not always running indexes. The LNB codes are 0, 16 and 32, and the
    ''' audio language codes are large numbers, so a code cannot be used as an array position.
    ''' </summary>
    Public wtb_ALi3612_pol As [tabellaDati]()
    Public wtb_ALi3612_LNB As [tabellaDati]()
    Public wtb_ALi3612_FEC As [tabellaDati]()
    Public wtb_ALi3612_BandWidth As [tabellaDati]()
    Public wtb_ALi3612_TypeAudio As [tabellaDati]()
    Public wtb_ALi3612_AudioLanguage As [tabellaDati]()

    ''' <summary>
    ''' The Spark tables use text as codes, such as "7MHZ" or "MPEG2_VIDEO", rather than numbers.
    ''' Looking one up compares text, not integers.
    ''' </summary>
    Public wtb_Spark_FEC As [tabellaDati]()
    Public wtb_Spark_BandWidth As [tabellaDati]()
    Public wtb_Spark_Modulazione As [tabellaDati]()
    Public wtb_Spark_TypeVideo As [tabellaDati]()
    Public wtb_Spark_TypeAudio As [tabellaDati]()
    Public wtb_Spark_TIDNID As [tabellaDati]()

    ''' <summary>
    ''' wtb_Lingua gets one entry per .lng file found in the startup folder when InizializzaDati
    ''' runs. Its texts are the names that CercaTraduzione expects as Lingua.
    ''' </summary>
    Public wtb_genere As [tabellaDati]()
    Public wtb_Lingua As [tabellaDati]()

    ' dati per editor/Preferiti
    Public wPosSat As Short
    Public wSatName As String
    Public wPosSat_index As Integer
    Public wFrequency As Integer
    Public wSymRate As Integer
    Public wPolarization As String
    Public wFEC As String
    Public widPreferiti As Integer


    Public flag_numeri_canali_pref As Boolean = False

    Public pos_ListaPreferiti As Integer = 0
    Public pos_ListaCanali As Integer = 0
    Public pos_ListaBouquet As Integer = 0

    ''' <summary>
    ''' TroncaSingle has a parameter with the same name, which hides this field inside that
    ''' function. The function never reads or writes this field.
    ''' </summary>
    Public wCampoSingle As Single = 0
    Public deltaALI As Integer = 0

    ''' <summary>
    ''' Keys are names that TraduciCodifche looks for inside a text, ignoring case, and values are
    ''' the codes it returns. InizializzaDati fills the table with Add, which throws
    ''' ArgumentException on a key already present. A second call therefore fails there unless codif
    ''' is cleared first.
    ''' </summary>
    Public codif As New Hashtable

    Public buffer_riga
    ''' <summary>
    ''' These are compile-time constants, so any file can use them as array bounds or loop limits
    ''' without initialisation.
    ''' </summary>
    Public Const MAX_FAV_SPARK As Integer = 32
    Public Const MAX_FAV_NUM_SPARK As Integer = 300
    Public Const MAX_CANALI_TV_SPARK As Integer = 15000
    Public Const MAX_CANALI_RADIO_SPARK As Integer = 5000
    Public Const MAX_SAT_SPARK As Integer = 255
    Public Const MAX_TP_SPARK As Integer = 1024

    ''' <summary>
    ''' The ALi3612 limits are separate from the Spark ones. Code that targets both systems must
    ''' check the constant of the system it writes.
    ''' </summary>
    Public Const MAX_GRUPPI_ALi3612 As Integer = 32
    Public Const MAX_PREF_X_GRUPPI_ALi3612 As Integer = 300
    Public Const MAX_CANALI_GENERALI_ALi3612 As Integer = 6000
    Public Const MAX_TP_ALi3612 As Integer = 1500
    Public Const MAX_SAT_ALi3612 As Integer = 255
    Public Const MAX_CHAR_CANALE_ALi3612 = 32
    Public Const MAX_CHAR_PROVIDER_ALi3612 = 32
    Public Const MAX_CHAR_SAT_ALi3612 = 32
    Public Const MAX_CHAR_GRUPPO_ALi3612 = 32

    Public SerachRow As Integer
    Public s_Setting_Corrente As Integer = 0
    Public nomefileAperto As String = ""
    Public s_Lingua As String
    Public wPath As String = ""
    ''' <summary>
    ''' Codes 0 to 6 are the ones wtb_TipoSistema pairs with display names; AzBox, GIFly and Import
    ''' have no entry there. FAvoriti388, enumSparkModel and the cartella tests in
    ''' PulisciCartellaDestinazione reuse these numbers, so renumbering a member changes all of
    ''' them.
    ''' </summary>
    Public Enum SettingType
        Enigma2_V4 = 0
        Enigma2_V5 = 1
        ALi3612 = 2
        Spark = 3
        Spark2 = 4
        NeutrinoAPI4 = 5
        ALi3516 = 6
        AzBox = 7
        GIFly = 8
        Import = 99
    End Enum
    Public wTerrestre As String = "DVB-T"
    Public wIPTV As String = "IPTV"

    ''' <summary>
    ''' The values are single bits meant to be combined. For example, TV + HD + criptato = 1 + 8 +
    ''' 512 = 521, and (521 And flag.HD) &lt;&gt; 0 tests one bit. The enum has no Flags attribute,
    ''' so ToString of 521 gives the number, not the names.
    ''' </summary>
    Public Enum flag
        TV = 1
        radio = 2
        vuoto = 4
        HD = 8
        lock = 16
        skip = 32
        dati = 64
        tunerA = 128
        tunerB = 256
        criptato = 512
        iptv = 1024
        u4K = 2048
    End Enum

    ''' <summary>
    ''' The members take values in declaration order, from 0 for _string up to 12 for _password.
    ''' GenericTypeEditor copies these values, so inserting a member before _int16 would shift
    ''' PositionText, IntegerText and NumericText with it. For example, _int16 is 8 today, and
    ''' PositionText takes that value.
    ''' </summary>
    Public Enum TipoVal
        _string
        _combo
        _option
        _boolean
        _ubyte
        _uint16
        _uint32
        _byte
        _int16
        _int32
        _multi_int16
        _multi_string
        _password
    End Enum

    ''' <summary>
    ''' The values are explicit, 0 to 5. e_messageType.errore takes 4 from Errore, so changing
    ''' Errore changes it too.
    ''' </summary>
    Public Enum messageIcon
        Warning = 0
        Tips = 1
        info = 2
        Help = 3
        Errore = 4
        Critical = 5
    End Enum

    ''' <summary>
    ''' The message box icon the FTP login dialog asks for; it is the messageIcon index.
    ''' </summary>
    Public Enum e_messageType
        errore = messageIcon.Errore
    End Enum

    ''' <summary>
    ''' The two ALi dump layouts, named by their SettingType codes. The group names end with the
    ''' 21 43 65 87 marker only so: ALi3612 (2) with pref_7f0000.abs at 0x7F0000, read from the
    ''' marker - 3132 + 402; ALi3516 (6) 0x800000 higher with pref_FF0000.abs, read from the
    ''' marker - 3468 + 742.
    ''' </summary>
    Public Enum FAvoriti388
        FAV_5_ESO_HD = SettingType.ALi3612
        FAV_7_ALI_3612 = SettingType.ALi3516
    End Enum

    ''' <summary>
    ''' TypeBouquet of a TV bouquet.
    ''' </summary>
    Public Enum enumServiceType
        TV = 0
    End Enum

    ''' <summary>
    ''' Indexes of the TV, RADIO and DATI images in frmConfrontaFile's ImageList.
    ''' </summary>
    Public Enum EnOlvListaImages
        Tv = 0
        Radio = 1
        Dati = 2
    End Enum

    ''' <summary>
    ''' The editor a grid row of frmModifcaSatellite gets: each value is the TipoVal that its
    ''' CellEditStarting handler tests.
    ''' </summary>
    Public Enum GenericTypeEditor
        FreeText = TipoVal._string
        ListCombo = TipoVal._combo
        Flag = TipoVal._boolean
        scale = TipoVal._ubyte
        PositionText = TipoVal._int16
        IntegerText = TipoVal._int32
        NumericText = TipoVal._uint32
    End Enum

    ''' <summary>
    ''' The position that marks terrestrial (DVB-T) transponders.
    ''' </summary>
    Public Const TypeTP_Ter As Integer = 8888

    ''' <summary>
    ''' The instance starts as a WebProxy with no address. deserializeXML hands this same object to
    ''' its resolver whenever the registry Proxy value is true, so any setting placed on it affects
    ''' every later load.
    ''' </summary>
    Public myProxy As New System.Net.WebProxy()


#End Region
#Region "Array con i dati e matrici in formato codice ! testo visualizzato"

#Region "Messaggistica"
    ''' <summary>
    ''' The messages are public fields, not constants, so they can be reassigned at run time. The
    ''' tokens XXX, YYY, ZZZ and WWW mark where a number or name is to be put.
    ''' </summary>
    Public msg001 As String = "Inserire i valori separati dal carattere ';' o ritorno a capo"
    Public msg002 As String = "Inseriti valori non corretti"
    Public msg003 As String = "Impossibile spostare"
    Public msg004 As String = "Non è possibile inserire più di XXX canali"
    Public msg005 As String = "Non è possibile inserire XXX in più Bouquet (gruppi)"
    Public msg006 As String = "Cancellare i canali selezionati ?"
    Public msg007 As String = "Cancellati XXX canali"
    Public msg008 As String = "Non è possibile inserire più di XXX Bouquet"
    Public msg009 As String = "Cancellare i bouquet selezionati ?"
    Public msg010 As String = "Cancellati XXX bouquet"
    Public msg011 As String = "Inserire nome bouquet XXX"
    Public msg012 As String = "Inserire marker "
    Public msg013 As String = "Rinomina marker"
    Public msg014 As String = "Eliminare i preferiti selezionati?"
    Public msg015 As String = "Per il sistema XXX non è possibile inserire più di YYY canali in un bouquet"
    Public msg016 As String = "Dati modificati - salvare i valori ? "
    Public msg017 As String = "Impossibile cancellare l'ultimo profilo"
    Public msg018 As String = "Connessione non riuscita"
    Public msg019 As String = "Connessione riuscita"
    Public msg020 As String = "Connessione OK ma il decoder non sembra avere le caratteristiche impostate"
    Public msg021 As String = "Connessione riuscita ma probabile password errata"
    Public msg022 As String = "Decoder non disponibile"
    Public msg023 As String = "IP address errato"
    Public msg024 As String = "Computer non connesso in rete"
    Public msg025 As String = "eSettings+ settings caricati - Riavvio...."
    Public msg026 As String = "Inserire il file di backup del firmware XXX"
    Public msg027 As String = "File XXX creato"
    Public msg028 As String = "Il file non è compatibile con il chip XXX"
    Public msg029 As String = "Il sistema ALI3612 richiede il file di backup del firmware del decoder"
    Public msg030 As String = "Problemi di lettura per il file dati XXX"
    ''' <summary>
    ''' msg031 is built from several concatenated literals and carries four placeholders. Each
    ''' placeholder is a distinct token, so one can be replaced without touching the others.
    ''' </summary>
    Public msg031 As String = "Il sistema XXX prevede un numero di massimo di YYY bouquet(gruppi) e di massimo ZZZ canali per bouquet." & _
        "{Il numero totale di canali ammesso è WWW." & "{{Permettere a eSettings+ di effettuare i tagli? {{(Saranno eliminati i canali e bouquet eccedenti i limiti secondo l'ordine di visualizzazione)"
    Public msg032 As String = "La struttura dei settings da convertire non presenta tutte le informazioni necessarie per la corretta codifica dei canali..." & _
        "{{Se si sceglie 'SI' (consigliato) il programma caricherà da internet i dati necessari (VideoPID,AudioPid,PCRPid ecc.)" & _
        "{{Se si sceglie 'NO' i settings creati potrebbero non permettere la corretta visionde dei canali"
    Public msg033 As String = "Esportazione dati effettuata"
    Public msg034 As String = "Formato file non corretto"
    Public msg035 As String = "Versione framework non compatibile - Installare Framework 3.5 o superiore"
    Public msg036 As String = "Importazione dati preferiti effettuata"
    Public msg037 As String = "E' disponibile una versione più recente con le seguenti modifiche :"
    Public msg038 As String = "Procedere all'aggiornamento ?"
    Public msg039 As String = "Problema di accesso al file da scaricare - Programma non aggiornato"
    Public msg040 As String = "Il programma è aggiornato all'ultima versione disponibile"
    Public msg041 As String = "Problema accesso Proxy - probabile user o password errata"
    Public msg042 As String = "Funzione non implementata"
    Public msg043 As String = "Per aggiungere o rimuovere profili : tasto destro del mouse nel riquadro Profili"
    Public msg044 As String = "Per aggiungere o rimuovere Satelliti/TP : tasto destro del mouse nel riquadro Satelliti"
    Public msg045 As String = "Impossibile aggiungere nuovo profilo : esiste già un profilo con nome 'XXX'"
    Public msg046 As String = "Il file non contiene dati canali"
    Public msg047 As String = "Configurazione salvata"
    Public msg048 As String = "Cancellare i satelliti selezionati?"
    Public msg049 As String = "Provider sconosciuto"
    ''' <summary>
    ''' msg050 carries three counts, XXX, YYY and ZZZ, in that order inside the text.
    ''' </summary>
    Public msg050 As String = "Operazione effettuata." & "{{Modificati XXX servizi " & "{Cancellati YYY servizi " & "{Aggiunti ZZZ servizi"
    Public msg051 As String = "Nessuna differenza tra file."
    Public msg052 As String = "Nessuna selezione effettuata"
    Public msg053 As String = "Funzione non disponibile per il sistema Enigma2"
    Public msg054 As String = "VLC Player non presente - Procedere all'installazione per utilizzare il player video."
    Public msg055 As String = "Cancellare il file?"
    Public msg056 As String = "estrazione file in corso"
    Public msg057 As String = "Nessun editor trovato per questa funzione."
    Public msg058 As String = "Nel file è presente anche la versione V.5"
    Public msg059 As String = "Nel file è presente anche la versione V.4"



#End Region

    ''' <summary>
    ''' Fills every lookup table, codif and wtb_Lingua, then empties both the w_tb_ and the tb_
    ''' lists. Calling it again therefore discards all loaded data, and it also fails at codif.Add,
    ''' as noted on codif.
    ''' </summary>
    Public Sub InizializzaDati()

        ' Many tables below start with code -1 paired with an empty text, which keeps a blank
        ' choice apart from the real codes that start at 0.
        wtb_TipoCanale = New tabellaDati() _
         {New tabellaDati("0", "TV"), New tabellaDati("1", "Radio"), New tabellaDati("2", "IPTV")}

        wtb_PuntiCardinali = New tabellaDati() _
         {New tabellaDati("0", "E"), New tabellaDati("1", "W")}

        wtb_TypeServizio = New tabellaDati() _
         {New tabellaDati("0", "SD"), New tabellaDati("1", "HD")}

        ' Codes "0" to "6" are the SettingType values Enigma2_V4 to ALi3516, in the same order.
        wtb_TipoSistema = New tabellaDati() _
         {New tabellaDati("0", "Enigma2 v.4"), New tabellaDati("1", "Enigma2 v.5"), New tabellaDati("2", "ALi3612"), New tabellaDati("3", "Spark"), New tabellaDati("4", "Spark2"), New tabellaDati("5", "Neutrino API4"), New tabellaDati("6", "ALi3516")}

        ' These codes run 0 to 14 in entry order, so here a code also equals the entry's position.
        ' That does not hold for tables such as wtb_LNB or wtb_E2_FEC.
        wtb_FEC = New tabellaDati() _
        {New tabellaDati("0", "AUTO"), New tabellaDati("1", "1/2"), New tabellaDati("2", "2/3"), New tabellaDati("3", "3/4"), New tabellaDati("4", "4/5"), New tabellaDati("5", "5/6"), New tabellaDati("6", "6/7"), _
         New tabellaDati("7", "7/8"), New tabellaDati("8", "8/9"), New tabellaDati("9", "1/4"), New tabellaDati("10", "1/3"), New tabellaDati("11", "2/5"), New tabellaDati("12", "3/5"), New tabellaDati("13", "9/10"), New tabellaDati("14", "NONE")}

        wtb_pol = New tabellaDati() _
         {New tabellaDati("0", "H"), New tabellaDati("1", "V"), New tabellaDati("2", "L"), New tabellaDati("3", "R"), New tabellaDati("0", "")}

        wtb_Inversion = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "OFF"), New tabellaDati("1", "ON"), New tabellaDati("2", "AUTO")}

        wtb_Modulazione = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "AUTO"), New tabellaDati("1", "QPSK"), New tabellaDati("2", "8PSK"), New tabellaDati("3", "16APSK"), _
         New tabellaDati("4", "32APSK"), New tabellaDati("5", "QAM16"), New tabellaDati("6", "QAM32"), New tabellaDati("7", "QAM64"), New tabellaDati("8", "QAM128"), New tabellaDati("9", "QAM256")}

        wtb_StandardTrasm = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "DVB-S"), New tabellaDati("1", "DVB-S2")}

        wtb_Pilot = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "OFF"), New tabellaDati("1", "ON"), New tabellaDati("2", "AUTO")}

        wtb_RollOff = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "35%"), New tabellaDati("1", "25%"), New tabellaDati("2", "20%"), New tabellaDati("3", "AUTO")}


        ' This table uses 0 rather than -1 for the blank entry and lists bandwidths from widest to
        ' narrowest: code 1 is 8mhz, code 4 is 5mhz and code 6 is AUTO.
        wtb_BandWidth = New tabellaDati() _
         {New tabellaDati("0", ""), New tabellaDati("1", "8mhz"), New tabellaDati("2", "7mhz"), New tabellaDati("3", "6mhz"), New tabellaDati("4", "5mhz"), New tabellaDati("5", "N.A."), New tabellaDati("6", "AUTO")}

        wtb_CodeRateHP = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "1/2"), New tabellaDati("1", "2/3"), New tabellaDati("2", "3/4"), New tabellaDati("3", "5/6"), New tabellaDati("4", "7/8"), _
         New tabellaDati("5", "AUTO"), New tabellaDati("6", "NONE"), New tabellaDati("7", "4/5"), New tabellaDati("8", "6/7"), New tabellaDati("9", "8/9")}

        wtb_CodeRateLP = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "1/2"), New tabellaDati("1", "2/3"), New tabellaDati("2", "3/4"), New tabellaDati("3", "5/6"), New tabellaDati("4", "7/8"), _
         New tabellaDati("5", "AUTO"), New tabellaDati("6", "NONE"), New tabellaDati("7", "4/5"), New tabellaDati("8", "6/7"), New tabellaDati("9", "8/9")}

        wtb_TrasmissionMode = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "2K"), New tabellaDati("1", "8K"), New tabellaDati("2", "NONE"), New tabellaDati("3", "AUTO")}

        wtb_GuardInterval = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "1/32"), New tabellaDati("1", "1/16"), New tabellaDati("2", "1/8"), New tabellaDati("3", "1/4"), New tabellaDati("4", "AUTO")}

        wtb_HierarchyInfo = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "NONE"), New tabellaDati("1", "1"), New tabellaDati("2", "2"), New tabellaDati("3", "4"), New tabellaDati("4", "AUTO")}

        wtb_TpFTAFlag = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "ALL"), New tabellaDati("1", "FTA only")}

        ' The codes are 0, 16 and 32, not 0, 1 and 2. A combo box index therefore cannot be stored
        ' as the code directly.
        wtb_LNB = New tabellaDati() _
         {New tabellaDati("0", "Standard"), New tabellaDati("16", "User"), New tabellaDati("32", "Universal")}

        wtb_TypeAudio = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "MPEG1"), New tabellaDati("1", "MPEG2"), New tabellaDati("2", "MPEG4"), New tabellaDati("3", "AC3"), New tabellaDati("4", "MP3"), New tabellaDati("5", "MP4"), New tabellaDati("6", "AAC"), New tabellaDati("7", "ADTS"), New tabellaDati("8", "PCM")}

        wtb_TypeVideo = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "MPEG1"), New tabellaDati("1", "MPEG2"), New tabellaDati("2", "MPEG4"), New tabellaDati("3", "H.264"), New tabellaDati("4", "H.263")}

        ' Codes run 0 to 44 in entry order, but texts repeat: VOL is at codes 1, 23, 29 and 32,
        ' and ARA at 13, 21 and 31. Text to code is therefore not one-to-one.
        ' wtb_ALi3612_AudioLanguage lists the same 45 texts in the same order, so entry i of each
        ' table has the same text. For example, ENG is code 28 here and the entry at index 28
        ' there.
        wtb_AudioLanguage = New tabellaDati() _
         {New tabellaDati("0", ""), New tabellaDati("1", "VOL"), New tabellaDati("2", "AUD"), New tabellaDati("3", "QAD"), New tabellaDati("4", "SSA"), New tabellaDati("5", "BUL"), New tabellaDati("6", "ROM"), New tabellaDati("7", "BEN"), New tabellaDati("8", "DAN"), New tabellaDati("9", "HUN"), _
        New tabellaDati("10", "FAR"), New tabellaDati("11", "KUR"), New tabellaDati("12", "NAR"), New tabellaDati("13", "ARA"), New tabellaDati("14", "TUR"), New tabellaDati("15", "DES"), New tabellaDati("16", "FAR"), New tabellaDati("17", "RUS"), New tabellaDati("18", "NED"), New tabellaDati("19", "NAT"), _
        New tabellaDati("20", "GER"), New tabellaDati("21", "ARA"), New tabellaDati("22", "FRA"), New tabellaDati("23", "VOL"), New tabellaDati("24", "URD"), New tabellaDati("25", "AZE"), New tabellaDati("26", "CZE"), New tabellaDati("27", "GRE"), New tabellaDati("28", "ENG"), New tabellaDati("29", "VOL"), _
        New tabellaDati("30", "SRP"), New tabellaDati("31", "ARA"), New tabellaDati("32", "VOL"), New tabellaDati("33", "SWE"), New tabellaDati("34", "POL"), New tabellaDati("35", "ROU"), New tabellaDati("36", "NNO"), New tabellaDati("37", "POR"), New tabellaDati("38", "ROM"), New tabellaDati("39", "ITA"), New tabellaDati("40", "SPA"), New tabellaDati("41", "NED"), New tabellaDati("42", "DUT"), New tabellaDati("43", "GRE"), _
        New tabellaDati("44", "JAP")}

        ' dati per E2

        wtb_E2_FEC = New tabellaDati() _
        {New tabellaDati("0", "AUTO"), New tabellaDati("1", "1/2"), New tabellaDati("2", "2/3"), New tabellaDati("3", "3/4"), New tabellaDati("8", "4/5"), New tabellaDati("4", "5/6"), New tabellaDati("5", "7/8"), _
         New tabellaDati("6", "8/9"), New tabellaDati("7", "3/5"), New tabellaDati("9", "9/10"), New tabellaDati("10", "6/7"), New tabellaDati("15", "NONE")}

        ' Unlike wtb_pol, this table has no extra empty entry, so a blank polarization has no E2
        ' code.
        wtb_E2_pol = New tabellaDati() _
         {New tabellaDati("0", "H"), New tabellaDati("1", "V"), New tabellaDati("2", "L"), New tabellaDati("3", "R")}

        wtb_E2_TipoCanale = New tabellaDati() _
          {New tabellaDati("0", "TV"), New tabellaDati("1", "Radio"), New tabellaDati("2", "Dati")}

        wtb_E2_Inversion = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "OFF"), New tabellaDati("1", "ON"), New tabellaDati("2", "AUTO")}

        wtb_E2_StandardTrasm = New tabellaDati() _
            {New tabellaDati("-1", ""), New tabellaDati("0", "DVB-S"), New tabellaDati("1", "DVB-S2"), New tabellaDati("2", "")}

        ' The E2 modulation order differs from the generic one: QAM16 is code 3 and 16APSK is code
        ' 4, while wtb_Modulazione has 16APSK at 3 and QAM16 at 5.
        wtb_E2_Modulazione = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "AUTO"), New tabellaDati("1", "QPSK"), New tabellaDati("2", "8PSK"), New tabellaDati("3", "QAM16"), New tabellaDati("4", "16APSK"), _
          New tabellaDati("5", "32APSK")}

        wtb_E2_RollOff = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "35%"), New tabellaDati("1", "25%"), New tabellaDati("2", "20%"), New tabellaDati("3", "AUTO")}


        wtb_E2_Pilot = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "OFF"), New tabellaDati("1", "ON"), New tabellaDati("2", "AUTO")}

        ' Here 8mhz is code 0, while in wtb_BandWidth it is code 1. A bandwidth must go through
        ' its text when moving between these tables.
        wtb_E2_BandWidth = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "8mhz"), New tabellaDati("1", "7mhz"), New tabellaDati("2", "6mhz"), New tabellaDati("3", "N.A.")}

        wtb_E2_CodeRateHP = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "1/2"), New tabellaDati("1", "2/3"), New tabellaDati("2", "3/4"), New tabellaDati("3", "5/6"), New tabellaDati("4", "7/8"), _
          New tabellaDati("5", "AUTO"), New tabellaDati("6", "NONE")}

        wtb_E2_CodeRateLP = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "1/2"), New tabellaDati("1", "2/3"), New tabellaDati("2", "3/4"), New tabellaDati("3", "5/6"), New tabellaDati("4", "7/8"), _
          New tabellaDati("5", "AUTO"), New tabellaDati("6", "NONE")}

        wtb_E2_TrasmissionMode = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "2K"), New tabellaDati("1", "8K"), New tabellaDati("2", "NONE")}

        wtb_E2_GuardInterval = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "1/32"), New tabellaDati("1", "1/16"), New tabellaDati("2", "1/8"), New tabellaDati("3", "1/4"), New tabellaDati("4", "AUTO")}

        wtb_E2_HierarchyInfo = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "NONE"), New tabellaDati("1", "1"), New tabellaDati("2", "2"), New tabellaDati("3", "4"), New tabellaDati("4", "AUTO")}

        ' Texts repeat, with VC1 at codes 4 and 5 and MPEG2 at codes 0 and 6. Several codes
        ' therefore show the same text.
        wtb_E2_TypeVideo = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "MPEG2"), New tabellaDati("1", "H.264"), New tabellaDati("2", "MPEG1"), New tabellaDati("3", "MPEG4"), New tabellaDati("4", "VC1"), New tabellaDati("5", "VC1"), New tabellaDati("6", "MPEG2")}

        wtb_E2_TPFTAFlag = New tabellaDati() _
         {New tabellaDati("-1", ""), New tabellaDati("0", "ALL"), New tabellaDati("1", "FTA only")}


        ' dati per Neutrino

        wtb_NeutrinoHD_pol = New tabellaDati() _
         {New tabellaDati("0", "H"), New tabellaDati("1", "V"), New tabellaDati("2", "L"), New tabellaDati("3", "R"), New tabellaDati("0", "")}

        ' Codes 0 to 28 form three blocks, and each block starts again from AUTO or 1/2. A text
        ' such as 3/4 therefore has three codes: 3, 12 and 21.
        wtb_NeutrinoHD_FEC = New tabellaDati() _
              {New tabellaDati("0", "AUTO"), New tabellaDati("1", "1/2"), New tabellaDati("2", "2/3"), New tabellaDati("3", "3/4"), New tabellaDati("4", "5/6"), New tabellaDati("5", "7/8"), New tabellaDati("6", "8/9"), New tabellaDati("7", "3/5"), New tabellaDati("8", "4/5"), New tabellaDati("9", "AUTO"), New tabellaDati("10", "1/2"), New tabellaDati("11", "2/3"), New tabellaDati("12", "3/4"), New tabellaDati("13", "5/6"), New tabellaDati("14", "7/8"), New tabellaDati("15", "8/9"), New tabellaDati("16", "3/5"), New tabellaDati("17", "4/5"), New tabellaDati("18", "9/10"), New tabellaDati("19", "1/2"), New tabellaDati("20", "2/3"), New tabellaDati("21", "3/4"), New tabellaDati("22", "5/6"), New tabellaDati("23", "7/8"), New tabellaDati("24", "8/9"), New tabellaDati("25", "3/7"), New tabellaDati("26", "4/5"), New tabellaDati("27", "9/10"), New tabellaDati("28", "AUTO")}

        wtb_NeutrinoHD_Inversion = New tabellaDati() _
              {New tabellaDati("0", "OFF"), New tabellaDati("1", "ON"), New tabellaDati("2", "AUTO")}

        ' Codes 2 and 3 are absent: DVB-T is code 4. Taking a code as an index into this array
        ' would be wrong.
        wtb_NeutrinoHD_StandardTrasm = New tabellaDati() _
                     {New tabellaDati("0", "DVB-S"), New tabellaDati("1", "DVB-S2"), New tabellaDati("4", "DVB-T")}

        ' 8PSK is code 9 and codes 7 and 8 are absent, so the last entry sits at index 7.
        wtb_NeutrinoHD_Modulazione = New tabellaDati() _
                     {New tabellaDati("0", "QPSK"), New tabellaDati("1", "QAM16"), New tabellaDati("2", "QAM32"), New tabellaDati("3", "QAM64"), New tabellaDati("4", "QAM128"), New tabellaDati("5", "QAM256"), New tabellaDati("6", "AUTO"), New tabellaDati("9", "8PSK")}


        wtb_NeutrinoHD_BandWidth = New tabellaDati() _
                     {New tabellaDati("0", "8mhz"), New tabellaDati("1", "7mhz"), New tabellaDati("2", "6mhz"), New tabellaDati("3", "AUTO")}

        wtb_NeutrinoHD_CodeRateHP = New tabellaDati() _
              {New tabellaDati("0", "NONE"), New tabellaDati("1", "1/2"), New tabellaDati("2", "2/3"), New tabellaDati("3", "3/4"), New tabellaDati("4", "4/5"), New tabellaDati("5", "5/6"), New tabellaDati("6", "6/7"), New tabellaDati("7", "7/8"), New tabellaDati("8", "8/9"), New tabellaDati("9", "AUTO")}

        wtb_NeutrinoHD_CodeRateLP = New tabellaDati() _
              {New tabellaDati("0", "NONE"), New tabellaDati("1", "1/2"), New tabellaDati("2", "2/3"), New tabellaDati("3", "3/4"), New tabellaDati("4", "4/5"), New tabellaDati("5", "5/6"), New tabellaDati("6", "6/7"), New tabellaDati("7", "7/8"), New tabellaDati("8", "8/9"), New tabellaDati("9", "AUTO")}

        wtb_NeutrinoHD_TrasmissionMode = New tabellaDati() _
        {New tabellaDati("0", "2K"), New tabellaDati("1", "8K"), New tabellaDati("2", "AUTO"), New tabellaDati("2", "NONE")}

        wtb_NeutrinoHD_GuardInterval = New tabellaDati() _
        {New tabellaDati("0", "1/32"), New tabellaDati("1", "1/16"), New tabellaDati("2", "1/8"), New tabellaDati("3", "1/4"), New tabellaDati("4", "AUTO")}

        wtb_NeutrinoHD_HierarchyInfo = New tabellaDati() _
        {New tabellaDati("0", "NONE"), New tabellaDati("1", "1"), New tabellaDati("2", "2"), New tabellaDati("3", "4"), New tabellaDati("4", "AUTO")}

        ' dati per ALi
        wtb_ALi3612_pol = New tabellaDati() _
         {New tabellaDati("0", "H"), New tabellaDati("1", "V"), New tabellaDati("2", "L"), New tabellaDati("3", "R")}

        ' This table holds the same codes and texts as wtb_LNB, but it is a separate array, so
        ' changing one does not change the other.
        wtb_ALi3612_LNB = New tabellaDati() {New tabellaDati("0", "Standard"), New tabellaDati("16", "User"), New tabellaDati("32", "Universal")}


        ' Texts repeat, with 2/3 at codes 1 and 5, 3/4 at 2 and 6, and 5/6 at 3 and 8. A search by
        ' text finds only one of each pair.
        wtb_ALi3612_FEC = New tabellaDati() _
              {New tabellaDati("0", "AUTO"), New tabellaDati("1", "2/3"), New tabellaDati("2", "3/4"), New tabellaDati("3", "5/6"), New tabellaDati("4", "7/8"), New tabellaDati("5", "2/3"), New tabellaDati("6", "3/4"), New tabellaDati("7", "4/5"), New tabellaDati("8", "5/6"), New tabellaDati("9", "8/9"), New tabellaDati("10", "9/10")}

        ' Codes 1 to 4 are absent; each remaining code is the bandwidth number shown in its text.
        wtb_ALi3612_BandWidth = New tabellaDati() _
              {New tabellaDati("0", ""), New tabellaDati("5", "5mhz"), New tabellaDati("6", "6mhz"), New tabellaDati("7", "7mhz"), New tabellaDati("8", "8mhz")}

        wtb_ALi3612_TypeAudio = New tabellaDati() _
         {New tabellaDati("0", "MPEG2"), New tabellaDati("1", "AC3"), New tabellaDati("2", "AAC"), New tabellaDati("3", "ADTS")}


        ' The entries are aligned one to one with wtb_AudioLanguage. Moving a language from the
        ' generic table to this one means taking the entry at the same index, not copying the
        ' code.
        wtb_ALi3612_AudioLanguage = New tabellaDati() _
         {New tabellaDati("0", ""), New tabellaDati("12", "VOL"), New tabellaDati("773", "AUD"), New tabellaDati("896", "QAD"), New tabellaDati("1184", "SSA"), New tabellaDati("2829", "BUL"), _
         New tabellaDati("3213", "ROM"), New tabellaDati("3337", "BEN"), New tabellaDati("3352", "DAN"), New tabellaDati("3389", "HUN"), New tabellaDati("4392", "FAR"), New tabellaDati("4437", "KUR"), New tabellaDati("4456", "NAR"), New tabellaDati("4473", "ARA"), New tabellaDati("4509", "TUR"), New tabellaDati("4633", "DES"), New tabellaDati("4648", "FAR"), New tabellaDati("4749", "RUS"), _
         New tabellaDati("4893", "NED"), New tabellaDati("4968", "NAT"), New tabellaDati("5145", "GER"), New tabellaDati("16388", "ARA"), New tabellaDati("16428", "FRA"), New tabellaDati("17315", "VOL"), New tabellaDati("17316", "URD"), New tabellaDati("17414", "AZE"), New tabellaDati("17430", "CZE"), New tabellaDati("17460", "GRE"), New tabellaDati("17955", "ENG"), New tabellaDati("18036", "VOL"), New tabellaDati("20372", "SRP"), New tabellaDati("20737", "ARA"), New tabellaDati("22644", "VOL"), New tabellaDati("33941", "SWE"), _
         New tabellaDati("35707", "POL"), New tabellaDati("36235", "ROU"), New tabellaDati("37227", "NNO"), New tabellaDati("37243", "POR"), New tabellaDati("38027", "ROM"), New tabellaDati("49220", "ITA"), New tabellaDati("49299", "SPA"), New tabellaDati("50026", "NED"), New tabellaDati("51060", "DUT"), New tabellaDati("52002", "GRE"), New tabellaDati("52555", "JAP")}


        ' dati per Spark
        wtb_Spark_FEC = New tabellaDati() _
              {New tabellaDati("AUTO", "AUTO"), New tabellaDati("1/2", "1/2"), New tabellaDati("2/3", "2/3"), New tabellaDati("3/4", "3/4"), New tabellaDati("4/5", "4/5"), New tabellaDati("5/6", "5/6"), New tabellaDati("6/7", "6/7"), New tabellaDati("7/8", "7/8"), New tabellaDati("8/9", "8/9"), New tabellaDati("1/4", "1/4"), New tabellaDati("1/3", "1/3"), New tabellaDati("2/5", "2/5"), New tabellaDati("3/5", "3/5"), New tabellaDati("9/10", "9/10")}

        ' "7MHZ" and "8MHZ" are exactly the texts that Banda_DTT returns, so its result can be
        ' looked up here directly.
        wtb_Spark_BandWidth = New tabellaDati() _
              {New tabellaDati("", ""), New tabellaDati("7MHZ", "7mhz"), New tabellaDati("8MHZ", "8mhz")}

        wtb_Spark_Modulazione = New tabellaDati() _
                      {New tabellaDati("-1", ""), New tabellaDati("AUTO", "AUTO"), New tabellaDati("QPSK", "QPSK"), New tabellaDati("8PSK", "8PSK")}

        ' "NULL" is the code for no video type and shows as an empty text.
        wtb_Spark_TypeVideo = New tabellaDati() _
                      {New tabellaDati("NULL", ""), New tabellaDati("MPEG1_VIDEO", "MPEG1"), New tabellaDati("MPEG2_VIDEO", "MPEG2"), New tabellaDati("MPEG4_VIDEO", "MPEG4"), New tabellaDati("H264", "H.264")}

        ' Most codes map to an empty text, so showing a value loses which of them it was. "NULL"
        ' and "HEAAC" each appear twice.
        wtb_Spark_TypeAudio = New tabellaDati() _
               {New tabellaDati("NULL", ""), New tabellaDati("MPEG1 LAYER I", "MPEG1"), New tabellaDati("MPEG1 LAYER II", "MPEG2"), New tabellaDati("MP4_AUDIO", "MP4"), New tabellaDati("PES_TTX", ""), New tabellaDati("PES_SUBTITLE", ""), New tabellaDati("PCR", ""), New tabellaDati("AC3", "AC3"), New tabellaDati("MPEG4", "MPEG4"), New tabellaDati("PART II", ""), New tabellaDati("VC1", ""), New tabellaDati("AAC", ""), New tabellaDati("HEAAC", ""), New tabellaDati("WMA", ""), New tabellaDati("DDPLUS", ""), New tabellaDati("DTS", ""), New tabellaDati("MMV", ""), New tabellaDati("MMA", ""), New tabellaDati("AVS", ""), New tabellaDati("MP1A_AD", ""), New tabellaDati("MP2A_AD", ""), New tabellaDati("AC3_AD", "AC3"), New tabellaDati("HEAAC", ""), New tabellaDati("LPCM", ""), New tabellaDati("MP1A_AUX", ""), New tabellaDati("MP2A_AUX", ""), New tabellaDati("MP4A_AUX", ""), New tabellaDati("AC3_AUX", "AC3"), New tabellaDati("AAC_AUX", "AAC"), New tabellaDati("HEAAC_AUX", ""), New tabellaDati("WMA_AUX", ""), New tabellaDati("DDPLUS_AUX", ""), New tabellaDati("DTS_AUX", ""), New tabellaDati("LPCM_AUX", ""), New tabellaDati("NULL", "")}


        '\output	    \input
        wtb_Spark_TIDNID = New tabellaDati() _
        {New tabellaDati("184500", "318,1"), New tabellaDati("474000", "8572,5815"), New tabellaDati("482000", "318,1"), New tabellaDati("490000", "318,1"), New tabellaDati("498000", "8572,5117"), New tabellaDati("506000", "8572,263"), New tabellaDati("514000", "318,4"), New tabellaDati("522000", "20684,33728"), New tabellaDati("530000", "20684,33728"), New tabellaDati("538000", "8572,12399"), _
        New tabellaDati("546000", "318,2"), New tabellaDati("554000", "328,10235"), New tabellaDati("562000", "8572,5032"), New tabellaDati("570000", "8572,31002"), New tabellaDati("578000", "8572,8876"), New tabellaDati("586000", "8572,33777"), New tabellaDati("594000", "272,905"), New tabellaDati("602000", "272,810"), New tabellaDati("610000", "272,930"), New tabellaDati("618000", "8572,5100"), _
        New tabellaDati("626000", "318,5"), New tabellaDati("634000", "8572,4127"), New tabellaDati("642000", "8572,8989"), New tabellaDati("650000", "8572,32864"), New tabellaDati("658000", "8572,31000"), New tabellaDati("666000", "8572,5927"), New tabellaDati("674000", "0,0"), New tabellaDati("682000", "29,516"), New tabellaDati("690000", "29,512"), New tabellaDati("698000", "272,940"), _
        New tabellaDati("706000", "272,900"), New tabellaDati("714000", "8572,4646"), New tabellaDati("722000", "272,901"), New tabellaDati("730000", "8572,18384"), New tabellaDati("738000", "8572,32864"), New tabellaDati("746000", "29,514"), New tabellaDati("754000", "272,950"), New tabellaDati("762000", "8572,57"), New tabellaDati("770000", "0,0"), New tabellaDati("778000", "8572,5120")}



        ' dati tabella codifiche
        codif.Add("Irdeto", "0x0600")
        ' The codes are kept as text, not numbers. TraduciCodifche joins them with commas exactly
        ' as written here.
        codif.Add("Conax", "0x0B00")
        codif.Add("Mediaguard", "0x0100")
        codif.Add("Nagravision", "0x1800")
        codif.Add("Cryptworks", "0x0D00")
        codif.Add("Videoguard", "0x0900")
        codif.Add("BISS", "0x2600")
        codif.Add("Power VU", "0x0E00")
        codif.Add("Betacrypt", "0x1700")
        codif.Add("Viaccess", "0x0500")

        ' dati x lingue
        Dim s_dirApp As New DirectoryInfo(Application.StartupPath)
        ' Only the top folder is searched, and GetFiles gives no guaranteed order. The index given
        ' to each language can therefore differ between machines.
        Dim files As FileInfo() = s_dirApp.GetFiles("*.lng", SearchOption.TopDirectoryOnly)

        ' One slot per file. When no .lng file exists, the upper bound is -1 and the array is
        ' empty, not Nothing.
        ReDim wtb_Lingua(files.Count - 1)
        Dim c As Integer = 0
        For Each file As FileInfo In files
            ' The code is the running index as text, and the text is the file name without its
            ' four-character ".lng" suffix. For example, "Italiano.lng" found first becomes code
            ' "0" with text "Italiano", the form that CercaTraduzione takes as Lingua.
            wtb_Lingua(c) = New [tabellaDati](c.ToString(), Left(file.Name, file.Name.Length - 4))
            c += 1
        Next
        ' On return both sets are empty: the w_tb_ lists first, then the tb_ lists.
        PulisciTabelleBuffer()
        PulisciTabelleServizio()

    End Sub

    ''' <summary>
    ''' Empties the w_tb_ lists of every system, including the module's three general ones. No tb_
    ''' list is touched.
    ''' </summary>
    Public Sub PulisciTabelleBuffer()

        w_tb_E2_Satelliti.Clear()
        w_tb_E2_Trasponder.Clear()
        w_tb_E2_preferiti.Clear()
        w_tb_E2_Service.Clear()


        w_tb_ALi3612_Ch.Clear()
        w_tb_ALi3612_Fav.Clear()
        w_tb_ALi3612_Grup.Clear()
        w_tb_ALi3612_Sat.Clear()
        w_tb_ALi3612_Tp.Clear()

        w_tb_spark_Ch.Clear()
        w_tb_spark_Fav.Clear()
        w_tb_spark_sat.Clear()
        w_tb_spark_Tp.Clear()

        w_tb_NeutrinoHD_Bouquets.Clear()
        w_tb_NeutrinoHD_Satellites.Clear()
        w_tb_NeutrinoHD_Services.Clear()
        w_tb_NeutrinoHD_uBouquets.Clear()
        w_tb_NeutrinoHD_webtv.Clear()

        w_tb_ListaCanaliGenerali.Clear()
        w_tb_ListaPreferiti.Clear()
        w_tb_ListaSatelliti.Clear()
    End Sub
    ''' <summary>
    ''' Empties the tb_ lists of every system and the module's three general ones, leaving the w_tb_
    ''' lists and tb_Profili as they are.
    ''' </summary>
    Public Sub PulisciTabelleServizio()
        tb_E2_Satelliti.Clear()
        tb_E2_Trasponder.Clear()
        tb_E2_Preferiti.Clear()
        tb_E2_Service.Clear()


        tb_ALi3612_Ch.Clear()
        tb_ALi3612_Fav.Clear()
        tb_ALi3612_Grup.Clear()
        tb_ALi3612_sat.Clear()
        tb_ALi3612_Tp.Clear()

        tb_spark_Ch.Clear()
        tb_spark_Fav.Clear()
        tb_spark_sat.Clear()
        tb_spark_Tp.Clear()

        tb_NeutrinoHD_Bouquets.Clear()
        tb_NeutrinoHD_Satellites.Clear()
        tb_NeutrinoHD_Services.Clear()
        tb_NeutrinoHD_uBouquets.Clear()
        tb_NeutrinoHD_webtv.Clear()


        tb_ListaCanaliGenerali.Clear()
        tb_ListaPreferiti.Clear()
        tb_ListaSatelliti.Clear()
    End Sub
    ''' <summary>
    ''' Deletes system files from the folder named by wPath, choosing the name patterns by cartella.
    ''' The values tested are 0, 3, 4, 5 and 7, the SettingType codes of Enigma2_V4, Spark, Spark2,
    ''' NeutrinoAPI4 and AzBox. Any other value deletes nothing. Subfolders are never entered. A
    ''' failing Delete, for example on a locked file, throws to the caller and leaves the remaining
    ''' files in place.
    ''' </summary>
    Public Sub PulisciCartellaDestinazione(path As String, cartella As Integer)
        If Directory.Exists(wPath) Then
            Dim dir As New DirectoryInfo(wPath)
            ' Viene fatta una lista di tutti i files nella directory prescelta
            For Each file As FileInfo In dir.GetFiles()
                ' The name is lowercased once, so the tests ignore case: "Lamedb" and "LAMEDB5"
                ' both match the "lamedb" prefix.
                Dim filename As String = file.Name.ToLower
                If cartella = 0 Then
                    ' Only satellites.xml is matched by full name; the rest are prefixes, so
                    ' "services.bak" or "userbouquet.tv" are deleted too.
                    If filename = "satellites.xml" OrElse filename.StartsWith("lamedb") OrElse filename.StartsWith("whitelist") OrElse filename.StartsWith("blacklist") OrElse filename.StartsWith("userbouquet.") OrElse filename.StartsWith("services.") OrElse filename.StartsWith("bouquets.") OrElse filename.StartsWith("ubouquet.") OrElse filename.StartsWith("bouquets.") Then
                        file.Delete()
                    End If
                End If
                If cartella = 7 Then
                    If filename.StartsWith("antenna_list.") OrElse filename.StartsWith("dvbs.") OrElse filename.StartsWith("dvbta.") OrElse filename.StartsWith("all_channel.") Then
                        file.Delete()
                    End If
                End If
                ' Spark and Spark2 share one set of patterns, so both codes clean the same files.
                If cartella = 3 Or cartella = 4 Then
                    If filename = "sat.xml" OrElse filename.StartsWith("tv_prog.") OrElse filename.StartsWith("tv_fav") OrElse filename.StartsWith("sat_t.") OrElse filename.StartsWith("radio_prog.") OrElse filename.StartsWith("radio_fav.") Then
                        file.Delete()
                    End If
                End If
                If cartella = 5 Then

                    ' "ubouquets" has no dot, so any file whose name merely starts with those
                    ' letters goes too.
                    If filename = "satellites.xml" OrElse filename.StartsWith("bouquets.") OrElse filename.StartsWith("ubouquets") OrElse filename.StartsWith("terrestrial") OrElse filename.StartsWith("webtv") OrElse filename.StartsWith("services.") Then
                        file.Delete()
                    End If
                End If
            Next
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Looks up one term in "&lt;Lingua&gt;.lng" and reloads that file on every call. The file is
    ''' read from Application.StartupPath, the folder InizializzaDati scans. A load failure
    ''' propagates to the caller.
    ''' </summary>
    Public Function CercaTraduzione(Termine As String, Lingua As String)

        ' ritorno has no type, so the function returns an Object holding a String.
        Dim ritorno
        Dim xmlDocument As XmlDocument

        xmlDocument = New XmlDocument()
        ' With no resolver, a DTD or external entity named inside the .lng file is not fetched.
        xmlDocument.XmlResolver = Nothing
        ritorno = ""
        ' Load throws for a missing or malformed file, and nothing here catches it.
        xmlDocument.Load(IO.Path.Combine(Application.StartupPath, Lingua & ".lng"))
        Dim nodo As XmlNode
        If xmlDocument Is Nothing Then
            nodo = Nothing
        Else
            ' The term is placed between double quotes in the XPath text, so a term containing a
            ' double quote makes the expression invalid and SelectSingleNode throws. When several
            ' translation elements share the name, the first in document order wins.
            nodo = xmlDocument.SelectSingleNode("//translation [@name=""" & Termine & """]")

            If Not (nodo Is Nothing) Then
                ritorno = nodo.InnerText
            Else
                ' A missing term returns the term and language joined by a hyphen. For example,
                ' ("Salva", "English") gives "Salva-English", which shows on screen as
                ' untranslated.
                ritorno = Termine & "-" & Lingua
            End If
        End If

        xmlDocument = Nothing
        Return ritorno

    End Function
#Region "serializza in XML"

    ''' <summary>
    ''' Writes obj as UTF-8 XML to XmlFilePath, replacing any existing file. The serializer type
    ''' comes from classe, not from obj. It returns True on success; any failure is rethrown as a
    ''' plain Exception, so False is never returned.
    ''' </summary>
    Public Function SerializzaXML(ByVal obj As Object, ByVal XmlFilePath As String, classe As String) As Boolean


        'Xml string
        Dim xml As String = ""

        Try
            Dim xs As XmlSerializer
            ' The comparison is on lowercase text, so "ImportDati" and "importdati" both choose
            ' List(Of importDati). Any other text chooses List(Of rec_setting), and obj must then
            ' be of the chosen type or Serialize throws.
            If classe.ToLower = "importdati" Then
                xs = New XmlSerializer(GetType(List(Of importDati)))
            Else
                xs = New XmlSerializer(GetType(List(Of rec_setting)))
            End If

            'Set the memory stream to save content so as to convert into string
            Dim ms As New MemoryStream()
            'used to convert string to UTF8 encoded
            Dim xtw As XmlTextWriter = New XmlTextWriter(ms, System.Text.Encoding.UTF8)
            'allow namespaces into xml if any!!
            xtw.Namespaces = True
            'Serialize elements in the object 
            xs.Serialize(xtw, obj)
            ' Closing the writer flushes the stream, so the buffer read below holds the whole
            ' document.
            xtw.Close()
            ms.Close()

            'Get the xml content in string format
            xml = System.Text.Encoding.UTF8.GetString(ms.GetBuffer())

            'Get only the xml (remove all other extra characters prior to the xml start element) 
            'Do not remove this text.substring portion of code, otherwise the xml data will not be properly formatted and be distorted
            xml = xml.Substring(xml.IndexOf(Convert.ToChar(60)))
            'Get only the xml string from the start element to end element - remove the extra unwanted characters after the end element
            'Do not remove the ">" in both of the following lines of code, otherwise the xml data will not be properly formatted and be distorted
            xml = xml.Substring(0, xml.LastIndexOf(Convert.ToChar(62)) + 1)
            'Save the UTF8 encoded xml data from string to file
            My.Computer.FileSystem.WriteAllText(XmlFilePath, xml, False)
        Catch ex As Exception
            'Handle Exception Code  
            Throw New Exception("Error calling ToXML. " & ex.GetBaseException().ToString())
        End Try
        Return True
    End Function
#End Region
#Region "deserializza da XML"

    ''' <summary>
    ''' Reads a List(Of importDati) or, for any other struttura, a List(Of rec_setting) from
    ''' RemotePath, which may be a file path or a URL. The return type is Object. Every failure,
    ''' including a missing registry key, an unreachable path or XML of the wrong shape, is
    ''' swallowed, and the empty list created first is returned. An empty result therefore does not
    ''' tell the caller whether the load failed.
    ''' </summary>
    Public Function deserializeXML(ByVal RemotePath As String, struttura As String)


        If struttura.ToLower = "importdati" Then
            Dim xmlSetting As New List(Of importDati)


            Try
                'settaggio per utilizzo sserver Proxy...
                Dim Urlkey As Microsoft.Win32.RegistryKey
                ' If the eSettings+ key does not exist, Urlkey is Nothing and the GetValue below
                ' throws inside the Try, so the method returns the empty list. InizializzaRegistro
                ' should have run first.
                Urlkey = Registry.CurrentUser.OpenSubKey("eSettings+", True)

                Dim settings As New XmlReaderSettings()
                ' InizializzaRegistro stores the Boolean as the text "True" or "False". Under late
                ' binding the comparison converts it back to Boolean.
                If Urlkey.GetValue("Proxy") = True Then
                    Dim resolver As New XmlUrlResolver()
                    resolver.Proxy = myProxy
                    settings.XmlResolver = resolver
                Else
                    settings.XmlResolver = Nothing
                End If

                ' The serializer runs inside Using, so the reader is disposed even when
                ' Deserialize throws.
                Using reader As XmlReader = XmlReader.Create(RemotePath, settings)
                    Dim serializerRemote As New XmlSerializer(GetType(List(Of importDati)))
                    xmlSetting = CType(serializerRemote.Deserialize(reader), List(Of importDati))
                    reader.Close()
                End Using
            Catch
            End Try


            deserializeXML = xmlSetting
        Else

            ' This branch repeats the first one with rec_setting, so a change to the proxy or
            ' reader logic must be made in both.
            Dim xmlSetting As New List(Of rec_setting)

            Try
                'settaggio per utilizzo server Proxy...
                Dim Urlkey As Microsoft.Win32.RegistryKey
                Urlkey = Registry.CurrentUser.OpenSubKey("eSettings+", True)

                Dim settings As New XmlReaderSettings()
                If Urlkey.GetValue("Proxy") = True Then
                    Dim resolver As New XmlUrlResolver()
                    resolver.Proxy = myProxy
                    settings.XmlResolver = resolver
                Else
                    settings.XmlResolver = Nothing
                End If

                Using reader As XmlReader = XmlReader.Create(RemotePath, settings)
                    Dim serializerRemote As New XmlSerializer(GetType(List(Of rec_setting)))
                    xmlSetting = CType(serializerRemote.Deserialize(reader), List(Of rec_setting))
                    reader.Close()
                End Using
            Catch
            End Try


            deserializeXML = xmlSetting
        End If
    End Function

#End Region
    ''' <summary>
    ''' Creates the eSettings+ key if the caller passes Nothing, then writes a default for every
    ''' missing value, both at the top level and in each profile subkey. Existing values are kept,
    ''' except that non-numeric port and settings values are reset. It returns True when all writes
    ''' succeed and False on any exception, possibly after some values were already written.
    ''' </summary>
    Public Function InizializzaRegistro(ByRef registroKey As RegistryKey) As Boolean

        Try

            Dim defaultKey As Microsoft.Win32.RegistryKey

            If registroKey Is Nothing Then
                ' registroKey is ByRef, so the caller's variable receives the key that was
                ' created. CreateSubKey also opens the key when it already exists.
                registroKey = Registry.CurrentUser.CreateSubKey("eSettings+")
            End If
            If registroKey.GetValue("Default") Is Nothing Then
                registroKey.SetValue("Default", "Default")
            End If

            If registroKey.GetValue("Lingua") Is Nothing Then
                registroKey.SetValue("Lingua", "Italiano")
            End If
            If registroKey.GetValue("numerapreferiti") Is Nothing Then
                ' SetValue stores a Boolean as the text "False", which is what deserializeXML
                ' compares against.
                registroKey.SetValue("numerapreferiti", False)
            End If

            If registroKey.GetValue("filepath") Is Nothing Then
                registroKey.SetValue("filepath", "C:\")
            End If

            If registroKey.GetValue("Info") Is Nothing Then
                registroKey.SetValue("Info", "OFF")
            End If

            If registroKey.GetValue("Proxy") Is Nothing Then
                registroKey.SetValue("Proxy", False)
            End If

            If registroKey.GetValue("urlProxy") Is Nothing Then
                registroKey.SetValue("urlProxy", "")
            End If

            If registroKey.GetValue("portProxy") Is Nothing Then
                ' CInt(0000) is simply 0.
                registroKey.SetValue("portProxy", CInt(0000))
            End If
            ' A value present but not numeric, such as "abc", is replaced with 0, while "8080" is
            ' kept.
            If Not IsNumeric(registroKey.GetValue("portProxy")) Then
                registroKey.SetValue("portProxy", CInt(0000))
            End If
            If registroKey.GetValue("userProxy") Is Nothing Then
                registroKey.SetValue("userProxy", "")
            End If

            If registroKey.GetValue("passwordProxy") Is Nothing Then
                registroKey.SetValue("passwordProxy", "")
            End If

            If registroKey.GetValue("disponibile") Is Nothing Then
                registroKey.SetValue("disponibile", "")
            End If


            If registroKey.GetValue("FTP_Proxy") Is Nothing Then
                registroKey.SetValue("FTP_Proxy", False)
            End If

            If registroKey.GetValue("FTP_urlProxy") Is Nothing Then
                registroKey.SetValue("FTP_urlProxy", "")
            End If

            If registroKey.GetValue("FTP_portProxy") Is Nothing Then
                ' Unlike portProxy, FTP_portProxy defaults to an empty string and gets no numeric
                ' check.
                registroKey.SetValue("FTP_portProxy", "")
            End If

            If registroKey.GetValue("FTP_userProxy") Is Nothing Then
                registroKey.SetValue("FTP_userProxy", "")
            End If

            If registroKey.GetValue("FTP_passwordProxy") Is Nothing Then
                registroKey.SetValue("FTP_passwordProxy", "")
            End If

            If registroKey.GetValue("FTP_pathEditor") Is Nothing Then
                registroKey.SetValue("FTP_pathEditor", "")
            End If

            ' Guarantees at least one profile subkey, so the loop below always has something to
            ' fill.
            If registroKey.GetSubKeyNames().Length = 0 Then
                registroKey.CreateSubKey("Default")
            End If

            For Each sottochiave As String In registroKey.GetSubKeyNames()

                ' The subkey is opened read-only for the checks and a second time, writable,
                ' through CreateSubKey for the writes. Both handles are closed at the end of each
                ' pass.
                defaultKey = registroKey.OpenSubKey(sottochiave)
                Dim newKey = registroKey.CreateSubKey(sottochiave)
                If defaultKey.GetValue("User") Is Nothing Then
                    newKey.SetValue("User", "root")
                End If

                If defaultKey.GetValue("Password") Is Nothing Then
                    newKey.SetValue("Password", "root")
                End If

                If defaultKey.GetValue("Indirizzo") Is Nothing Then
                    newKey.SetValue("Indirizzo", "0.0.0.0")
                End If


                If defaultKey.GetValue("PortaTelnet") Is Nothing Then
                    newKey.SetValue("PortaTelnet", CInt(23))
                End If
                ' A PortaTelnet present but not numeric, such as "abc", is replaced with 23. After
                ' the write above, a missing value reads back as 23 and passes this test.
                If Not IsNumeric(defaultKey.GetValue("PortaTelnet")) Then
                    newKey.SetValue("PortaTelnet", CInt(23))
                End If
                If defaultKey.GetValue("PortaFTP") Is Nothing Then
                    newKey.SetValue("PortaFTP", CInt(21))
                End If
                If Not IsNumeric(defaultKey.GetValue("PortaFTP")) Then
                    newKey.SetValue("PortaFTP", CInt(21))
                End If

                If defaultKey.GetValue("FTPPassivo") Is Nothing Then
                    newKey.SetValue("FTPPassivo", True)
                End If

                If defaultKey.GetValue("portaStreaming") Is Nothing Then
                    newKey.SetValue("portaStreaming", CInt(8001))
                End If

                If defaultKey.GetValue("portaHTTP") Is Nothing Then
                    newKey.SetValue("portaHTTP", CInt(80))
                End If


                If defaultKey.GetValue("Dir1") Is Nothing Then
                    newKey.SetValue("Dir1", "/etc/tuxbox/")
                End If


                If defaultKey.GetValue("Dir2") Is Nothing Then
                    newKey.SetValue("Dir2", "/etc/enigma2/")
                End If

                If defaultKey.GetValue("impostDecoder") Is Nothing Then
                    newKey.SetValue("impostDecoder", "")
                End If

                If defaultKey.GetValue("Settings") Is Nothing Then
                    newKey.SetValue("Settings", CInt(0))
                End If
                ' Settings and CodSettings get the same treatment, with 0 as the fallback for both
                ' a missing and a non-numeric value.
                If Not IsNumeric(defaultKey.GetValue("Settings")) Then
                    newKey.SetValue("Settings", CInt(0))
                End If
                If defaultKey.GetValue("CodSettings") Is Nothing Then
                    newKey.SetValue("CodSettings", CInt(0))
                End If
                If Not IsNumeric(defaultKey.GetValue("CodSettings")) Then
                    newKey.SetValue("CodSettings", CInt(0))
                End If
                newKey.Close()
                defaultKey.Close()

            Next
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
   
    ''' <summary>
    ''' Picks the Spark bandwidth text from a frequency. Below 320000 it returns "7MHZ", otherwise
    ''' "8MHZ": 184500 gives "7MHZ" and 474000 gives "8MHZ".
    ''' </summary>
    Public Function Banda_DTT(ByVal frequenza As Long) As String

        If frequenza < 320000 Then
            Banda_DTT = "7MHZ"
        Else
            Banda_DTT = "8MHZ"
        End If

    End Function
    ''' <summary>
    ''' Maps a frequency to a channel number as text, with four bands checked from the highest down,
    ''' and returns "0" below 177500. Examples: 482000 gives (482000 - 474000) / 8000 + 21 = 22;
    ''' 184500 gives (184500 - 177500) / 7000 + 5 = 6; 230000 gives 111.
    ''' </summary>
    Public Function Canale_DTT(ByVal frequenza As Long) As String
        If frequenza >= 474000 Then
            ' The / operator is floating-point division, so a frequency off the 8000 grid gives a
            ' fractional text. For example, 478000 gives 21.5, written with the current culture's
            ' decimal separator.
            Canale_DTT = ((frequenza - 474000) / 8000) + 21
        ElseIf frequenza >= 302000 Then
            Canale_DTT = ((frequenza - 302000) / 8000) + 212
        ElseIf frequenza >= 230000 Then
            Canale_DTT = ((frequenza - 230000) / 7000) + 111
        ElseIf frequenza >= 177500 Then
            Canale_DTT = ((frequenza - 177500) / 7000) + 5
        Else : Canale_DTT = "0"

        End If
    End Function
    ''' <summary>
    ''' Divides by 1000 and truncates toward zero. For example, 11766.5 gives 11 and -1500.7 gives
    ''' -1.
    ''' </summary>
    Public Function TroncaSingle(ByVal wCampoSingle As Single) As Integer
        Dim wint As Integer
        wint = CInt(Math.Truncate(wCampoSingle / 1000))
        Return wint
    End Function

    ''' <summary>
    ''' Joins the fields as uppercase hexadecimal, separated by colons. The third field is 25 (hex
    ''' 19) when hd is set, otherwise type + 1. NAMESPACES is parsed as hexadecimal and reprinted,
    ''' so leading zeros drop, and text that is not hexadecimal throws. Example: type 0, SID 519,
    ''' TID 103, NID 1, "00820000", hd False gives "1:0:1:207:67:1:820000:0:0:0".
    ''' </summary>
    Function ReferencePicon(type As Integer, SID As Integer, TID As Integer, NID As Integer, NAMESPACES As String, hd As Boolean) As String

        '1:0:19:207:67:1:820000:0:0:0:
        Return "1:0:" & (If(hd, 25, type + 1)).ToString("X") & ":" & SID.ToString("X") & ":" & TID.ToString("X") & ":" & NID.ToString("X") & ":" & Convert.ToInt32(NAMESPACES, 16).ToString("X") & ":0:0:0"


    End Function
    ''' <summary>
    ''' Replaces six characters with percent codes, then converts the text's bytes in the system
    ''' default code page back to text as UTF-8. The replacement texts contain none of the six
    ''' characters, so the order of the replacements does not matter. The percent sign itself is
    ''' left as is, so a name already holding "%3A" comes back from UnescapeDataString as ":".
    ''' </summary>
    Public Function EscapeDataString(testo As String) As String

        testo = Replace(testo, "|", "%7C")

        testo = Replace(testo, """", "%22")
        testo = Replace(testo, "<", "%3C")
        testo = Replace(testo, ">", "%3E")
        testo = Replace(testo, "?", "%3F")
        testo = Replace(testo, ":", "%3A")
        ' The byte step reinterprets the text rather than translating it. Where the default code
        ' page is Windows-1252, "Ã¨" becomes "è". Byte sequences that are not valid UTF-8 become
        ' the replacement character U+FFFD.
        Dim bytes As Byte() = System.Text.Encoding.Default.GetBytes(testo)
        Return System.Text.Encoding.UTF8.GetString(bytes)
    End Function
    ''' <summary>
    ''' Mirrors EscapeDataString: it restores the six characters, then converts the text's UTF-8
    ''' bytes back to text in the default code page.
    ''' </summary>
    Public Function UnescapeDataString(testo As String) As String
        testo = Replace(testo, "%7C", "|")
        testo = Replace(testo, "%22", """")
        testo = Replace(testo, "%3C", "<")
        testo = Replace(testo, "%3E", ">")
        testo = Replace(testo, "%3F", "?")
        testo = Replace(testo, "%3A", ":")
        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(testo)
        Return System.Text.Encoding.Default.GetString(bytes)
    End Function

    ''' <summary>
    ''' Returns the codes of every codif name found inside the text, ignoring case, joined by
    ''' commas. Hashtable enumeration has no defined order, so the codes may come out in a different
    ''' order from the names in the text. The parameter is untyped, so ToUpper is a late-bound call,
    ''' and Nothing throws.
    ''' </summary>
    Function TraduciCodifche(str_codifiche) As String
        Dim ritorno As String = ""
        Dim IDE As IDictionaryEnumerator = codif.GetEnumerator()
        While IDE.MoveNext
            Dim entry = IDE.Current
            ' InStr matches substrings: "Videoguard 2" contains "Videoguard", and "Power VU" needs
            ' the space to match.
            If InStr(str_codifiche.toupper, entry.key.toupper) > 0 Then
                ritorno += entry.value + ","
            End If
        End While
        ' With no match the result is the text "NULL". Otherwise the trailing comma is cut, so
        ' "0x0600,0x0B00," becomes "0x0600,0x0B00".
        If ritorno = "" Then
            Return "NULL"
        Else
            Return ritorno.Substring(0, (ritorno.Length - 1))
        End If
    End Function

    ''' <summary>
    ''' Applies the private font to a ContextMenuStrip by walking its menu items, or to any other
    ''' control by walking its children. The control passed in keeps its own font in both cases. The
    ''' parameter is untyped, so Items is resolved at run time, and the result is always True.
    ''' </summary>
    Function ImpostaFont(objCtrl) As Boolean
        If objCtrl.GetType Is GetType(ContextMenuStrip) Then
            For Each curItem As ToolStripItem In objCtrl.Items
                ' item found!
                If curItem.GetType Is GetType(ToolStripMenuItem) Then

                    GetMenues(curItem)

                End If
            Next
        Else
            FindControlRecursive(objCtrl, pfc)

        End If
        Return True
    End Function

    ''' <summary>
    ''' The private font at a size, made at the first call for that size and then shared by the
    ''' rows of every list, so formatting a row makes no new font.
    ''' </summary>
    Private fontRighePerDimensione As New Dictionary(Of Single, Font)
    ''' <summary>
    ''' Fonts are never disposed and live for the whole run. A caller must not dispose the font it
    ''' receives, because every list sharing that size uses the same object.
    ''' </summary>
    Function FontRighe(dimensione As Single) As Font
        If Not fontRighePerDimensione.ContainsKey(dimensione) Then fontRighePerDimensione(dimensione) = New Font(pfc.Families(0), dimensione)
        Return fontRighePerDimensione(dimensione)
    End Function

    ''' <summary>
    ''' Sets the private font on a menu item and, recursively, on every submenu item beneath it.
    ''' Separators and other non-menu items are skipped, along with anything below them.
    ''' </summary>
    Public Sub GetMenues(Current As ToolStripMenuItem)

        ' Only the size is kept, so a bold item becomes regular. This differs from
        ' FindControlRecursive, which keeps the style.
        Current.Font = New Font(pfc.Families(0), Current.Font.Size)

        For Each item As ToolStripItem In Current.DropDownItems
            If TypeOf item Is ToolStripMenuItem Then
                GetMenues(item)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts the font family of id on every descendant of root, keeping each control's size and
    ''' style. Only found values from the recursion are ever returned, and those are Nothing at
    ''' every depth. The walk therefore always covers the whole tree and the result is always
    ''' Nothing.
    ''' </summary>
    Private Function FindControlRecursive(root As Control, id As RaccoltaFont) As Control

        For Each ctl As Control In root.Controls

            ' A control using Webdings or Courier New is skipped together with all of its
            ' children, so a symbol or fixed-width panel keeps its fonts.
            If Not (ctl.Font.Name = "Webdings" Or ctl.Font.Name = "Courier New") Then


                ' The test compares exact types, so a class derived from Panel or ObjectListView
                ' is not excluded. An excluded control keeps its font, but its children are still
                ' walked.
                If Not ctl.GetType Is GetType(BrightIdeasSoftware.FastObjectListView) And Not ctl.GetType Is GetType(BrightIdeasSoftware.ObjectListView) And Not ctl.GetType Is GetType(BrightIdeasSoftware.ToolTipControl) And Not ctl.GetType Is GetType(Panel) And Not ctl.GetType Is GetType(BrightIdeasSoftware.TreeListView) Then

                    ctl.Font = New Font(id.Families(0), ctl.Font.Size, ctl.Font.Style)
                End If
                Dim found = FindControlRecursive(ctl, id)
                If found IsNot Nothing Then
                    Return found
                End If
            End If

        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Formats a byte count with the largest unit it reaches, using 1024 as the step. For example,
    ''' 1536 gives "1.5 KB", 1024 gives "1 KB" because "##.##" drops trailing zeros, and 2359296
    ''' gives "2.25 MB". Zero or a negative count gives "0 Bytes". The decimal separator follows the
    ''' current culture.
    ''' </summary>
    Public Function GetFileSize(byteCount As Double) As String
        ' Size returned
        Dim size As String = "0 Bytes"

        ' Bytes
        ' If Statement will return Bytes if the byteCount is less than 1 kilobyte
        ' Highest Byte Value = 1023 Bytes (Ex: 1024 Bytes = 1 Kilobyte)
        If byteCount >= 1073741824.0 Then
            size = [String].Format("{0:##.##}", byteCount / 1073741824.0) & " GB"
        ElseIf byteCount >= 1048576.0 Then
            size = [String].Format("{0:##.##}", byteCount / 1048576.0) & " MB"
        ElseIf byteCount >= 1024 Then
            size = [String].Format("{0:##.##}", byteCount / 1024) & " KB"

        ElseIf byteCount > 0 AndAlso byteCount < 1024 Then
            ' Counts under 1024 are printed unscaled, so a fractional value such as 10.5 shows as
            ' "10.5 Bytes".
            size = byteCount.ToString() & " Bytes"
        End If

        Return size
    End Function
    ''' <summary>
    ''' Matches "VLC" in the uninstall subkey names, ignoring case (Mono lists them in lower case),
    ''' not in display names. It reads only the registry view the process sees, so a 32-bit process
    ''' on 64-bit Windows looks at the redirected 32-bit list.
    ''' </summary>
    Function ControllaPresenzaVLC() As Boolean
        Dim RegistryKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(RegistryKey)
            Dim str As String() = key.GetSubKeyNames()
            ' Any subkey whose uppercased name contains "VLC" counts, whatever else the name
            ' holds.
            If (str.Where(Function(tbapp) tbapp.ToUpper.Contains("VLC"))).Count > 0 Then
                ControllaPresenzaVLC = True
            Else
                ControllaPresenzaVLC = False
            End If
        End Using
    End Function

    ''' <summary>
    ''' Each of these helpers encodes the text with one encoding and decodes the bytes with another,
    ''' so text is reinterpreted rather than translated. Plain ASCII letters and digits come back
    ''' unchanged. In UTF-7, a "+" starts a shifted sequence, so text containing "+" can change.
    ''' </summary>
    Public Function UTF8toUTF7(dato As String) As String
        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(dato)
        Return System.Text.Encoding.UTF7.GetString(bytes)
    End Function
    Public Function UTF7toUTF8(dato As String) As String
        Dim bytes As Byte() = System.Text.Encoding.UTF7.GetBytes(dato)
        Return System.Text.Encoding.UTF8.GetString(bytes)
    End Function

    ''' <summary>
    ''' The reverse pair of UTF8toDefault. For example, with Windows-1252 as the default code page,
    ''' "Ã¨" becomes "è", and UTF8toDefault turns "è" back into "Ã¨".
    ''' </summary>
    Public Function DefaulttoUTF8(dato As String) As String
        Dim bytes As Byte() = System.Text.Encoding.Default.GetBytes(dato)
        Return System.Text.Encoding.UTF8.GetString(bytes)
    End Function
    Public Function UTF8toDefault(dato As String) As String
        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(dato)
        Return System.Text.Encoding.Default.GetString(bytes)
    End Function
    Public Function UTF7toDefault(dato As String) As String
        Dim bytes As Byte() = System.Text.Encoding.UTF7.GetBytes(dato)
        Return System.Text.Encoding.Default.GetString(bytes)
    End Function
    ''' <summary>
    ''' Encodes with the default code page and decodes as UTF-8, the same steps as DefaulttoUTF8.
    ''' </summary>
    Public Function DefaulttoUTF7(dato As String) As String
        Dim bytes As Byte() = System.Text.Encoding.Default.GetBytes(dato)
        Return System.Text.Encoding.UTF8.GetString(bytes)
    End Function


End Module

''' <summary>
''' The Spark models, with the SettingType codes the callers pass: Spark writes progdb_version
''' 1.0.0 and Spark2 2.0.54.
''' </summary>
Public Class ESettings_form
    Public Enum enumSparkModel
        Spark = SettingType.Spark
        Spark2 = SettingType.Spark2
    End Enum
End Class

''' <summary>
''' The program's fonts. Under Mono, libgdiplus cannot measure a font made from a family of a
''' PrivateFontCollection (FontFamilyNotFound), so Families holds the installed families of the
''' same names, found once when a file is added; the file stays in the private collection.
''' </summary>
Public Class RaccoltaFont
    ''' <summary>
    ''' The collection keeps the loaded font files for the life of the process; only the derived
    ''' families are exposed.
    ''' </summary>
    Private ReadOnly collezione As New PrivateFontCollection

    ''' <summary>
    ''' The property starts as an empty array, so Families(0) throws IndexOutOfRangeException until
    ''' AddFontFile has run.
    ''' </summary>
    Public ReadOnly Property Families As FontFamily() = {}

    Public Sub AddFontFile(filename As String)
        collezione.AddFontFile(filename)
        ' Each call rebuilds the array from every file loaded so far, replacing the previous
        ' array. Families(0), used by all callers, is the collection's first family.
        _Families = collezione.Families.Select(Function(f) New FontFamily(f.Name)).ToArray
    End Sub
End Class
