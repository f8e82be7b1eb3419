' Loads the Enigma 2 satellites.xml file into an in-memory list of transponder rows. Each row is
' stamped with the name, flags and orbital position of its enclosing sat element. The reader walks
' the XML node by node and carries the sat-level values forward in local variables until the next
' sat element replaces them. The result comes back as a Boolean, and parse errors are shown in a
' dialog.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Xml

Partial Module Modulo_Enigma2

    '**********************************
    '*  Enigma II                     *
    '**********************************

    Public tb_E2_Trasponder As New List(Of E2_Trasponder)
    Public tb_E2_Service As New List(Of E2_Service)
    Public tb_E2_Preferiti As New List(Of E2_Preferiti)
    Public tb_E2_Satelliti As New List(Of E2_Satelliti)

    ''' <summary>
    ''' ReadSatelite appends to w_tb_E2_Satelliti, not to tb_E2_Satelliti, and does not clear it
    ''' first, so a second call adds the file's transponders again after the rows already there.
    ''' </summary>
    Public w_tb_E2_Trasponder As New List(Of E2_Trasponder)
    Public w_tb_E2_Service As New List(Of E2_Service)
    Public w_tb_E2_preferiti As New List(Of E2_Preferiti)
    Public w_tb_E2_Satelliti As New List(Of E2_Satelliti)


    Private idBouquet As Integer = 0
    Private idPreferiti As Integer = 0


    ''' <summary>
    ''' wpath is joined to the file name by plain concatenation, so it must already end with a
    ''' directory separator; "C:\box\" gives "C:\box\satellites.xml". Returns True when the file is
    ''' absent or fully read, and False only when an exception is caught.
    ''' </summary>
    Public Function ReadSatelite(ByVal wpath As String) As Boolean

        ' ****** lettura del file satellites.xml ******

        If Not File.Exists(wpath + "satellites.xml") Then
            ' A missing file counts as success and leaves the list as it was.
            Return True
        End If

        Dim myXml = New XmlTextReader(wpath + "satellites.xml")
        ' With whitespace dropped, Read only stops on element, text and declaration nodes, so the
        ' Name checks below see the real tags.
        myXml.WhitespaceHandling = WhitespaceHandling.None

        Dim wSatname As String = String.Empty
        Dim wposition As Integer = 0
        Dim wflags As Integer = 0
        Dim wflags_t As String = String.Empty
        ' Sequential id for transponders; it is not reset at each sat element, so ids run 0, 1, 2
        ' and so on across all satellites in the file.
        Dim i As Integer = 0
        Dim wfec_inner As String = String.Empty
        Dim wtsid As Integer = 0
        Dim wonid As Integer = 0

        Dim is_id As String = ""
        Dim pls_code As String = ""
        Dim pls_mode As String = ""

        Try
            Do While Not myXml.EOF

                myXml.Read()

                ' A fresh row is built for every node read, but it is kept only when the node is a
                ' transponder element.
                Dim etToAdd As New E2_Satelliti

                If Not myXml.NodeType = XmlNodeType.EndElement Then

                    If myXml.Name = "sat" Then
                        ' These values persist across loop iterations and are copied into every
                        ' following transponder until the next sat element overwrites them.
                        wSatname = myXml.GetAttribute("name")

                        wflags_t = myXml.GetAttribute("flags")
                        ' A missing or non-numeric flags attribute falls back to 0, whereas a
                        ' non-numeric position throws and aborts the whole read.
                        If IsNumeric(wflags_t) Then wflags = CType(wflags_t, Integer) Else wflags = 0
                        wposition = CType(myXml.GetAttribute("position"), Integer)
                    End If

                    If myXml.Name = "transponder" Then

                        etToAdd.SatName = wSatname
                        etToAdd.flags = wflags
                        etToAdd.position = wposition

                        '<transponder frequency="11939" symbol_rate="27500" polarization="0" fec_inner="3" system="0" inversion="0" modulation="1"/>

                        '<transponder frequency="10729" symbol_rate="27500" polarization="0" fec_inner="5" system="1" inversion="0" modulation="2" rolloff="1" pilot="0" is_id="21" pls_code="98605"/>
                        '- Frequenza: 10729 - symbol_rate: 27500 - pol: 0 - OrbFec: 5 - Inversion: 0 - system: 1 - mod: 2 - FECinner: 1 - FECDecision: 0 -  - T2MINo: 

                        '<tp transponder_id="10729:0:1:0:22:3:0" system="1" frequency="10729" symbol_rate="27500" polarization="0" fec_inner="5" modulation="2" pls_code="98605" pls_mode="0" is_id="21"/>

                        ' Bits
                        'Id: 4-9
                        'System: 11-15 (0=DVB-S, 1=DVB-S2)
                        'Frequency: 16-32 (kHz)
                        'Symbol Rate 33-36
                        'Polarisation 37-38
                        'FEC 39-43 (0=Auto, 1=1/2, 2=2/3, 3=3/4, 4=5/6, 5=7/8, 6=8/9)
                        'Modulation 44-47 (1=QPSK, 2=8PSK)?

                        etToAdd.frequency = CType(myXml.GetAttribute("frequency"), Integer)
                        etToAdd.symbol_rate = CType(myXml.GetAttribute("symbol_rate"), Long)
                        etToAdd.polarization = CType(myXml.GetAttribute("polarization"), Integer)
                        '-- forzature di formato per alcune emittenti 08/11/2012
                        wfec_inner = myXml.GetAttribute("fec_inner")
                        ' In VB an absent attribute compares equal to String.Empty, so both a
                        ' missing and an empty fec_inner become 0; any other non-numeric text
                        ' throws into the Catch block.
                        etToAdd.fec_inner = CType(IIf(wfec_inner = String.Empty, 0, wfec_inner), Integer)
                        etToAdd.inversion = CType(myXml.GetAttribute("inversion"), Integer)
                        etToAdd.modulation = CType(myXml.GetAttribute("modulation"), Integer)

                        '---------------------------------------------------------------
                        'rev. 2.1 14/12/2015
                        '---------------------------------------------------------------
                        wtsid = CType(myXml.GetAttribute("tsid"), Integer)
                        etToAdd.tsid = CType(IIf(wtsid = 0, 0, wtsid), Integer)

                        wonid = CType(myXml.GetAttribute("onid"), Integer)
                        etToAdd.onid = CType(IIf(wonid = 0, 0, wonid), Integer)

                        etToAdd.system = CType(myXml.GetAttribute("system"), Integer)

                        is_id = myXml.GetAttribute("is_id")
                        ' A string compared with Nothing is equal when it is empty or absent, so
                        ' either case gives -1, while "21" gives 21. pls_code and pls_mode below
                        ' follow the same rule.
                        etToAdd.input_stream_id = CType(IIf(is_id = Nothing, -1, is_id), Integer)

                        pls_code = myXml.GetAttribute("pls_code")
                        etToAdd.pls_code = CType(IIf(pls_code = Nothing, -1, pls_code), Long)


                        pls_mode = myXml.GetAttribute("pls_mode")
                        etToAdd.pls_mode = CType(IIf(pls_mode = Nothing, -1, pls_mode), Integer)

                        '0=Auto,
                        '1=Off/Narrow 0.25,
                        '2=On/Wide 0.35,
                        '3=Off/Medium 0.20,
                        '4=On/Medium 0.20,
                        '5=Off/Narrow 0.15,
                        '6=On/Narrow 0.15,'

                        If etToAdd.system = 1 Then
                            ' Pilot and rolloff are read only for system 1 (DVB-S2 in the notes
                            ' above); every other system stores -1 in both.
                            etToAdd.pilot = CType(myXml.GetAttribute("pilot"), Integer)
                            etToAdd.rolloff = CType(myXml.GetAttribute("rolloff"), Integer)
                        Else
                            etToAdd.pilot = -1      'dvb-S
                            etToAdd.rolloff = -1    'dvb-S
                        End If

                        '--------------------------------------------------------------
                        '-----------------------------------------------------------------

                        etToAdd.id = CUInt(i)        '--- campo non presente nelle configurazioni Enigma 2
                        i = i + 1


                        ' Only transponder elements reach the list; sat elements contribute only
                        ' through the carried-forward values.
                        w_tb_E2_Satelliti.Add(etToAdd)

                    End If

                End If

            Loop


            myXml.Close()
            myXml = Nothing

            Return True

        Catch ex As Exception

            ' Any conversion or XML error lands here. Rows added before the failure stay in
            ' w_tb_E2_Satelliti, the Err description is shown in a modal dialog, and the reader is
            ' closed before returning False.
            Dim dlg As New frmMessageBox("Display", messageIcon.Critical, msg034 + ControlChars.Lf + "file : SATELLITE.XML - " + Err.Description)
            dlg.ShowDialog()
            myXml.Close()
            Return False
        End Try

    End Function


End Module
