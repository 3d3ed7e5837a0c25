' Seeds two lookup tables in the SQL Server Compact database with built-in rows. PlotStore gets
' seismograph channel entries grouped into numbered plot lists, and LissStore gets display names
' paired with image file names. Both subs work the same way: they join a fixed INSERT prefix to
' each hard-coded value tail to build a list of complete statements, open one connection from
' DatabaseConnection, and run the statements in list order through a single reused command. At the
' first failing statement, either sub stops, clears the shared m_bSuccess flag and shows an error
' box instead of rethrowing, so rows inserted before the failure remain.
Imports QVSDataClass.CDataClass
Imports System.Data.SqlServerCe
Imports QVSConfiguration.CConfiguration
Imports QVSMapping.CMapping
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports System.Reflection

Partial Module MConfigCreate

    ''' <summary>
    ''' Writes 111 PlotStore rows: 69 in plot list 1, 7 in list 2 and 35 in list 3. Nothing here
    ''' deletes or checks for existing rows, so running it again against a populated table attempts
    ''' every insert a second time.
    ''' </summary>
    Private Sub LoadDefaultPlots()

        ' All of the AS Optimized stations
        ' B201, B202, B203, B204, B205, B206, B207, B208,
        ' B941, B942, B943, B944, B945,

        ' JUNE 12, 2010 DO NOT USE KVOR or TABR as they trash the Gaia app

        Dim sSQL As String = ""
        Dim tSQL As String = ""
        ' Holds complete SQL statements in execution order. The list is built in full before the
        ' connection is opened, so no connection is held while it is assembled.
        Dim lSQL As New List(Of String)
        ' Counts statements that have finished. When one throws, it holds the number that
        ' succeeded, which is also the zero-based position of the failing entry in lSQL.
        Dim iCount As Integer = 0
        Dim iRets As Integer = 0

        ' The prefix ends in an open parenthesis, so every tail appended to it must supply the
        ' remaining values and the closing parenthesis itself.
        tSQL = "INSERT INTO PlotStore (PlotList, PlotName, PlotDetails) VALUES ("

        ' Each tail holds three values: the plot list number as a bare integer, then PlotName and
        ' PlotDetails as single-quoted text literals. PlotName has four dot-separated parts; for
        ' example, 'B201.PB..EHZ' splits into B201, PB, an empty third part and EHZ.
        lSQL.Add(tSQL & "1,'B201.PB..EHZ','Mt St Helens Cold Water')")
        lSQL.Add(tSQL & "1,'B202.PB..EHZ','Mt St Helens Windy Ridge')")
        lSQL.Add(tSQL & "1,'B203.PB..EHZ','Mt Saint Helens Quarry')")
        lSQL.Add(tSQL & "1,'B204.PB..EHZ','Mt St Helens Marble')")
        lSQL.Add(tSQL & "1,'B205.PB..EHZ','Yellowstone - Norris')")
        lSQL.Add(tSQL & "1,'B206.PB..EHZ','Yellowstone - Canyon')")
        lSQL.Add(tSQL & "1,'B207.PB..EHZ','Yellowstone - Madison')")
        lSQL.Add(tSQL & "1,'B208.PB..EHZ','Lake (N) - YNP - WY')")
        lSQL.Add(tSQL & "1,'B941.PB..EHZ','Kapowsin - WA - USA')")
        lSQL.Add(tSQL & "1,'B944.PB..EHZ','Grantt (Lake) - YNP - WY')")
        ' Here the third part of PlotName is filled ('00'). Names with an empty third part and
        ' names with a filled one sit side by side in the same list.
        lSQL.Add(tSQL & "1,'CBN.US.00.BHZ','Corbin (Fredericksburg Observatory) - Virginia')")
        lSQL.Add(tSQL & "1,'CNNC.US.00.BHZ','Cliffs of the Neuse - North Carolina - USA')")
        lSQL.Add(tSQL & "1,'FCAR.AG.00.HHZ','Ozark Folk Centre')")
        lSQL.Add(tSQL & "1,'FLWY.IW..BHZ','Flagg Ranch - Wyoming - USA')")
        lSQL.Add(tSQL & "1,'FMW.UW..EHZ','Mt. Fremont')")
        lSQL.Add(tSQL & "1,'GPW.UW..EHZ','Glacier Peak')")
        lSQL.Add(tSQL & "1,'H17A.TA..BHZ','Grant Village (NPS) - YNP - WY')")
        lSQL.Add(tSQL & "1,'HHAR.AG.00.HHZ','Hobbs. AR. USA')")
        lSQL.Add(tSQL & "1,'J23A.TA..BHE','A mining blast station affects YNP')")
        lSQL.Add(tSQL & "1,'KEMF.NV..EHZ','Main Field: Neptune Canada (Undersea)')")
        lSQL.Add(tSQL & "1,'KIP.IU.10.BHZ','Kipapa - Hawaii')")
        lSQL.Add(tSQL & "1,'LKWY.US.00.BHZ','Lake (Yellowstone--Lake) - YNP - WY')")
        lSQL.Add(tSQL & "1,'LKWY.US.00.LHZ','Yellowstone Lake YNP.')")
        lSQL.Add(tSQL & "1,'LOHW.IW..BHZ','Long Hollow - Wyoming')")
        lSQL.Add(tSQL & "1,'LONY.US.00.BHZ','Lake Ozonia - New York - USA')")
        lSQL.Add(tSQL & "1,'MBW.UW..EHZ','Mt. Baker')")
        lSQL.Add(tSQL & "1,'MGOD.AV..EHZ','Gods own repeater site')")
        lSQL.Add(tSQL & "1,'MOOW.IW..BHZ','Moose Ponds - Grand Teton Park WY')")
        lSQL.Add(tSQL & "1,'OSD.UW..EHZ','Olympics - Snow Dome')")
        lSQL.Add(tSQL & "1,'POHA.IU.10.BHZ','Pohakuloa - Hawaii')")
        lSQL.Add(tSQL & "1,'RAO.IU.10.BHZ','Raoul - Kermadec Islands')")
        lSQL.Add(tSQL & "1,'RCM.UW..EHZ','Mt. Rainier - Camp Muir')")
        lSQL.Add(tSQL & "1,'RCS.UW..EHZ','Mt. Rainier - Camp Schurman')")
        lSQL.Add(tSQL & "1,'REDW.IW..BHZ','Red Top Meadow - Wyoming')")
        lSQL.Add(tSQL & "1,'RER.UW..EHZ','Mt. Rainier - Emerald Ridge')")
        lSQL.Add(tSQL & "1,'RWWY.IW..BHZ','Rawlins - Wyoming')")
        lSQL.Add(tSQL & "1,'SDCO.US.00.BHZ','Great Sand Dunes National Park - Colorado - USA')")
        lSQL.Add(tSQL & "1,'SHUK.UW..BHZ','Shuksan (Mt. Baker Ski Area). WA')")
        lSQL.Add(tSQL & "1,'SMNR.UW..ENZ','Near Mt Rainier')")
        lSQL.Add(tSQL & "1,'SNOW.IW..BHZ','Snow King Mountain - Wyoming')")
        lSQL.Add(tSQL & "1,'STAR.UW..EHZ','St. Andrews Rock. Mt. Rainier')")
        lSQL.Add(tSQL & "1,'SWS.CI..BHZ','Sam W. Stewart, Westmorland CA')")
        lSQL.Add(tSQL & "1,'TDH.UW..EHZ','Tom Dick and Harry Mt.Hood - OR')")
        lSQL.Add(tSQL & "1,'TPAW.IW..BHZ','Teton Pass - Wyoming')")
        lSQL.Add(tSQL & "1,'VFP.UW..EHZ','Flag Point - Mt Hood OR')")
        lSQL.Add(tSQL & "1,'VTH.UW..EHZ','The Trough - Oregon')")
        lSQL.Add(tSQL & "1,'WIFE.CC..BHZ','Wife at 3-Sisters - WA')")
        lSQL.Add(tSQL & "1,'YFT.WY..HHZ','Old Faithful - YNP - WY')")
        lSQL.Add(tSQL & "1,'YHB.WY..EHZ','Horse Butte - Montana')")
        ' Same station and details as the previous row, differing only in the last part of
        ' PlotName, so PlotDetails alone does not identify a row.
        lSQL.Add(tSQL & "1,'YHB.WY..HHZ','Horse Butte - Montana')")
        lSQL.Add(tSQL & "1,'YHH.WY..EHZ','Holmes Hill - YNP - WY')")
        ' Values are embedded as SQL literals with no escaping, so a plain apostrophe inside a
        ' name or description would end the literal early and make the statement fail. This entry
        ' uses a backquote instead.
        lSQL.Add(tSQL & "1,'YJC.WY..EHZ','Joseph`s Coat - YNP - WY')")
        lSQL.Add(tSQL & "1,'YLA.WY..EHZ','Lake Butte - YNP - WY')")
        lSQL.Add(tSQL & "1,'YLT.WY..EHZ','Little Thumb Creek - YNP - WY')")
        lSQL.Add(tSQL & "1,'YMC.WY..EHZ','Maple Creek - YNP - WY')")
        lSQL.Add(tSQL & "1,'YML.WY..EHZ','Mary Lake - YNP - WY')")
        lSQL.Add(tSQL & "1,'YMP.WY..EHZ','Mirror Lake Plateau - YNP - WY')")
        lSQL.Add(tSQL & "1,'YMR.WY..HHZ','Madison River - YNP - WY')")
        lSQL.Add(tSQL & "1,'YMS.WY..EHZ','Mount Sheridan - YNP - WY')")
        lSQL.Add(tSQL & "1,'YMV.WY..EHZ','Mammoth Vault - YNP - WY')")
        lSQL.Add(tSQL & "1,'YNR.WY..HHZ','Norris Junction - YNP - WY')")
        lSQL.Add(tSQL & "1,'YPC.WY..EHZ','Pelican Cone - YNP - WY')")
        lSQL.Add(tSQL & "1,'YPK.WY..EHZ','Parker Peak - YNP - WY')")
        lSQL.Add(tSQL & "1,'YPM.WY..EHZ','Purple Mountain - YNP - WY')")
        lSQL.Add(tSQL & "1,'YPP.WY..EHZ','Pitchstone Plateau - YNP - WY')")
        lSQL.Add(tSQL & "1,'YSB.WY..EHZ','Soda Butte - YNP - WY')")
        lSQL.Add(tSQL & "1,'YTP.WY..EHZ','The Promontory - YNP - WY')")
        lSQL.Add(tSQL & "1,'YUF.WY..ENZ','Upper Falls. WY. USA')")
        lSQL.Add(tSQL & "1,'YUF.WY..HHZ','Upper Falls - WY. USA')")
        ' Plot list 2 starts here. Within each list the rows are kept in PlotName order by hand,
        ' and list membership comes only from this leading number.
        lSQL.Add(tSQL & "2,'HIZ.NZ.10.HHZ','Hauiti (NI)')")
        lSQL.Add(tSQL & "2,'OUZ.NZ.10.HHZ','Omahuta (NI)')")
        ' This row and the next two share station and details and differ only in the channel part,
        ' one PlotStore row per channel.
        lSQL.Add(tSQL & "2,'SNZO.IU.00.BHZ','New Zealand, South Karori')")
        lSQL.Add(tSQL & "2,'SNZO.IU.00.LHZ','New Zealand, South Karori')")
        lSQL.Add(tSQL & "2,'SNZO.IU.00.VHZ','New Zealand, South Karori')")
        lSQL.Add(tSQL & "2,'URZ.NZ.10.HHZ','Urewera - Bay of Plenty (NI)')")
        lSQL.Add(tSQL & "2,'XMIS.AU..BHZ','Christmas Island Grants Well')")
        ' Plot list 3 starts here and runs to the end of the block.
        lSQL.Add(tSQL & "3,'ANGG.DK..BHZ','Tasiilaq - Greenland')")
        ' The typographic apostrophe is harmless inside the quoted literal, where an ASCII one
        ' would break the statement.
        lSQL.Add(tSQL & "3,'AQU.MN..BHZ','L’Aquila. Italy')")
        lSQL.Add(tSQL & "3,'ASCN.II.10.BHZ','Butt Crater')")
        ' The three BORG rows differ in both the third and fourth parts of PlotName. The rate in
        ' parentheses exists only in the free-text details.
        lSQL.Add(tSQL & "3,'BORG.II.00.BH2','Borganfjordur (20 Hz)')")
        lSQL.Add(tSQL & "3,'BORG.II.00.LNZ','Borgarfjordur (1 Hz)')")
        lSQL.Add(tSQL & "3,'BORG.II.10.BHZ','Borgarfjordur (40 Hz)')")
        lSQL.Add(tSQL & "3,'CPUP.GT.00.BHZ','Villa Florida Paraguay')")
        lSQL.Add(tSQL & "3,'FUORN.CH..BHZ','Switzerland FUORN')")
        lSQL.Add(tSQL & "3,'GAL1.GB..BHZ','Galloway - Scotland')")
        lSQL.Add(tSQL & "3,'GO05.C..BHZ','Hualane. Chile')")
        lSQL.Add(tSQL & "3,'GRA1.GR..BHZ','Graefenberg Array Station Haifod Bavaria')")
        lSQL.Add(tSQL & "3,'IDGL.EI..BHZ','Inch Island. Co Donegal. Ireland')")
        lSQL.Add(tSQL & "3,'IGLA.EI..BHZ','Glengowla. Co Galway. Ireland')")
        lSQL.Add(tSQL & "3,'IWEX.EI..BHZ','Carrickbyrne. Co Wexford')")
        lSQL.Add(tSQL & "3,'JMIC.NO.00.BHZ','Jan Mayen Island - Norway')")
        lSQL.Add(tSQL & "3,'KHC.CZ..BHZ','Kasperske Hory, Czech Republic')")
        lSQL.Add(tSQL & "3,'KHC.CZ..EHZ','Kasperske Hory, Czech Republic')")
        lSQL.Add(tSQL & "3,'LCO.IU..LHZ','Las Campanas Astronomical Observatory')")
        lSQL.Add(tSQL & "3,'LPAZ.GT.10.SHZ','La Paz . Bolivia')")
        lSQL.Add(tSQL & "3,'LRW.GB..BHZ','Lerwick - Shetland Islands UK')")
        lSQL.Add(tSQL & "3,'LVC.IU.10.BHZ','Limon Verde - Chile')")
        lSQL.Add(tSQL & "3,'MCH1.GB..BHZ','Michaelchurch. Wales')")
        lSQL.Add(tSQL & "3,'NIUE.AU..BHZ','Niue Island Niue')")
        lSQL.Add(tSQL & "3,'NNA.II.00.BHZ','Nana. Peru')")
        lSQL.Add(tSQL & "3,'PEL.G.00.BHZ','Peldehue. Chile')")
        lSQL.Add(tSQL & "3,'PET.IU.00.BHZ','Petropavlovsk. Russia')")
        lSQL.Add(tSQL & "3,'QSPA.IU.00.VHZ','South Pole (Quiet Zone)')")
        lSQL.Add(tSQL & "3,'QSPA.IU.10.VHZ','South Pole (Quiet Zone) Better one')")
        lSQL.Add(tSQL & "3,'QSPA.IU.85.HHZ','South Pole, Antarctica')")
        lSQL.Add(tSQL & "3,'SANVU.G.00.BHZ','Vanuatu (New seismo)')")
        lSQL.Add(tSQL & "3,'SANVU.G.00.HNZ','Espiritu Santo. Vanuatu')")
        lSQL.Add(tSQL & "3,'SPB1.NO.00.BHZ','Spitsbergen Array Site B1 - Svalbard')")
        lSQL.Add(tSQL & "3,'UGM.GE..BHZ','GEOFON Station Wanagama')")
        lSQL.Add(tSQL & "3,'UGM.GE..BLZ','GEOFON Station Wanagama')")
        lSQL.Add(tSQL & "3,'WDD.MN..BHZ','Wied Dalam - Malta')")

        ' The Using block closes and disposes the connection on every exit, including after the
        ' Catch below has handled an error.
        Using oConn As New System.Data.SqlServerCe.SqlCeConnection(DatabaseConnection)

            ' Opening sits outside the Try, so a failure to open is not caught here. It propagates
            ' to the caller without the message box and without clearing m_bSuccess.
            oConn.Open()

            Try

                ' One command object is reused, and only CommandText changes per statement. There
                ' is no explicit transaction, so each insert takes effect independently of the
                ' others.
                Dim oCmd As New SqlCeCommand
                With oCmd
                    .Connection = oConn
                    ' sSQL, declared above, serves as the loop variable. Statements run in the
                    ' order they were added to lSQL.
                    For Each sSQL In lSQL
                        .CommandText = sSQL
                        ' Each successful INSERT returns its affected row count. An error throws
                        ' straight out of the loop, so later statements are never attempted.
                        iRets = .ExecuteNonQuery
                        ' Incremented only after a statement succeeds; for example, if the third
                        ' statement throws, iCount is 2 when the Catch runs.
                        iCount = iCount + 1
                    Next
                End With

            Catch ex As Exception
                ' Clears the module-level success flag. The exception is swallowed, so the sub
                ' returns normally and the flag is the only lasting signal once the box is closed.
                m_bSuccess = False
                ' The reported number is the count of inserts that succeeded, i.e. the zero-based
                ' index into lSQL of the failing statement, not a source line. With 111 statements
                ' it ranges from 0 to 110.
                MessageBox.Show("An error occurred writing the default Plots data. [" & ex.Message & "] at line " & iCount.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Writes 175 LissStore rows, each pairing a display name with a .png file name. It uses the
    ''' same build-then-execute pattern as LoadDefaultPlots and, like it, does not check for rows
    ''' already present.
    ''' </summary>
    Private Sub LoadLissData()

        Dim sSQL As String = ""
        Dim tSQL As String = ""
        Dim lSQL As New List(Of String)
        ' Same meaning as in LoadDefaultPlots: the number of inserts completed so far, equal to
        ' the index of a failing entry.
        Dim iCount As Integer = 0
        Dim iRets As Integer = 0

        ' Two-column prefix with no list number, so every tail is two quoted text literals
        ' followed by the closing parenthesis.
        tSQL = "INSERT INTO LissStore (DisplayName, LissDetails) VALUES ("

        ' DisplayName carries a place name, usually followed by a bracketed code. LissDetails is a
        ' bare file name ending in .png, with no directory part.
        lSQL.Add(tSQL & "'Antarctica Casey [IU]','CASY.png')")
        lSQL.Add(tSQL & "'Antarctica, Scott Base [IU]','SBA.png')")
        lSQL.Add(tSQL & "'Antarctica, South Pole [IU]','QSPA.png')")
        lSQL.Add(tSQL & "'Antigua and Barbuda, Willy Bob [CU]','ANWB.png')")
        lSQL.Add(tSQL & "'Argentina, Tornquist [IU]','TRQA.png')")
        lSQL.Add(tSQL & "'Armenia, Garni [IU]','GNI.png')")
        lSQL.Add(tSQL & "'Atlantic Ocean, Tristan da Cunha [IU]','TRIS.png')")
        lSQL.Add(tSQL & "'Australia, Charters Towers [IU]','CTAO.png')")
        lSQL.Add(tSQL & "'Australia, Narrogin [IU]','NWAO.png')")
        lSQL.Add(tSQL & "'Barbados, Gun Hill [CU]','BBGH.png')")
        lSQL.Add(tSQL & "'Bermuda, Bermuda [IU]','BBSR.png')")
        lSQL.Add(tSQL & "'Brazil, Riachuelo [IU]','RCBR.png')")
        lSQL.Add(tSQL & "'Brazil, Samuel [IU]','SAML.png')")
        lSQL.Add(tSQL & "'Chile, Las Campanas Astronomical Observatory [IU]','LCO.png')")
        lSQL.Add(tSQL & "'Chile, Limon Verde [IU]','LVC.png')")
        lSQL.Add(tSQL & "'China, Beijing, Baijiatuan [IC]','BJT.png')")
        lSQL.Add(tSQL & "'China, Enshi [IC]','ENH.png')")
        lSQL.Add(tSQL & "'China, Guangduong Province, Qiongzhong [IC]','QIZ.png')")
        lSQL.Add(tSQL & "'China, Lhasa [IC]','LSA.png')")
        lSQL.Add(tSQL & "'China, Mudanjiang [IC]','MDJ.png')")
        lSQL.Add(tSQL & "'China, Neimenggu Province, Hailar [IC]','HIA.png')")
        lSQL.Add(tSQL & "'Cook Islands, Rarotonga [IU]','RAR.png')")
        lSQL.Add(tSQL & "'Cuba, Guantanamo Bay [CU]','GTBY.png')")
        lSQL.Add(tSQL & "'Dominican Republic, Presa de Sabaneta [CU]','SDDR.png')")
        lSQL.Add(tSQL & "'Ethiopia, Mt. Furi [IU]','FURI.png')")
        lSQL.Add(tSQL & "'Finland, Kevo [IU]','KEV.png')")
        ' The double space after the comma is stored exactly as written, because the text is
        ' inserted verbatim.
        lSQL.Add(tSQL & "'Gabon,  Masuku [IU]','MSKU.png')")
        lSQL.Add(tSQL & "'Galapagos Islands, Puerto Ayora [IU]','PAYG.png')")
        lSQL.Add(tSQL & "'Germany, Grafenberg [IU]','GRFO.png')")
        lSQL.Add(tSQL & "'Greenland, Sondre Stromfjord [IU]','SFJD.png')")
        lSQL.Add(tSQL & "'Grenada, Grenville [CU]','GRGR.png')")
        lSQL.Add(tSQL & "'Hawaii, Pohakaloa [IU]','POHA.png')")
        lSQL.Add(tSQL & "'Honduras, Tegucigalpa [CU]','TGUH.png')")
        lSQL.Add(tSQL & "'Jamaica, Mount Denham [CU]','MTDJ.png')")
        lSQL.Add(tSQL & "'Japan, Matsushiro [IU]','MAJO.png')")
        lSQL.Add(tSQL & "'Kenya, Kilima Mbogo [IU]','KMBO.png')")
        lSQL.Add(tSQL & "'Kermandec Islands, Raoul [IU]','RAO.png')")
        lSQL.Add(tSQL & "'Kiribati, Kanton Island [IU]','KNTN.png')")
        lSQL.Add(tSQL & "'Mariana Islands, Guam [IU]','GUMO.png')")
        ' Some display names, like this one, have no bracketed code, and nothing here requires
        ' one.
        lSQL.Add(tSQL & "'Mexico, Baja California, Sierra la Laguna','SLBS.png')")
        lSQL.Add(tSQL & "'Mexico, Yucatan, Tepich [IU]','TEIG.png')")
        lSQL.Add(tSQL & "'Mongolia, Ulaanbaatar','ULN.png')")
        lSQL.Add(tSQL & "'New Zealand, South Karori [IU]','SNZO.png')")
        lSQL.Add(tSQL & "'Norway, Kongsberg [IU]','KONO.png')")
        lSQL.Add(tSQL & "'Norway, Spitzbergen, Ny-Alesund [IU]','KBS.png')")
        lSQL.Add(tSQL & "'Pacific Ocean, Johnston Island [IU]','JOHN.png')")
        lSQL.Add(tSQL & "'Pacific Ocean, Midway Island(USA) [IU]','MIDW.png')")
        lSQL.Add(tSQL & "'Pacific Ocean, Wake Island [IU]','WAKE.png')")
        lSQL.Add(tSQL & "'Panama, Isla Barro Colorado [CU]','BCIP.png')")
        lSQL.Add(tSQL & "'Papua New Guinea, Port Moresby [IU]','PMG.png')")
        lSQL.Add(tSQL & "'Philippines, Davao [IU]','DAV.png')")
        lSQL.Add(tSQL & "'Puerto Rico, San Juan [IU]','SJG.png')")
        lSQL.Add(tSQL & "'Republic of Kiribati, Kiritimati Island [IU]','XMAS.png')")
        lSQL.Add(tSQL & "'Republic of Kiribati, Tarawa Island [IU]','TARA.png')")
        lSQL.Add(tSQL & "'Republic of Korea, Inchon [IU]','INCN.png')")
        lSQL.Add(tSQL & "'Russia, Bilibino [IU]','BILL.png')")
        lSQL.Add(tSQL & "'Russia, Petropavlovsk [IU]','PET.png')")
        lSQL.Add(tSQL & "'Russia, Tiksi [IU]','TIXI.png')")
        lSQL.Add(tSQL & "'Russia, Yakutsk [IU]','YAK.png')")
        lSQL.Add(tSQL & "'Russia, Yuzhno Sakhalinsk [IU]','YSS.png')")
        lSQL.Add(tSQL & "'Samoa, Afiamalu [IU]','AFI.png')")
        lSQL.Add(tSQL & "'Solomon Islands, Honiara [IU]','HNR.png')")
        lSQL.Add(tSQL & "'South Pacific, Pitcairn Island [IU]','PTCN.png')")
        lSQL.Add(tSQL & "'Spain, San Pablo [IU]','PAB.png')")
        lSQL.Add(tSQL & "'Taiwan, Taipei [IU]','TATO.png')")
        lSQL.Add(tSQL & "'Thailand, Chiang Mai [IU]','CHTO.png')")
        lSQL.Add(tSQL & "'Turkey, Ankara [IU]','ANTO.png')")
        lSQL.Add(tSQL & "'Turks and Caicos Islands, Grand Turk [CU]','GRTK.png')")
        lSQL.Add(tSQL & "'Tuvalu, Funafuti [IU]','FUNA.png')")
        lSQL.Add(tSQL & "'Ukraine, Kiev [IU]','KIEV.png')")
        lSQL.Add(tSQL & "'USA, Alabama, Brewton [US]','BRAL.png')")
        lSQL.Add(tSQL & "'USA, Alabama, Lakeview Retreat [US]','LRAL.png')")
        lSQL.Add(tSQL & "'USA, Alaska, Aleutian Islands [IU]','ADK.png')")
        lSQL.Add(tSQL & "'USA, Alaska, College Outpost [IU]','COLA.png')")
        ' This row and the next point at the same image file under two different display names.
        ' Nothing here requires LissDetails to be unique.
        lSQL.Add(tSQL & "'USA, Alaska, Eagle [US]','EGAK.png')")
        ' The only difference from the previous row is the longer display name, so both rows
        ' appear as separate choices wherever DisplayName is listed.
        lSQL.Add(tSQL & "'USA, Alaska, Eagle, Central Alaska [US]','EGAK.png')")
        lSQL.Add(tSQL & "'USA, Arizona, Tucson [IU]','TUC.png')")
        lSQL.Add(tSQL & "'USA, Arizona, Wupatki [US]','WUAZ.png')")
        lSQL.Add(tSQL & "'USA, Arkansas, Mount Ida [US]','MIAR.png')")
        lSQL.Add(tSQL & "'USA, Colorado, Great Sand Dunes National Park [US]','SDCO.png')")
        lSQL.Add(tSQL & "'USA, Colorado, Idaho Springs [US]','ISCO.png')")
        lSQL.Add(tSQL & "'USA, Colorado, Mesa Verde [US]','MVCO.png')")
        lSQL.Add(tSQL & "'USA, Colorado, Snowmass [IW]','SMCO.png')")
        lSQL.Add(tSQL & "'USA, Connecticut, Yale [NE]','YLE.png')")
        lSQL.Add(tSQL & "'USA, CT, Westport [NE]','WSPT.png')")
        lSQL.Add(tSQL & "'USA, Florida, Disney Wilderness Preserve [IU]','DWPF.png')")
        lSQL.Add(tSQL & "'USA, Georgia, Godfrey [US]','GOGA.png')")
        lSQL.Add(tSQL & "'USA, Hawaii, Kipapa [IU]','KIP.png')")
        lSQL.Add(tSQL & "'USA, ID, Mayfield, Camas Ranch [IW]','MFID.png')")
        lSQL.Add(tSQL & "'USA, Idaho, Auburn Hatchery [US]','AHID.png')")
        lSQL.Add(tSQL & "'USA, Idaho, Hailey [US]','HLID.png')")
        lSQL.Add(tSQL & "'USA, Idaho, Pearl Lake [IW]','PLID.png')")
        lSQL.Add(tSQL & "'USA, Illinois, Hopedale [US]','HDIL.png')")
        lSQL.Add(tSQL & "'USA, Indiana, Wyandotte Cave [IU]','WCI.png')")
        lSQL.Add(tSQL & "'USA, Iowa, State Center [US]','SCIA.png')")
        lSQL.Add(tSQL & "'USA, Kansas, Cedar Bluff [US]','CBKS.png')")
        lSQL.Add(tSQL & "'USA, Kansas, Kansas State University--Konza Prairie [US]','KSU1.png')")
        lSQL.Add(tSQL & "'USA, MA, Belchertown [NE]','QUA2.png')")
        lSQL.Add(tSQL & "'USA, MA, Chestnut Hill [NE]','BCX.png')")
        lSQL.Add(tSQL & "'USA, MA, Weston, Weston Observatory [NE]','WES.png')")
        lSQL.Add(tSQL & "'USA, Maine, Peaks-Kenny State Park [US]','PKME.png')")
        lSQL.Add(tSQL & "'USA, Massachusetts, Adam Dziewonski Observatory (Oak Ridge) [IU]','HRV.png')")
        lSQL.Add(tSQL & "'USA, ME, Machias [NE]','EMMW.png')")
        lSQL.Add(tSQL & "'USA, ME, Presque Isle [NE]','PQI.png')")
        lSQL.Add(tSQL & "'USA, ME, Waterville [NE]','WVL.png')")
        lSQL.Add(tSQL & "'USA, Michigan, Ann Arbor [US]','AAM.png')")
        lSQL.Add(tSQL & "'USA, Michigan, Grayling [US]','GLMI.png')")
        lSQL.Add(tSQL & "'USA, Minnesota, Agassiz National Wildlife Refuge [US]','AGMN.png')")
        lSQL.Add(tSQL & "'USA, Minnesota, Ely [US]','EYMN.png')")
        lSQL.Add(tSQL & "'USA, Mississippi, Oxford [US]','OXF.png')")
        lSQL.Add(tSQL & "'USA, Mississippi, Vicksburg [US]','VBMS.png')")
        lSQL.Add(tSQL & "'USA, Missouri, Cathedral Cave [IU]','CCM.png')")
        lSQL.Add(tSQL & "'USA, Montana, Bozeman [US]','BOZ.png')")
        lSQL.Add(tSQL & "'USA, Montana, Dagmar [US]','DGMT.png')")
        lSQL.Add(tSQL & "'USA, Montana, Dillon [IW]','DLMT.png')")
        lSQL.Add(tSQL & "'USA, Montana, Eagleton [US]','EGMT.png')")
        lSQL.Add(tSQL & "'USA, Montana, LASA Array [US]','LAO.png')")
        lSQL.Add(tSQL & "'USA, Montana, Missoula [US]','MSO.png')")
        lSQL.Add(tSQL & "'USA, Montana, Red Lodge [US]','RLMT.png')")
        lSQL.Add(tSQL & "'USA, Nebraska, Ogallala [US]','OGNE.png')")
        lSQL.Add(tSQL & "'USA, Nevada, Elko [US]','ELK.png')")
        lSQL.Add(tSQL & "'USA, Nevada, Topopah Spring [US]','TPNV.png')")
        lSQL.Add(tSQL & "'USA, New Hampshire, Lisbon [US]','LBNH.png')")
        lSQL.Add(tSQL & "'USA, New Mexico, Albuquerque [IU]','ANMO.png')")
        lSQL.Add(tSQL & "'USA, New York, Binghamton [US]','BINY.png')")
        lSQL.Add(tSQL & "'USA, New York, Lake Ozonia [US]','LONY.png')")
        lSQL.Add(tSQL & "'USA, NH, Franklin Falls Dam [NE]','FFD.png')")
        lSQL.Add(tSQL & "'USA, NH, Hanover [NE]','HNH.png')")
        lSQL.Add(tSQL & "'USA, North Carolina, Cliffs of the Neuse [US]','CNNC.png')")
        lSQL.Add(tSQL & "'USA, NY, Troy [NE]','TRY.png')")
        lSQL.Add(tSQL & "'USA, Ohio, Alum Creek State Park [US]','ACSO.png')")
        lSQL.Add(tSQL & "'USA, Oklahoma, Wichita Mountains [US]','WMOK.png')")
        lSQL.Add(tSQL & "'USA, Oregon, Blue Mountains Array (Baker) [US]','BMO.png')")
        lSQL.Add(tSQL & "'USA, Oregon, Corvallis [IU]','COR.png')")
        lSQL.Add(tSQL & "'USA, Oregon, Wild Horse Valley [US]','WVOR.png')")
        lSQL.Add(tSQL & "'USA, Pennsylvania, Erie [US]','ERPA.png')")
        lSQL.Add(tSQL & "'USA, Pennsylvania, Standing Stone [IU]','SSPA.png')")
        lSQL.Add(tSQL & "'USA, RI, Smithfield [NE]','BRYW.png')")
        lSQL.Add(tSQL & "'USA, South Carolina, New Hope [US]','NHSC.png')")
        lSQL.Add(tSQL & "'USA, South Dakota, Black Hills [IU]','RSSD.png')")
        lSQL.Add(tSQL & "'USA, South Dakota, EROS Data Center, Sioux Falls [US]','ECSD.png')")
        lSQL.Add(tSQL & "'USA, Southeastern Alaska, Wrangell Island, Alaska [US]','WRAK.png')")
        lSQL.Add(tSQL & "'USA, Tennessee, Tazewell [US]','TZTN.png')")
        lSQL.Add(tSQL & "'USA, Texas, Amarillo [US]','AMTX.png')")
        lSQL.Add(tSQL & "'USA, Texas, Cornudas Mountains [US]','MNTX.png')")
        lSQL.Add(tSQL & "'USA, Texas, Hockley [IU]','HKT.png')")
        lSQL.Add(tSQL & "'USA, Texas, Junction [US]','JCT.png')")
        lSQL.Add(tSQL & "'USA, Texas, Kingsville [US]','KVTX.png')")
        lSQL.Add(tSQL & "'USA, Texas, Nacogdoches [US]','NATX.png')")
        lSQL.Add(tSQL & "'USA, Utah, Cache County, Hardware Ranch [US]','HWUT.png')")
        lSQL.Add(tSQL & "'USA, Utah, Dugway, Tooele County [US]','DUG.png')")
        lSQL.Add(tSQL & "'USA, Virginia, Blacksburg [US]','BLA.png')")
        lSQL.Add(tSQL & "'USA, Virginia, Corbin (Fredericksburg Observatory) [US]','CBN.png')")
        lSQL.Add(tSQL & "'USA, VT, Waterbury [NE]','VT1.png')")
        lSQL.Add(tSQL & "'USA, Washington, Hanford [US]','HAWA.png')")
        lSQL.Add(tSQL & "'USA, Washington, Neilton Lookout [US]','NLWA.png')")
        lSQL.Add(tSQL & "'USA, Washington, Newport [US]','NEW.png')")
        lSQL.Add(tSQL & "'USA, West Virginia, Mont Chateau [US]','MCWV.png')")
        lSQL.Add(tSQL & "'USA, Wisconsin, Conover [US]','COWI.png')")
        lSQL.Add(tSQL & "'USA, Wisconsin, Jewell Farm [US]','JFWS.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Boulder Array Site 6 (Pinedale Array Site 6) [US]','BW06.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Flagg Ranch [IW]','FLWY.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Fox Creek [IW]','FXWY.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Indian Meadow [IW]','IMW.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Long Hollow [IW]','LOHW.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Moose Ponds [IW]','MOOW.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Pilot Hill [IW]','PHWY.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Rawlins [IW]','RWWY.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Red Top Meadow [IW]','REDW.png')")
        ' Another display name without a bracketed code, inserted verbatim like the rest.
        lSQL.Add(tSQL & "'USA, Wyoming, Snow King Mountain','SNOW.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, Teton Pass','TPAW.png')")
        lSQL.Add(tSQL & "'USA, Wyoming, YNP, Lake (Yellowstone--Lake) [US]','LKWY.png')")
        lSQL.Add(tSQL & "'Venezuela, Santo Domingo [IU]','SDV.png')")
        lSQL.Add(tSQL & "'Western Australia, Marble Bar [IU]','MBWA.png')")
        ' Last of the 175 statements. iCount reaches 175 only after every insert succeeds, so a
        ' failure report shows a number from 0 to 174.
        lSQL.Add(tSQL & "'Zambia, Lusaka [IU]','LSZ.png')")

        ' This sub opens its own connection instead of sharing the one from LoadDefaultPlots, so
        ' neither sub relies on the other having run.
        Using oConn As New System.Data.SqlServerCe.SqlCeConnection(DatabaseConnection)

            ' As in LoadDefaultPlots, an open failure is outside the Try and reaches the caller
            ' without a message box or a change to m_bSuccess.
            oConn.Open()

            Try

                ' Same single reused command as in LoadDefaultPlots: only CommandText changes per
                ' statement, and there is no explicit transaction.
                Dim oCmd As New SqlCeCommand
                With oCmd
                    .Connection = oConn
                    For Each sSQL In lSQL
                        .CommandText = sSQL
                        iRets = .ExecuteNonQuery
                        ' Counts only completed inserts; for example, if the last statement fails,
                        ' the message reports 174.
                        iCount = iCount + 1
                    Next
                End With

            Catch ex As Exception
                ' Same flag as in LoadDefaultPlots. Neither sub sets it back to True, so a failure
                ' in either one leaves it False.
                m_bSuccess = False
                ' The text differs from the plots message only in naming Liss data, which shows
                ' which of the two subs failed.
                MessageBox.Show("An error occurred writing the default Liss data. [" & ex.Message & "] at line " & iCount.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using

    End Sub


End Module
