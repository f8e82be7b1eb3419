''' <summary>
''' Lets the user pick a folder via frmCaricaFile, reads the sat.xml file there, and flattens the
''' satellites header attributes plus the first named sat element into one semicolon-separated
''' string. The result goes in buffer_setting, and the form then marks itself with Tag "OFF" and
''' disposes. The Chiudi button also sets "OFF" but empties the buffer, while bt_close sets Tag to
''' Nothing. wsettingType must be set before the form is shown, because Load uses it to fill the
''' title. Dragging lblTesto moves the window.
''' </summary>
Public Class frmCaricaPref
   Public buffer_setting As String = ""
   Public wsettingType As Integer
   Public MoveForm As Boolean
   Public MoveForm_MousePosition As Point

   Private Sub frmCaricaPref_Load(sender As Object, e As EventArgs) Handles MyBase.Load

      ' Each "{" in the label text becomes a line feed, so the translated text set in the
      ' constructor can carry line breaks.
      lblInfo.Text = Replace(lblInfo.Text, "{", Chr(10))
      ' The "XXX" placeholder in the caption is replaced by the description of the wtb_TipoSistema
      ' entry selected by wsettingType.
      Me.Text = Replace(Me.Text, "XXX", wtb_TipoSistema(wsettingType).Descrizione)
   End Sub
   Private Sub btsalva_Click(sender As Object, e As EventArgs) Handles btSalva.Click
      Dim wCarica As New frmCaricaFile
      wCarica.typeSoloBuffer = False
      ' The setting type is handed over in typeSoloPath, and the same member is read back below as
      ' the chosen folder.
      wCarica.typeSoloPath = wsettingType
      wCarica.ShowDialog()


      ' A Nothing Tag from the file dialog means no choice was made, so nothing is read and this
      ' form stays open.
      If wCarica.Tag <> Nothing Then
         wPath = wCarica.typeSoloPath & "\sat.xml"
         Dim wRighe As String = ""
         ' CloseInput makes Reader.Close also close the underlying StreamReader and file.
         Dim Reader As Xml.XmlReader = Xml.XmlReader.Create(New IO.StreamReader(wPath, System.Text.Encoding.GetEncoding("UTF-8")), New Xml.XmlReaderSettings With {.CloseInput = True})
         While Not Reader.EOF
            Try
               ' If Read throws on malformed XML, the reader is closed and the sub exits, leaving
               ' buffer_setting unchanged and the form open.
               Reader.Read()
            Catch
               Reader.Close()
               Exit Sub
            End Try

            Dim xSpark As New spark_Tp

            If Reader.NodeType <> Xml.XmlNodeType.EndElement Then
               If Reader.Name = "satellites" Then
                  ' Concatenating a missing attribute (Nothing) adds an empty field, so the three
                  ' header fields are always present whenever a satellites node is met.
                  wRighe &= Reader.GetAttribute("tuner_num") & ";"
                  wRighe &= Reader.GetAttribute("longitude") & ";"
                  wRighe &= Reader.GetAttribute("latitude") & ";"

               End If


            End If
            ' Only the first sat element with a name attribute is used, because Exit While stops
            ' reading after it.
            If Reader.Name = "sat" And Reader.GetAttribute("name") IsNot Nothing Then
               Dim mySpark As New spark_Sat
               ' TryParse sets the field to 0 when the text is missing or not an integer, for
               ' example "13" gives 13 but "E13" gives 0.
               Int32.TryParse(Reader.GetAttribute("longitude"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.longitude)
               mySpark.sat_type = Reader.GetAttribute("sat_type")
               Int32.TryParse(Reader.GetAttribute("tuner_type_idex"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.tuner_type_idex)
               mySpark.lnb = Reader.GetAttribute("lnb")
               mySpark.k22 = Reader.GetAttribute("k22")
               mySpark.v12 = Reader.GetAttribute("v12")
               mySpark.diseqc1_0 = Reader.GetAttribute("diseqc1.0")
               mySpark.diseqc1_1 = Reader.GetAttribute("diseqc1.1")
               mySpark.power = Reader.GetAttribute("power")
               mySpark.motor = Reader.GetAttribute("motor")
               Int32.TryParse(Reader.GetAttribute("UserFreq"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.UserFreq)
               Int32.TryParse(Reader.GetAttribute("unicable_channel"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.unicable_channel)
               Int32.TryParse(Reader.GetAttribute("unicable_freq"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.unicable_freq)
               Int32.TryParse(Reader.GetAttribute("unicable_sat"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.unicable_sat)

               mySpark.lnb_2 = Reader.GetAttribute("lnb_2")
               mySpark.k22_2 = Reader.GetAttribute("k22_2")
               mySpark.v12_2 = Reader.GetAttribute("v12_2")
               mySpark.diseqc1_0_2 = Reader.GetAttribute("diseqc1.0_2")
               mySpark.diseqc1_1_2 = Reader.GetAttribute("diseqc1.1_2")
               mySpark.power_2 = Reader.GetAttribute("power_2")
               mySpark.motor_2 = Reader.GetAttribute("motor_2")
               Int32.TryParse(Reader.GetAttribute("UserFreq_2"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.UserFreq_2)
               Int32.TryParse(Reader.GetAttribute("unicable_channel_2"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.unicable_channel_2)
               Int32.TryParse(Reader.GetAttribute("unicable_freq_2"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.unicable_freq_2)
               Int32.TryParse(Reader.GetAttribute("unicable_sat_2"), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mySpark.unicable_sat_2)


               ' Appends 23 fields, with no semicolon after the last one. After the three header
               ' fields, the string has 26 fields in total. Failed numbers show as "0" and missing
               ' strings as empty.
               wRighe &= mySpark.tuner_type_idex & ";"
               wRighe &= mySpark.lnb & ";"
               wRighe &= mySpark.k22 & ";"
               wRighe &= mySpark.v12 & ";"
               wRighe &= mySpark.diseqc1_0 & ";"
               wRighe &= mySpark.diseqc1_1 & ";"
               wRighe &= mySpark.power & ";"
               wRighe &= mySpark.motor & ";"
               wRighe &= mySpark.UserFreq & ";"
               wRighe &= mySpark.unicable_channel & ";"
               wRighe &= mySpark.unicable_freq & ";"
               wRighe &= mySpark.unicable_sat & ";"
               wRighe &= mySpark.lnb_2 & ";"
               wRighe &= mySpark.k22_2 & ";"
               wRighe &= mySpark.v12_2 & ";"
               wRighe &= mySpark.diseqc1_0_2 & ";"
               wRighe &= mySpark.diseqc1_1_2 & ";"
               wRighe &= mySpark.power_2 & ";"
               wRighe &= mySpark.motor_2 & ";"
               wRighe &= mySpark.UserFreq_2 & ";"
               wRighe &= mySpark.unicable_channel_2 & ";"
               wRighe &= mySpark.unicable_freq_2 & ";"
               wRighe &= mySpark.unicable_sat_2
               Exit While
            End If

         End While
         ' Also reached at end of file when no named sat element exists. In that case only the
         ' header fields, if any, are kept.
         Reader.Close()

         Dim f As New frmMessageBox("Display", messageIcon.info, msg047)
         f.ShowDialog()


         Refresh()
         ' The field stays readable on the object reference after Dispose.
         buffer_setting = wRighe
         Cursor = Cursors.Default
         Me.Tag = "OFF"
         Me.Dispose()
      End If

   End Sub
   Public Sub New()
      InitializeComponent()
      ' Runs before Load, so lblInfo's translated text still gets its "{" replacement there.
      ImpostaLingua()
      ImpostaFont(Me)
   End Sub
   Public Sub ImpostaLingua()
      ' With no language set, the designer texts are kept.
      If s_Lingua <> "" Then
         btSalva.Text = CercaTraduzione("carica", s_Lingua)
         btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
         lblTesto.Text = CercaTraduzione("salvaconfig", s_Lingua)
         lblInfo.Text = CercaTraduzione("configspark", s_Lingua)
      End If
   End Sub
   Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
      ' Uses the same "OFF" Tag as a successful load, and only the emptied buffer differs.
      buffer_setting = ""
      Cursor = Cursors.Default
      Me.Tag = "OFF"
      Me.Dispose()
   End Sub


   Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
      If e.Button = MouseButtons.Left Then
         MoveForm = True
         Cursor = Cursors.NoMove2D
         ' Stores the grab point in lblTesto coordinates. The label moves with the form, so that
         ' offset stays valid while dragging.
         MoveForm_MousePosition = e.Location
      End If
   End Sub
   Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove
      If MoveForm Then
         ' Shifts the form by the mouse's offset from the grab point. A grab at (10,5) and a move
         ' to (14,8) moves the form by (4,3).
         Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
      End If
   End Sub
   Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
      If e.Button = MouseButtons.Left Then
         MoveForm = False
         Cursor = Cursors.Default
      End If
   End Sub

   Private Sub frmCaricaPref_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
      ' Draws a one-pixel gray frame around the client area.
      ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
   End Sub
   Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
      Cursor = Cursors.Default
      ' Unlike btChiudi, this sets Tag to Nothing and leaves buffer_setting as it was.
      Me.Tag = Nothing

      Me.Dispose()
   End Sub


End Class
