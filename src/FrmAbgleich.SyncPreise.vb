Imports System.IO

Partial Public Class FrmAbgleich
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the BackgroundWorker thread and synchronises one supplier's files with the shop
    ''' database, in phases. It reads settings and imports the main file plus any separate price,
    ''' image, document, category and accessory files, tagging each row with a computed
    ''' slf_ordernumber. It then loads the shop's current articles and decides per row whether to
    ''' create, update or skip. Accepted rows get details, article, attributes, variants, prices,
    ''' images, documents, categories and accessories written. Shop articles missing from the file
    ''' are handled last. A failed import or missing setting sets e.Cancel and leaves early.
    ''' </summary>
    Private Sub BGWSyncPreise_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGWSyncPreise.DoWork
        ' Holds the result of the modal download dialog. It is shared by the image download and
        ' the document download, and the code right after each ShowDialog reads it to decide
        ' whether the local file name is kept or cleared.
        Dim bg As DialogResult
        Dim FBBefehl As String = ""
        Dim b_artikelübernehmen_text As String = ""
        ' One progress object is reused for every ReportProgress call in the run. Each call first
        ' sets Art: DGVSTATUSMELDUNG carries text in DGVStatusmeldung, and FORTSCHRITTSANZEIGE
        ' carries Counter and Rekordanzahl. Fields from an earlier report stay set unless they are
        ' overwritten.
        Dim h As New BGWProgress
        ' The handler's sender is the worker itself. The cast gives access to ReportProgress and
        ' CancellationPending. CancellationPending is polled every 10 rows in the pre-passes and
        ' several times per article in the main loop, so a cancel request takes effect within one
        ' article.
        Dim BGW As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' Phase timer. It is reset and restarted before each timed step (file import, field
        ' loading, prices, images, documents, categories, accessories), so each logged figure
        ' covers only the step just finished.
        Dim zeit As New Stopwatch()

        'Shopartikel vergleichen: 
        Dim i_Counter_Shop As Integer = 0
        ' Counts rows in whichever pass is running. It is set back to 0 before each pre-pass and
        ' before the main loop, and it appears in error messages, so "Zeile: 5" means the fifth
        ' data row of the file being scanned.
        Dim i_Counter_Lief As Integer = 0
        ' Number of rows in the imported main file. Zero skips the whole comparison and write part
        ' and only logs a message, but e.Result is still set to 100 at the end.
        Dim i_anz_Lieferant As Integer = 0
        ' The SQL text buffers below hold one statement at a time. Each is rebuilt from scratch
        ' before use, so nothing carries over between articles.
        Dim s_articles_sql As String = ""
        Dim s_articles_value As String = ""
        Dim s_article_details_sql As String = ""
        Dim s_article_details_value As String = ""
        Dim s_articles_attributes_sql As String = ""
        Dim s_articles_attributes_value As String = ""
        Dim mySQLBefehl As String = ""
        Dim mySQLCommand As MySql.Data.MySqlClient.MySqlCommand
        ' anz_article, anz_details and anz_attributes count the columns added while building the
        ' shop SELECT and later the insert/update statements. During the SELECT they decide
        ' whether a trailing comma has to be removed.
        Dim anz_article As Integer = 0
        Dim anz_details As Integer = 0
        Dim anz_attributes As Integer = 0
        ' Shop ids resolved per article. detailID and articleID are set back to 0 before each
        ' write, so a failed lookup can never reuse the previous article's ids.
        Dim articleID As Long = 0
        Dim detailID As Long = 0
        Dim articleattributesID As Long = 0
        ' Number of main-loop rows finished, including skipped ones, because it is incremented at
        ' the naechster label. It drives the progress percentage, the demo limit, the periodic
        ' cache clear and the accessory relinking every 50 rows. The deactivation phase later
        ' reuses it as the shop row count.
        Dim idx As Integer = 0
        ' Row count of LIEFERANTPREIS, taken just before the main loop. It is the denominator of
        ' the progress percentage and the figure shown in the demo notices.
        Dim i_anz_Artikel As Integer = 0

        ' The setting is read as a double and converted. An unset or zero value falls back to 100,
        ' so the cache is cleared after rows 100, 200, 300 and so on. A value of 250 would clear
        ' it after 250, 500, and so on.
        Dim shopcache_leeren_alleX As Integer = CInt(FBGetProgrammParameter("ShopcacheLeerenAlleX", FBProgramParameterType.DOUBLE, "APPPARAMETER", Nothing))
        If shopcache_leeren_alleX = 0 Then
            shopcache_leeren_alleX = 100
        End If
        ' When true, this suppresses both the periodic cache clear inside the main loop and the
        ' final clear after the deactivation phase.
        Dim shopcache_NIE_leeren As Boolean = CBool(FBGetProgrammParameter("ShopcacheNieLeeren", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing))

        'Laufzeit pro Artikel
        Dim BGWStoppuhr As New Stopwatch()

        'Zukünftig nicht mehr verfügbare Artikel: 
        Dim aktion_ArtikelNichtMehr_verfügbar As String = CStr(FBGetProgrammParameter("ARTIKNICHTMEHRVORHANDEN", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' "EIN" means shop ordernumbers equal the file numbers. Any other value makes every shop
        ' number AktuellerLieferantKuerzel & "-" & number: supplier AB and file number 1234 give
        ' AB-1234. The same rule applies to the shop SELECT filter, main-article numbers,
        ' accessory numbers and the prefix stripping in the deactivation phase.
        Dim lieferantenanzahl As String = CStr(FBGetProgrammParameter("LIEFERANTENANZAHL", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        ' Result of the ARTIKUEBERNEHMEN condition for the current row. After the accept/skip
        ' decision has been made, the field loops reuse it as scratch storage for evaluated
        ' boolean field values.
        Dim b_artikel_übernehmen As Boolean = False
        Dim wert_S As String = ""
        Dim wert_I As Integer = 0
        Dim wert_D As Double = 0
        ' Scratch value for single-id and count lookups. Each use reads the result of the query
        ' just run, so no value is needed after the next query overwrites it.
        Dim intermedious As Long = 0
        Dim wert_T As Date = Now()

        'Alle Daten holen - als Dictionary
        Dim DictData As New Hashtable
        ' Values for s_articles_details, evaluated against the current row, so each variant keeps
        ' its own detail data. Same key scheme as DictData. All three dictionaries are cleared at
        ' the start of each accepted row.
        Dim DictData_zwischen As New Hashtable

        'physische Feldzuweisung
        Dim dataattribute As New Hashtable
        ' When true, the comparison against the shop snapshot is skipped, so every accepted
        ' existing article is written again even if nothing changed.
        Dim b_forceUpdate As Boolean = CBool(FBGetProgrammParameter("ForceUpdate", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))

        ' Set to True at the first differing compared field. The comparison loop then jumps to
        ' vergleichende, so later fields are not inspected once one difference is found.
        Dim b_Updaten As Boolean = False
        Dim FeldZuweisungen_ROW As DataRow = Nothing
        Dim FBZuweisung As String = ""
        Dim Feldname As String = ""
        Dim zieltabelle As String = ""

        'Medienmanager
        Dim meMediaStruct As New MediaUploadStruct

        ' True when fullordernumber was not found in the shop snapshot. It decides insert versus
        ' update. It also decides whether the "no update" settings for prices, images, documents,
        ' categories and accessories apply, because those apply only to existing articles.
        Dim b_artikel_ist_neu As Boolean = False
        ' First shop snapshot row with the same ordernumber. It supplies the shop-side values in
        ' the field comparison; its columns are named after the UNTERSCHIED field names.
        Dim rowShopArtikel As DataRow
        Dim ROW_ShopArtikelDetail() As DataRow
        ' Copy of the main table, taken after slf_ordernumber has been filled. The main-article
        ' row of a variant is looked up here by varhauptartnr, separately from the table the main
        ' loop enumerates.
        Dim dt_zwischen As DataTable
        ' All rows whose slf_ordernumber equals the main-article number. Only the first match is
        ' used, as ROW_LF, to evaluate the s_articles fields.
        Dim h_ROW_LF() As DataRow
        Dim ROW_LF As DataRow
        ' main_detail_id read back from s_articles. It is compared with the id of the detail that
        ' has kind=1, so the article points to its single main detail.
        Dim l_maindetailID As Long = 0
        Dim preis_ROW As DataRow
        ' This first instance is replaced before each download by a new dialog. Each one is
        ' disposed after its ShowDialog returns.
        Dim frmDownload_Formular As New FrmDownload

        Dim ordernumber As String = ""
        ' Formula that yields the supplier's article number from a row. It is fetched once and
        ' evaluated in the first pass and again for each row in the main loop.
        Dim s_ordernumber_FBZuweisung As String = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "ordernumber", -100, FB_CON_LieferantTabelle)
        ' The number as stored in the shop, with the supplier prefix when lieferantenanzahl is not
        ' "EIN". It is used for shop lookups and for the ordernumber column written to
        ' s_articles_details.
        Dim fullordernumber As String = ""

        'Varianten
        Dim varhauptartnr As String = ""
        Dim s_varhauptartikelnummer_FBZuweisung As String = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARHAUPTARTIKELNUMMER", -100, FB_CON_LieferantTabelle)
        ' Main-article number with the supplier prefix. It is written to
        ' s_articles.slf_hauptartnr, and it is how all variants of one main article find the
        ' shared s_articles row.
        Dim vararticlenumber As String = ""
        Dim varisthauptartikel As Boolean = False
        ' Formula for SLF_VARISTHAUPTARTIKEL. It is evaluated only when the row is not a variant.
        Dim s_varisthauptartikel_fbzuweisung As String = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARISTHAUPTARTIKEL", -100, FB_CON_LieferantTabelle)
        Dim varistvariante As Boolean = False
        ' Formula for SLF_VARISTVARIANTE. A failed evaluation logs an error and leaves the row
        ' treated as a non-variant.
        Dim s_varisvariante_FBZuweisung As String = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARISTVARIANTE", -100, FB_CON_LieferantTabelle)
        Dim varisstandardvariante As Boolean = False
        ' Formula for SLF_VARISTSTANDARD. It is evaluated only for variants, and a true result
        ' makes this detail the article's main_detail_id.
        Dim s_varisstandard_FBZuweisung As String = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARISTSTANDARD", -100, FB_CON_LieferantTabelle)

        ' The variant arrays have six slots, but only indexes 1 to 3 are used. The index is the
        ' variant dimension: group name in varauspraegung, option value in varvariante, option
        ' position in variantenpos.
        Dim varvariante(5) As String
        Dim s_varvariante_FBZuweisung(5) As String
        s_varvariante_FBZuweisung(1) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARVARIANTE1", -100, FB_CON_LieferantTabelle)
        s_varvariante_FBZuweisung(2) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARVARIANTE2", -100, FB_CON_LieferantTabelle)
        s_varvariante_FBZuweisung(3) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARVARIANTE3", -100, FB_CON_LieferantTabelle)
        Dim varauspraegung(5) As String
        Dim s_varauspraegung_FBZuweisung(5) As String
        s_varauspraegung_FBZuweisung(1) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARAUSPRAEGUNG1", -100, FB_CON_LieferantTabelle)
        s_varauspraegung_FBZuweisung(2) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARAUSPRAEGUNG2", -100, FB_CON_LieferantTabelle)
        s_varauspraegung_FBZuweisung(3) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARAUSPRAEGUNG3", -100, FB_CON_LieferantTabelle)
        Dim variantenpos(5) As Integer
        Dim s_varvariante_pos_FBZuweisung(5) As String
        s_varvariante_pos_FBZuweisung(1) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARVARIANTEPOS1", -100, FB_CON_LieferantTabelle)
        s_varvariante_pos_FBZuweisung(2) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARVARIANTEPOS2", -100, FB_CON_LieferantTabelle)
        s_varvariante_pos_FBZuweisung(3) = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARVARIANTEPOS3", -100, FB_CON_LieferantTabelle)
        Dim iShopvariantendarstellung As Integer = 0
        ' Formula whose integer result is written as the type of the configurator set. An empty
        ' formula leaves 0.
        Dim s_varvardarstellung_FBZuweisung As String = mdlLL_Felder.GetFeldzuweisung("s_articles_details", "SLF_VARDARSTELLUNG", -100, FB_CON_LieferantTabelle)
        Dim lShopconfigurator_set_id As Long = 0
        Dim sqlast As String = ""

        Dim a_Variantenbedingung As New Hashtable
        a_Variantenbedingung.Clear()
        ' Configurator group ids for dimensions 1 to 3. They are reset per variant, and a 0 means
        ' the dimension has no group name.
        Dim l_configurator_GroupID(5) As Long
        Dim i_configurator_group_id As Integer = 0
        Dim i_configurator_option_id As Integer = 0
        ' Option ids per dimension. After the variant section they also drive the image mapping
        ' rules, so a variant image is tied to the same options that were written for the detail.
        Dim l_configurator_optionID(5) As Long
        Dim ifile As Integer = 0

        'Hersteller
        Dim supplier As String = ""
        ' Formula for the manufacturer name. An empty formula or empty result means the article
        ' needs a supplierID from the normal s_articles field assignments instead.
        Dim s_supplier_fbzuweisung As String = mdlLL_Felder.GetFeldzuweisung("s_articles", "SLF_HERSTELLERNAME", -100, FB_CON_LieferantTabelle)
        Dim i_supplierid As Long = 0
        ' Run-wide cache from manufacturer name to shop id. Each name is looked up or created once
        ' per run. Hashtable keys are compared case-sensitively by default, so "Acme" and "ACME"
        ' are cached separately.
        Dim ahTabelleShop_supplier As New Hashtable

        '------------------------------------------------------------------------------------------
        'Preise
        Dim isLFTABLEPreiseGleichFeldlisteLIEFERANTENTABELLE As Boolean = CBool(FBGetProgrammParameter("LokalDateiPreiseWieFeldliste", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' Existing articles keep their prices when this is set; new articles still get prices.
        ' NOABGLEICHPREISE below switches price writing off for both.
        Dim nopriceupdate As Boolean = CBool(FBGetProgrammParameter("PreisNoUpdate", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim dtpreise As DataTable
        Dim noPreisabgleich As Boolean = CBool(FBGetProgrammParameter("NOABGLEICHPREISE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim UFPreisOrdernumber As String = CStr(FBGetProgrammParameter("LokalDateiPreiseOrderNumber", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim PreiseordernumberROW() As DataRow = Nothing
        Dim pricerow As DataRow = Nothing

        ' Price tiers 0 to 9 per customer group: start quantity in a_pfrom, price, pseudo price
        ' and base price. The arrays have eleven slots, but only 0 to 9 are filled.
        Dim a_ppseudoprice(10) As Double
        Dim a_pfrom(10) As Integer
        Dim a_pprice(10) As Double
        Dim a_pbaseprice(10) As Double
        ' Price of tier 0 for the current customer group. The discount percentage of every tier is
        ' computed against it.
        Dim d_baseprice_einkauf As Double = 0
        Dim d_prozent As Double = 0
        Dim strInsert As String = ""
        ' Value tuples for one customer group. They are collected from the highest tier down and
        ' then reversed, so they are appended in ascending quantity order.
        Dim al_Werte As New List(Of String)
        ' The "to" value written for the tier being added. It starts as "beliebig" for the highest
        ' filled tier, and each lower tier gets the next higher start quantity minus one.
        Dim strParentFromWENN0 As String = ""
        Dim pFYFeldzuweisung As String = ""
        Dim i_pricecount As Integer = 0

        ' File name of the price source. It only appears in the log entries after the main file
        ' import.
        Dim sLFTABLEPreise As String = CStr(FBGetProgrammParameter("LOKALDATEIPreise", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLETRENNER As String = CStr(FBGetProgrammParameter("LOKALDATEIPreiseTRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLETYP As String = CStr(FBGetProgrammParameter("LOKALDATEIPreiseTYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim isLFTABLEPreiseHATHEADER As Boolean = CBool(FBGetProgrammParameter("LOKALDATEIPreiseHASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLECSVQUOTE As Char = CChar(CStr(FBGetProgrammParameter("LOKALDATEIPreiseQUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
        Dim sLFTABLECSVVAR As String = CStr(FBGetProgrammParameter("LOKALDATEIPreiseVAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim sLFTABLECSVCODE As String = CStr(FBGetProgrammParameter("LOKALDATEIPreiseCODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        ' Set when at least one tier tuple was built for any customer group. The insert is
        ' executed only then, because the header without tuples is not a complete statement.
        Dim Datensatz_wurde_geschrieben_VK As Boolean = False
        ' Formula that yields the article number from a row of the separate price file. It fills
        ' that table's slf_ordernumber column.
        Dim pPriceOrdernumber As String = ""

        'Bilder
        Dim s_articles_img_value As String = ""
        Dim cmdBild As New MySql.Data.MySqlClient.MySqlCommand
        ' Id of the s_articles_img row just inserted, taken from the query result. For variants it
        ' becomes the parent_id of the detail-level image row and the image_id of the mapping.
        Dim l_imageID As Long = 0
        Dim l_mappingID As Long = 0
        Dim isLFTABLEBilderWieFeldliste As Boolean = CBool(FBGetProgrammParameter("LokalDateiBILDERWieFeldliste", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' NOABGLEICHBILDER skips images for every article. BILDERNOUPDATE on the next line skips
        ' them only for existing articles.
        Dim NoMediagalerieUpdate As Boolean = CBool(FBGetProgrammParameter("NOABGLEICHBILDER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim b_mediagallerieNoUpdate As Boolean = CBool(FBGetProgrammParameter("BILDERNOUPDATE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' Called once, before the main loop, ahead of any image upload.
        Wasserzeichen_Initialisieren()

        Dim ibildnummer As Integer = 0
        'Lieferantentabelle
        Dim dt_lf_bilder As DataTable
        Dim drdt_lf_bilder() As DataRow = Nothing
        Dim drzeile_lf_bilder As DataRow = Nothing
        ' Per image slot 1 to 6: local file path, shop file name and web URL. The three matching
        ' formula arrays are filled once below.
        Dim LieferantendateinameBild(10) As String
        Dim ShopDateinameBild(10) As String
        Dim LieferantendateinameWebBild(10) As String
        Dim LieferantendateinameBildprefix_feldzuweisung(10) As String
        Dim LieferantendateinameBild_feldzuweisung(10) As String
        Dim LieferantendateinameWebBild_feldzuweisung(10) As String

        ' Loads three formulas per image slot: local file name, shop image name and web URL, e.g.
        ' swimagelocalfilename1 for slot 1. An empty formula disables that part for the slot.
        For ibildnummer = 1 To 6
            LieferantendateinameBildprefix_feldzuweisung(ibildnummer) = mdlLL_Felder.GetFeldzuweisung("s_articles_img", "swimagelocalfilename" & ibildnummer.ToString, -100, FB_CON_LieferantTabelle)
            LieferantendateinameBild_feldzuweisung(ibildnummer) = mdlLL_Felder.GetFeldzuweisung("s_articles_img", "swimagename" & ibildnummer.ToString, -100, FB_CON_LieferantTabelle)
            LieferantendateinameWebBild_feldzuweisung(ibildnummer) = mdlLL_Felder.GetFeldzuweisung("s_articles_img", "swimagewebfilename" & ibildnummer.ToString, -100, FB_CON_LieferantTabelle)
        Next

        ' Both flags are copied into the media struct before each image upload.
        Dim b_CheckFTPSize As Boolean = CBool(FBGetProgrammParameter("BILDCHECKFTPSIZE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim bThumbnail_immer_generieren As Boolean = CBool(FBGetProgrammParameter("BILDTHUMBNAILIMMERGENERIEREN", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEBilder As String = CStr(FBGetProgrammParameter("LOKALDATEIBilder", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEBilderTRENNER As String = CStr(FBGetProgrammParameter("LOKALDATEIBilderTRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEBilderTYP As String = CStr(FBGetProgrammParameter("LOKALDATEIBilderTYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim isLFTABLEBilderHATHEADER As Boolean = CBool(FBGetProgrammParameter("LOKALDATEIBilderHASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEBilderCSVQUOTE As Char = CChar(CStr(FBGetProgrammParameter("LOKALDATEIBilderQUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
        Dim sLFTABLEBilderCSVVAR As String = CStr(FBGetProgrammParameter("LOKALDATEIBilderVAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim sLFTABLEBilderCSVCODE As String = CStr(FBGetProgrammParameter("LOKALDATEIBilderCODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim BildOrdernumberZuweisung As String = ""

        '-------------------------------------------------------------------
        'Artikeldokumente laden
        Dim s_articles_downloads_sql As String = ""
        Dim cmdBildzuweisung As New MySql.Data.MySqlClient.MySqlCommand
        ' NOABGLEICHDokumente skips documents for every article. DOKUMENTENOUPDATE on the next
        ' line skips them only for existing articles.
        Dim noDocumentupdate As Boolean = CBool(FBGetProgrammParameter("NOABGLEICHDokumente", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim b_WebdocumentNoUpdate As Boolean = CBool(FBGetProgrammParameter("DOKUMENTENOUPDATE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim UFdokumentnumberName As String = CStr(FBGetProgrammParameter("LokalDateiDokumenteOrderNumber", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))

        'Lieferantentabelle
        Dim dt_lf_Dokumente As DataTable
        Dim drdt_lf_Dokumente() As DataRow = Nothing
        Dim drzeile_lf_Dokumente As DataRow = Nothing
        ' True means document formulas are evaluated against a copy of the main file. Otherwise a
        ' separate DOKUMENTE file is imported.
        Dim isLFTABLEDokumenteWieFeldliste As Boolean = CBool(FBGetProgrammParameter("LokalDateiDokumenteWieFeldliste", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim ShopDateinameDokument(10) As String
        Dim LieferantendateinameDokument_feldzuweisung(10) As String
        Dim LieferantendateinameDokument(10) As String
        Dim LieferantendateinameDokumentprefix_feldzuweisung(10) As String
        Dim LieferantendateinameWebDokument(10) As String
        Dim LieferantendateinameWebDokument_feldzuweisung(10) As String
        Dim idokumentnummer As Integer = 0

        ' Four document slots, each with a shop file name formula, a local file name formula and a
        ' web URL formula.
        For idokumentnummer = 1 To 4
            LieferantendateinameDokument_feldzuweisung(idokumentnummer) = mdlLL_Felder.GetFeldzuweisung("s_articles_downloads", "swfilename" & idokumentnummer.ToString, -100, FB_CON_LieferantTabelle)
            LieferantendateinameDokumentprefix_feldzuweisung(idokumentnummer) = mdlLL_Felder.GetFeldzuweisung("s_articles_downloads", "swfilelocalfilename" & idokumentnummer.ToString, -100, FB_CON_LieferantTabelle)
            LieferantendateinameWebDokument_feldzuweisung(idokumentnummer) = mdlLL_Felder.GetFeldzuweisung("s_articles_downloads", "swfilewebfilename" & idokumentnummer.ToString, -100, FB_CON_LieferantTabelle)
        Next

        ' Copied into the media struct before each document upload.
        Dim b_DokumentCheckFTPSize As Boolean = CBool(FBGetProgrammParameter("DOKUMENTCHECKFTPSIZE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEDokumente As String = CStr(FBGetProgrammParameter("LOKALDATEIDokumente", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEDokumenteTRENNER As String = CStr(FBGetProgrammParameter("LOKALDATEIDokumenteTRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEDokumenteTYP As String = CStr(FBGetProgrammParameter("LOKALDATEIDokumenteTYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim isLFTABLEDokumenteHATHEADER As Boolean = CBool(FBGetProgrammParameter("LOKALDATEIDokumenteHASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEDokumenteCSVQUOTE As Char = CChar(CStr(FBGetProgrammParameter("LOKALDATEIDokumenteQUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
        Dim sLFTABLEDokumenteCSVVAR As String = CStr(FBGetProgrammParameter("LOKALDATEIDokumenteVAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim sLFTABLEDokumenteCSVCODE As String = CStr(FBGetProgrammParameter("LOKALDATEIDokumenteCODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim sLokalordnerDokumente As String = CStr(FBGetProgrammParameter("LokalordnerDokumente", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        If Strings.Right(sLokalordnerDokumente, 1) <> "\" And Strings.Right(sLokalordnerDokumente, 1) <> "/" Then
            sLokalordnerDokumente &= "/"
        End If
        Dim DokumentOrdernumberZuweisung As String = ""

        '-------------------------------------------------------------------
        'Kategorien
        Dim s_articles_categories_sql As String = ""
        Dim cmdKategorie As New MySql.Data.MySqlClient.MySqlCommand
        ' NOABGLEICHKATEGORIEN switches off both the loading of a category file and the category
        ' section of each article. KATNOUPDATE below affects only existing articles.
        Dim noKategorieupdate As Boolean = CBool(FBGetProgrammParameter("NOABGLEICHKATEGORIEN", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim isLFTABLEKategorienWieFeldliste As Boolean = CBool(FBGetProgrammParameter("LOKALDATEIKATEGORIENWIEFELDLISTE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim b_kategorieNoUpdate As Boolean = CBool(FBGetProgrammParameter("KATNOUPDATE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' Separator used to split a category tree string. Its first character is passed to
        ' Kat_Anlegen_Aufloesen, and a tree value without it is rejected.
        Dim strTrenner As String = CStr(FBGetProgrammParameter("KatTreeTrenner", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' Category ids already queued for the current article. It prevents duplicate (articleID,
        ' categoryID) tuples in one insert and later drives the rows written to
        ' s_articles_categories_ro.
        Dim AssignedKategorien As New List(Of Long)
        Dim kategorie As String = ""
        ' Per category slot 1 to 6: the resolved category id and the tree string it came from.
        Dim iKategorie(10) As Integer
        Dim s_katID_FBZuweisung(10) As String
        Dim kategorieTree2(10) As String
        Dim s_kattree_FBZuweisung(10) As String
        Dim anz_kategorien As Integer = 0
        Dim ikategorienummer As Integer = 0

        ' A slot is filled either by an id formula (swcatID) or by a tree formula (swcattree); the
        ' id formula wins when both exist. The Trim makes formulas of only spaces count as empty
        ' in the later Length checks.
        For ikategorienummer = 1 To 6
            s_katID_FBZuweisung(ikategorienummer) = mdlLL_Felder.GetFeldzuweisung("s_categories", "swcatID" & ikategorienummer.ToString, -100, FB_CON_LieferantTabelle).Trim
            s_kattree_FBZuweisung(ikategorienummer) = mdlLL_Felder.GetFeldzuweisung("s_categories", "swcattree" & ikategorienummer.ToString, -100, FB_CON_LieferantTabelle).Trim
        Next

        ' Stays Nothing when categories are not synced. The per-article category section checks
        ' noKategorieupdate before touching it.
        Dim dt_lf_Kategorien As DataTable = Nothing
        Dim drdt_lf_Kategorien() As DataRow = Nothing
        Dim drzeile_lf_Kategorien As DataRow = Nothing

        Dim LOKALDATEIKATEGORIEN As String = CStr(FBGetProgrammParameter("LOKALDATEIKATEGORIEN", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEKategorienTRENNER As String = CStr(FBGetProgrammParameter("LOKALDATEIKATEGORIENTRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEKategorienTYP As String = CStr(FBGetProgrammParameter("LOKALDATEIKategorienTYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim isLFTABLEKategorienHATHEADER As Boolean = CBool(FBGetProgrammParameter("LOKALDATEIKategorienHASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEKategorienCSVQUOTE As Char = CChar(CStr(FBGetProgrammParameter("LOKALDATEIKategorienQUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
        Dim sLFTABLEKategorienCSVVAR As String = CStr(FBGetProgrammParameter("LOKALDATEIKategorienVAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim sLFTABLEKategorienCSVCODE As String = CStr(FBGetProgrammParameter("LOKALDATEIKategorienCODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim UFkategorieOrdernumberName As String = ""

        'kategorienüberprüfen: trennzeichen muss gegeben sein - sonst gibt es 
        'einen Abbruch
        If Not noKategorieupdate And strTrenner.Trim = "" Then
            Meldung = "Kategorien sollen abgeglichen werden - es ist aber kein Trennzeichen definiert --> Abbruch"
            h.Art = BGWProgressArt.DGVSTATUSMELDUNG
            h.DGVStatusmeldung = Meldung
            BGW.ReportProgress(0, h)
            e.Cancel = True
            Exit Sub
        End If

        '-------------------------------------------------------------------
        'Zubehör Tabelle
        Dim noZUBEHÖRupdate As Boolean = CBool(FBGetProgrammParameter("NOABGLEICHZUB", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' NOABGLEICHZUB also decides whether the ZUB file is read at all. ZUBNOUPDATE only spares
        ' existing articles.
        Dim b_ZubNoUpdate As Boolean = CBool(FBGetProgrammParameter("ZUBNOUPDATE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim ZubehörROW() As DataRow = Nothing
        Dim Zubehör_ROW As DataRow = Nothing
        ' Placeholder value written to relatedarticle for each accessory tuple. It starts at -1
        ' and counts down, so the tuples of one insert differ even before the accessory article
        ' ids are known.
        Dim Ordernumberindex As Integer = 0
        Dim ZubArtnrSpalte As String = ""
        Dim Zubrelatedarticle_db As String = ""
        ' articleIDs whose accessory rows were already deleted in this run. Variants share one
        ' s_articles row, so a later variant of the same article adds its accessories instead of
        ' wiping those written by an earlier one.
        Dim AssignedRelatedArticle As New List(Of Long)
        AssignedRelatedArticle.Clear()
        Dim ZubHauptartnrSpalte As String = ""
        Dim Zubordernumber_db As String = ""

        ' The formulas for the accessory number and the main-article number. After the ZUB file is
        ' read they are reduced to plain column names of that file.
        Zubrelatedarticle_db = mdlLL_Felder.GetFeldzuweisung("s_articles_relationships", "zubartnr", -100, FB_CON_LieferantTabelle)
        Zubordernumber_db = mdlLL_Felder.GetFeldzuweisung("s_articles_relationships", "zubhauptartnr", -100, FB_CON_LieferantTabelle)

        'Eigentabelle: 
        Dim ZubLFdateiname As String = CStr(FBGetProgrammParameter("LOKALDATEIZub", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEZubTRENNER As String = CStr(FBGetProgrammParameter("LOKALDATEIZubTRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEZubTYP As String = CStr(FBGetProgrammParameter("LOKALDATEIZubTYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim isLFTABLEZUBTABELLEHATHEADER As Boolean = CBool(FBGetProgrammParameter("LOKALDATEIZubHASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Dim sLFTABLEZubCSVQUOTE As Char = CChar(CStr(FBGetProgrammParameter("LOKALDATEIZubQUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
        Dim sLFTABLEZubCSVVAR As String = CStr(FBGetProgrammParameter("LOKALDATEIZubVAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper
        Dim sLFTABLEZubCSVCODE As String = CStr(FBGetProgrammParameter("LOKALDATEIZubCODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)).ToUpper

        'Zuweisungsfragen 
        FBBefehl = "Select Stringvalue from Liefparameter where liefparameter.paraname='ARTIKUEBERNEHMEN';"
        ' The second argument is the fallback passed to the lookup. The check below only stops the
        ' run when the stored condition is blank.
        b_artikelübernehmen_text = FBGetOneStringValue(FBBefehl, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)

        ' --------------------------------------------------------------------------
        ' Prüfung ob alle notwendigen Angaben vorhanden sind. 
        ' Ansonsten --> Abbruch
        ' --------------------------------------------------------------------------
        If b_artikelübernehmen_text.Trim.Length = 0 Then
            Meldung = "Keine Bedingung hinterlegt, ob der Artikel übernommen werden soll oder nicht --> Abbruch."
            h.Art = BGWProgressArt.DGVSTATUSMELDUNG
            h.DGVStatusmeldung = Meldung
            BGW.ReportProgress(0, h)
            e.Cancel = True
            Exit Sub
        End If

        '-------------------------------------------------------------------
        'Artikeldaten werden eingelesen. 
        Statistik_NeueArtikel.Clear()
        Statistik_GeänderteArtikel.Clear()
        Statistik_NichtUebernehmen.Clear()
        Statistik_unveränderteArtikel.Clear()
        Statistik_zusperrendeArtikel.Clear()

        ' Cleared so each manufacturer is looked up again in the shop at least once per run.
        ahTabelleShop_supplier.Clear()

        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
        h.DGVStatusmeldung = "Preisliste wird importiert..."
        BGW.ReportProgress(0, h)

        zeit.Reset()
        zeit.Start()

        ' The previous run's table is dropped so the import creates LIEFERANTPREIS fresh, without
        ' old rows or the slf_ordernumber column added last time. Errors while removing are
        ' ignored.
        Try
            If FBDataset.Tables.Contains("LIEFERANTPREIS") Then
                FBDataset.Tables("LIEFERANTPREIS").Clear()
                FBDataset.Tables.Remove("LIEFERANTPREIS")
            End If
        Catch ex As Exception
        End Try

        ' Imports the main file. On failure the file name is logged and the run is cancelled
        ' before the shop is read.
        If Not (Dateieinlesen(GetQuelldateiCSVIWerte("FELDER", "LIEFERANTPREIS"))) Then
            h.Art = BGWProgressArt.DGVSTATUSMELDUNG
            h.DGVStatusmeldung = "Fehler beim Versuch die Preisdatei zu importieren."
            BGW.ReportProgress(0, h)
            Protokoll.WriteEntry(sLFTABLEPreise, 999)
            e.Cancel = True
            Exit Sub
        End If

        Meldung = "Datei eingelesen: " & vbCrLf & sLFTABLEPreise
        Protokoll.WriteEntry(Meldung, 999)

        Protokoll.WriteEntryProcedure("Zeit dafür: " & zeit.ElapsedMilliseconds.ToString, 999)

        ' Row count used in the status message and as Rekordanzahl; a count of 0 skips everything
        ' below.
        i_anz_Lieferant = FBDataset.Tables("LIEFERANTPREIS").Rows.Count
        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
        h.DGVStatusmeldung = i_anz_Lieferant & " Artikeldaten werden eingelesen."
        h.Counter = i_Counter_Shop
        h.Rekordanzahl = i_anz_Lieferant
        BGW.ReportProgress(0, h)
        Protokoll.WriteEntryProcedure(i_anz_Lieferant & " Artikeldaten werden eingelesen.", 999)

        zeit.Reset()
        zeit.Start()

        If i_anz_Lieferant = 0 Then
            Meldung = "Es wurden keine einzulesenden Artikeldaten gefunden."
            Protokoll.WriteEntryProcedure(Meldung, 999)
        Else

            ' All active, visible field assignments. Every field loop in the main loop iterates
            ' this table, so a field left out here is neither evaluated nor written.
            FBBefehl = "Select * from Feldzuweisungen where upper(inaktiv)='FALSE' and invisible=0;"
            FBFillDataset("Feldzuweisungen", FBDataAdapter_Feldzuweisungen, "", FBBefehl, "", FB_CON_LieferantTabelle, Nothing)
            Protokoll.WriteEntryProcedure("Zeit für Felder einlesen (1): " & zeit.ElapsedMilliseconds.ToString, 999)
            zeit.Reset()
            zeit.Start()

            ' The subset of assignments marked UNTERSCHIED. Only these fields are selected from
            ' the shop and compared, so a change in any other field does not by itself trigger an
            ' update.
            FBBefehl = "Select * from Feldzuweisungen where upper(UNTERSCHIED)='TRUE' and upper(inaktiv)='FALSE' and invisible=0;"
            FBFillDataset("Feldzuweisungen_UNTERSCHIED", FBDataAdapter_Feldzuweisungen_Unterschied, "", FBBefehl, "", FB_CON_LieferantTabelle, Nothing)

            ' The SELECT is built from the UNTERSCHIED fields of the three shop tables. Each
            ' column is table-qualified, and the result column carries the bare field name, so
            ' rowShopArtikel(Feldname) finds it later.
            s_article_details_sql = "Select "
            anz_details = 0
            anz_article = 0

            ' Zieltabelle is lowercased before comparing, so "S_Articles" in the assignment table
            ' also matches.
            For Each unterschiedROW As DataRow In FBDataset.Tables("Feldzuweisungen_Unterschied").Rows
                'In die Dictionaries kommen alle Daten - für die tieferen Vergleiche;
                'nur die Felder mit Unterschiedsprüfung werden aus dem Shop geladen. 
                If StringNOTDBNull(unterschiedROW("Zieltabelle").ToString.ToLower, "") = "s_articles_details" Then
                    s_article_details_sql &= "s_articles_details." & unterschiedROW("Feldname").ToString & ","
                    anz_details += 1
                End If
                If StringNOTDBNull(unterschiedROW("Zieltabelle").ToString.ToLower, "") = "s_articles" Then
                    s_article_details_sql &= "s_articles." & unterschiedROW("Feldname").ToString & ","
                    anz_article += 1
                End If
                If StringNOTDBNull(unterschiedROW("Zieltabelle").ToString.ToLower, "") = "s_articles_attributes" Then
                    s_article_details_sql &= "s_articles_attributes." & unterschiedROW("Feldname").ToString & ","
                    anz_attributes += 1
                End If
            Next

            ' The main loop finds shop rows by ordernumber, so that column is added when no
            ' UNTERSCHIED field already contains the text "ordernumber".
            If Not (s_article_details_sql.ToLower.Contains("ordernumber")) Then
                s_article_details_sql &= "s_articles_details.ordernumber,"
                anz_details += 1
            End If

            ' Cuts the last comma. Because ordernumber is added whenever it is missing, at least
            ' one column exists at this point, so a comma is always there to cut.
            If anz_details > 0 Or anz_article > 0 Or anz_attributes > 0 Then
                s_article_details_sql = Strings.Left(s_article_details_sql, s_article_details_sql.Length - 1)
            End If

            s_article_details_sql &= vbCrLf
            s_article_details_sql &= " from s_articles_details " & vbCrLf
            s_article_details_sql &= " LEFT OUTER JOIN `s_articles` ON (`s_articles_details`.`articleID` = `s_articles`.`id`)" & vbCrLf
            ' Below version 5600 attributes are joined through the article id; from 5600 on they
            ' are joined through the detail id. A value of 5500 takes the first join.
            If SWVersionInteger < 5600 Then
                s_article_details_sql &= " LEFT OUTER JOIN `s_articles_attributes` ON (`s_articles`.`id` = `s_articles_attributes`.`articleID`)" & vbCrLf
            Else
                s_article_details_sql &= " LEFT OUTER JOIN `s_articles_attributes` ON (`s_articles_details`.`id` = `s_articles_attributes`.`articledetailsID`)" & vbCrLf
            End If
            ' This extra join condition is added in both branches, so each detail row gets at most
            ' its own attributes row.
            s_article_details_sql &= "   AND (`s_articles_attributes`.`articledetailsID` = `s_articles_details`.`id`)" & vbCrLf
            'Nur die Datensätze des aktuellen Lieferanten herausholen. 
            If lieferantenanzahl = "EIN" Then
                s_article_details_sql &= ";"
            Else
                s_article_details_sql &= " where `s_articles_details`.`ordernumber` like '" & AktuellerLieferantKuerzel.ToLower & "-%';"
            End If
            Protokoll.WriteEntry("Shopdaten vergleichen: " & s_article_details_sql, 10)
            ' The shop snapshot is taken once. Articles created later in the loop are not added to
            ' it, so the deactivation phase sees only articles that existed before the run.
            MySQLFillDataset("Shopartikel", mysqldataadapter_Shopartikel, "", s_article_details_sql, "")

            Startzeit_Vorgang = DateAndTime.Timer

            ' Adds the column that every later lookup (main-article row, deactivation check) uses.
            ' The pass below fills it with the evaluated article number of each row.
            FBDataset.Tables("Lieferantpreis").Columns.Add("slf_ordernumber", Type.GetType("System.String"))
            ' First pass: it only computes slf_ordernumber for every main-file row, so any row can
            ' later be found by number, regardless of the order in which rows are processed.
            For Each preis_ROW In FBDataset.Tables("LIEFERANTPREIS").Rows
                i_Counter_Lief += 1

                ' Each evaluation needs the row loaded first: variables and fields are cleared,
                ' the row's columns are added, and LL_DefineVars_and_fields is called in
                ' ORDERNUMBER mode.
                LL19.LL_CurrentDataRow = preis_ROW
                LL19.LL.Variables.Clear()
                LL19.LL.Fields.Clear()
                LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                LL_DefineVars_and_fields(True, "ORDERNUMBER")

                Try
                    ordernumber = StringNOTDBNull(LL19.LL.EvaluateExpression(s_ordernumber_FBZuweisung, True), "")
                Catch ex As Exception
                    Meldung = "Zeile: " & i_Counter_Lief.ToString & " da stimmt was nicht bei der Zuweisung der Artikelnummer in der Preisedatei (3): " & ex.Message
                    Protokoll.WriteErrorEntry(Meldung)
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = Meldung
                    BGW.ReportProgress(0, h)
                End Try
                ' A blank number leaves slf_ordernumber as DBNull for this row, so no later lookup
                ' by number matches it.
                If ordernumber.Trim = "" Then
                    Meldung = "Die Ordernumber (Artikelnummer) ist leer - die Preiszuweisung kann hier nicht stattfinden."
                    Protokoll.WriteErrorEntry(Meldung)
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = Meldung
                    BGW.ReportProgress(0, h)
                Else
                    preis_ROW("slf_ordernumber") = ordernumber
                End If

                ' Cancellation is checked on every tenth row, e.g. rows 10, 20 and 30, so a cancel
                ' request takes effect within ten rows.
                If i_Counter_Lief Mod 10 = 0 Then
                    If BGW.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            Next

            Protokoll.WriteEntry("Hauptartikeltabelle wird kopiert.", 10)
            ' The copy is taken after the first pass, so dt_zwischen carries the filled
            ' slf_ordernumber column.
            dt_zwischen = FBDataset.Tables("Lieferantpreis").Copy

            ' Formula that reads the article number from the separate price file. It is only used
            ' when prices do not come from the main file.
            FBBefehl = "Select first 1 Feldzuweisung from Feldzuweisungen where feldname='swpriceordernumber';"
            pPriceOrdernumber = FBGetOneStringValue(FBBefehl, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)

            ' --------------------------------------------------------------------------------
            ' Preise einlesen
            ' --------------------------------------------------------------------------------
            If isLFTABLEPreiseGleichFeldlisteLIEFERANTENTABELLE Then
                dtpreise = FBDataset.Tables("Lieferantpreis").Copy
                Protokoll.WriteEntry("Preisetabelle identisch zur Lieferanttabelle", 999)
            Else
                Protokoll.WriteEntry("Es gibt eine separate Preisetabelle - deren Daten werden nun eingelesen.", 999)

                ' The separate price file gets its own slf_ordernumber column, filled with
                ' pPriceOrdernumber, so a price row is later found by the article number without
                ' the supplier prefix.
                If Not (Dateieinlesen(GetQuelldateiCSVIWerte("PREISE", "PREISE"))) Then
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = "Fehler beim Versuch die Preisdatei zu importieren."
                    BGW.ReportProgress(0, h)
                    e.Cancel = True
                    Exit Sub
                End If

                dtpreise = FBDataset.Tables("PREISE")
                dtpreise.Columns.Add("slf_ordernumber", Type.GetType("System.String"))
                i_Counter_Lief = 0
                ' Same pattern as the first pass: load the row, evaluate the number formula, store
                ' it, and check for cancellation every ten rows.
                For Each pricerow In dtpreise.Rows
                    i_Counter_Lief += 1
                    LL19.LL_CurrentDataRow = pricerow
                    LL19.LL.Variables.Clear()
                    LL19.LL.Fields.Clear()
                    LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                    LL_DefineVars_and_fields(True, "ORDERNUMBER")
                    Try
                        ordernumber = StringNOTDBNull(LL19.LL.EvaluateExpression(pPriceOrdernumber, True), "")
                    Catch ex As Exception
                        Meldung = "Zeile: " & i_Counter_Lief.ToString & " da stimmt was nicht bei der Zuweisung der Artikelnummer in der Preisedatei (2): " & ex.Message
                        Protokoll.WriteErrorEntry(Meldung)
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    End Try
                    If ordernumber.Trim = "" Then
                        Meldung = "Die Ordernumber (Artikelnummer) ist leer - die Preiszuweisung kann hier nicht stattfinden."
                        Protokoll.WriteErrorEntry(Meldung)
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    Else
                        pricerow("slf_ordernumber") = ordernumber
                    End If

                    If i_Counter_Lief Mod 10 = 0 Then
                        If BGW.CancellationPending Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                Next
                Protokoll.WriteEntry("separate Preisetabelle eingelesen.", 10)
            End If

            'Bildertabelle
            FBBefehl = "Select Feldzuweisung from Feldzuweisungen where feldname='swimageordernumber';"
            BildOrdernumberZuweisung = FBGetOneStringValue(FBBefehl, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)

            ' --------------------------------------------------------------------------------
            ' Bilder einlesen
            ' --------------------------------------------------------------------------------
            If isLFTABLEBilderWieFeldliste Then
                dt_lf_bilder = FBDataset.Tables("Lieferantpreis").Copy
                Protokoll.WriteEntry("Bildertabelle identisch zur Lieferanttabelle", 999)
            Else
                Protokoll.WriteEntry("Es gibt eine separate Bildertabelle - deren Daten werden nun eingelesen.", 999)
                If Not (Dateieinlesen(GetQuelldateiCSVIWerte("BILDER", "BILDER"))) Then
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = "Fehler beim Versuch die Bilderdatei zu importieren."
                    BGW.ReportProgress(0, h)
                    e.Cancel = True
                    Exit Sub
                End If

                dt_lf_bilder = FBDataset.Tables("BILDER")
                ' Image rows are later found with Select on this column, so a row with a blank
                ' evaluated number never receives images.
                dt_lf_bilder.Columns.Add("slf_ordernumber", Type.GetType("System.String"))

                i_Counter_Lief = 0
                ' Fills slf_ordernumber for each image row, with the same cancellation check every
                ' ten rows.
                For Each drzeile_lf_bilder In dt_lf_bilder.Rows
                    i_Counter_Lief += 1

                    LL19.LL_CurrentDataRow = drzeile_lf_bilder
                    LL19.LL.Variables.Clear()
                    LL19.LL.Fields.Clear()
                    LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                    LL_DefineVars_and_fields(True, "ORDERNUMBER")
                    Try
                        ordernumber = StringNOTDBNull(LL19.LL.EvaluateExpression(BildOrdernumberZuweisung, True), "")
                    Catch ex As Exception
                        Meldung = "Zeile: " & i_Counter_Lief.ToString & " da stimmt was nicht bei der Zuweisung der Artikelnummer in der Bilderdatei: " & ex.Message
                        Protokoll.WriteErrorEntry(Meldung)
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    End Try
                    If ordernumber.Trim = "" Then
                        Meldung = "Die Ordernumber (Artikelnummer) ist leer - die Bilderzuweisung kann hier nicht stattfinden."
                        Protokoll.WriteErrorEntry(Meldung)
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    Else
                        drzeile_lf_bilder("slf_ordernumber") = ordernumber
                    End If
                    If i_Counter_Lief Mod 10 = 0 Then
                        If BGW.CancellationPending Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                Next

                Protokoll.WriteEntry("separate Bildertabelle eingelesen.", 10)
            End If

            ' --------------------------------------------------------------------------------
            ' Dokumente einlesen
            ' --------------------------------------------------------------------------------
            If isLFTABLEDokumenteWieFeldliste Then
                dt_lf_Dokumente = FBDataset.Tables("Lieferantpreis").Copy
                Protokoll.WriteEntry("Dokumententabelle identisch zur Lieferanttabelle", 999)
            Else
                Protokoll.WriteEntry("Es gibt eine separate Dokumententabelle - deren Daten werden nun eingelesen.", 999)
                If Not (Dateieinlesen(GetQuelldateiCSVIWerte("DOKUMENTE", "DOKUMENTE"))) Then
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = "Fehler beim Versuch die Dokumentedatei zu importieren."
                    BGW.ReportProgress(0, h)
                    e.Cancel = True
                    Exit Sub
                End If

                ' The number formula for documents is only needed for a separate file, so it is
                ' fetched here and not before.
                dt_lf_Dokumente = FBDataset.Tables("DOKUMENTE")
                FBBefehl = "Select Feldzuweisung from Feldzuweisungen where feldname='swfileordernumber';"
                DokumentOrdernumberZuweisung = FBGetOneStringValue(FBBefehl, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)
                dt_lf_Dokumente.Columns.Add("slf_ordernumber", Type.GetType("System.String"))

                i_Counter_Lief = 0
                ' Fills slf_ordernumber for each document row, with the same cancellation check
                ' every ten rows.
                For Each drzeile_lf_Dokumente In dt_lf_Dokumente.Rows
                    i_Counter_Lief += 1

                    LL19.LL_CurrentDataRow = drzeile_lf_Dokumente
                    LL19.LL.Variables.Clear()
                    LL19.LL.Fields.Clear()
                    LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                    LL_DefineVars_and_fields(True, "ORDERNUMBER")
                    Try
                        ordernumber = StringNOTDBNull(LL19.LL.EvaluateExpression(DokumentOrdernumberZuweisung, True), "")
                    Catch ex As Exception
                        Meldung = "Zeile: " & i_Counter_Lief.ToString & " da stimmt was nicht bei der Zuweisung der Artikelnummer in der Dokumentedatei: " & ex.Message
                        Protokoll.WriteErrorEntry(Meldung)
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    End Try

                    If ordernumber.Trim = "" Then
                        Meldung = "Die Ordernumber (Artikelnummer) ist leer - die Dokumentezuweisung kann hier nicht stattfinden."
                        Protokoll.WriteErrorEntry(Meldung)
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    Else
                        drzeile_lf_Dokumente("slf_ordernumber") = ordernumber
                    End If
                    If i_Counter_Lief Mod 10 = 0 Then
                        If BGW.CancellationPending Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                Next

                Protokoll.WriteEntry("separate Dokumententabelle eingelesen.", 10)
            End If

            ' --------------------------------------------------------------------------------
            ' Kategorien einlesen
            ' --------------------------------------------------------------------------------
            If Not (noKategorieupdate) Then
                If isLFTABLEKategorienWieFeldliste Then
                    dt_lf_Kategorien = FBDataset.Tables("Lieferantpreis").Copy
                    Protokoll.WriteEntry("Kategorietabelle identisch zur Lieferanttabelle", 999)
                Else
                    Protokoll.WriteEntry("Es gibt eine separate Kategorietabelle - deren Daten werden nun eingelesen.", 999)
                    If Not (Dateieinlesen(GetQuelldateiCSVIWerte("KATEGORIEN", "KATEGORIEN"))) Then
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = "Fehler beim Versuch die Kategoriendatei zu importieren."
                        BGW.ReportProgress(0, h)
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' As with documents, the number formula for categories is fetched only when a
                    ' separate file exists.
                    dt_lf_Kategorien = FBDataset.Tables("KATEGORIEN")
                    FBBefehl = "Select Feldzuweisung from Feldzuweisungen where feldname='swcatordernumber';"
                    UFkategorieOrdernumberName = FBGetOneStringValue(FBBefehl, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)
                    dt_lf_Kategorien.Columns.Add("slf_ordernumber", Type.GetType("System.String"))

                    i_Counter_Lief = 0
                    ' Fills slf_ordernumber for each category row, with the same cancellation
                    ' check every ten rows.
                    For Each drzeile_lf_Kategorien In dt_lf_Kategorien.Rows
                        i_Counter_Lief += 1

                        LL19.LL_CurrentDataRow = drzeile_lf_Kategorien
                        LL19.LL.Variables.Clear()
                        LL19.LL.Fields.Clear()
                        LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                        LL_DefineVars_and_fields(True, "ORDERNUMBER")
                        Try
                            ordernumber = StringNOTDBNull(LL19.LL.EvaluateExpression(UFkategorieOrdernumberName, True), "")
                        Catch ex As Exception
                            Meldung = "Zeile: " & i_Counter_Lief.ToString & " da stimmt was nicht bei der Zuweisung der Artikelnummer in der Kategorietabelle: " & ex.Message
                            Protokoll.WriteErrorEntry(Meldung)
                            h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                            h.DGVStatusmeldung = Meldung
                            BGW.ReportProgress(0, h)
                        End Try
                        If ordernumber.Trim = "" Then
                            Meldung = "Die Ordernumber (Artikelnummer) ist leer - die Kategoriezuweisung kann hier nicht stattfinden."
                            Protokoll.WriteErrorEntry(Meldung)
                            h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                            h.DGVStatusmeldung = Meldung
                            BGW.ReportProgress(0, h)
                        Else
                            drzeile_lf_Kategorien("slf_ordernumber") = ordernumber
                        End If
                        If i_Counter_Lief Mod 10 = 0 Then
                            If BGW.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If
                    Next

                    Protokoll.WriteEntry("separate Kategorientabelle eingelesen.", 10)
                End If
            Else
                Protokoll.WriteEntryProcedure("Kategorien sollen nicht eingelesen werden.", 999)
            End If ' Ende der Kategorie-Prüfung

            ' --------------------------------------------------------------------------------
            ' Zubehör einlesen
            ' --------------------------------------------------------------------------------
            If Not (noZUBEHÖRupdate) Then
                ' Accessories have no "like the field list" option. When they are synced, the ZUB
                ' file is read and its rows are matched through a column, not through a computed
                ' slf_ordernumber.
                If Not (Dateieinlesen(GetQuelldateiCSVIWerte("ZUB", "ZUB"))) Then
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = "Fehler beim Versuch die Zubehördatei zu importieren."
                    BGW.ReportProgress(0, h)
                    e.Cancel = True
                    Exit Sub
                End If

                ' The table filled by the import. In the main loop its rows are selected directly
                ' by the main-article column.
                Dim DT_ZUB As DataTable = FBDataset.Tables("Zub")

                ' Turns the formula into a plain column name. For example "nullsafe(ZubNr)" is
                ' uppercased, "NULLSAFE(" is replaced with nothing, and the trailing ")" is cut,
                ' leaving "ZUBNR".
                wert_S = Zubrelatedarticle_db.ToUpper.Trim
                wert_S = Replacestr(wert_S, "NULLSAFE(", "").Trim
                If Strings.Right(wert_S, 1) = ")" Then
                    wert_S = Strings.Left(wert_S, wert_S.Length - 1)
                End If
                ZubArtnrSpalte = wert_S.Trim

                ' Same reduction for the main-article column. Its lowercased name is used in the
                ' Select that finds the accessory rows of an article.
                wert_S = Zubordernumber_db.ToUpper.Trim
                wert_S = Replacestr(wert_S, "NULLSAFE(", "").Trim
                If Strings.Right(wert_S, 1) = ")" Then
                    wert_S = Strings.Left(wert_S, wert_S.Length - 1)
                End If
                ZubHauptartnrSpalte = wert_S.Trim

                Protokoll.WriteEntry("separate Zubehörtabelle eingelesen, Zubehör soll abgeglichen werden.", 10)
            Else
                Protokoll.WriteEntry("Zubehör soll nicht abgeglichen werden", 10)
            End If

            ' Customer groups define which price rows are written, one set of tiers per group key.
            ' If this load fails, the message is set but nothing else runs, so no article is
            ' processed.
            mySQLBefehl = "Select groupkey,description from s_core_customergroups;"
            If Not MySQLFillDataset("customergroups", MysqlDataadapter_S_CORE_customergroups, "", mySQLBefehl, "") Then
                Meldung = "Ein Fehler ist aufgetreten: " & vbCrLf
                Meldung &= "Die Verbindung zur Shopware Datenbank ist nicht vorhanden."
            Else
                ' Total for progress reporting. It counts all rows, including those that will
                ' later be skipped.
                i_anz_Artikel = FBDataset.Tables("LIEFERANTPREIS").Rows.Count

                ' Only a notice; the actual demo limit is applied through idx when an article
                ' would be inserted or updated.
                If SynoNorLizenz.IstDemo And i_anz_Artikel >= 300 Then
                    Meldung = "Es wurden " & i_anz_Artikel.ToString & " Artikel in der Quelltabelle gefunden - in der Demo Version werden nur 300 überprüft."
                    Protokoll.WriteEntryProcedure(Meldung, 999)

                    Meldung = "DEMOVERSION: nur 300 von " & i_anz_Artikel.ToString & " werden geprüft."
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = Meldung
                    BGW.ReportProgress(0, h)
                End If

                ' Main loop: one pass per main-file row. Each accepted row walks through details,
                ' article, attributes, variants, prices, images, documents, categories and
                ' accessories, and every skip jumps to naechster.
                i_Counter_Lief = 0
                For Each preis_ROW In FBDataset.Tables("LIEFERANTPREIS").Rows
                    ' The per-article timer covers the whole row, including skipped work, and is
                    ' logged at naechster.
                    BGWStoppuhr.Reset()
                    BGWStoppuhr.Start()
                    i_Counter_Lief += 1

                    ' ALLEFELDER mode is passed here, where the pre-passes used ORDERNUMBER,
                    ' because all of this row's field formulas are evaluated against it.
                    LL19.LL_CurrentDataRow = preis_ROW
                    LL19.LL.Variables.Clear()
                    LL19.LL.Fields.Clear()
                    LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                    LL_DefineVars_and_fields(True, "ALLEFELDER")
                    Try
                        ordernumber = StringNOTDBNull(LL19.LL.EvaluateExpression(s_ordernumber_FBZuweisung, True), "")
                    Catch ex As Exception
                        Meldung = "Zeile: " & i_Counter_Lief.ToString & " da stimmt was nicht bei der Zuweisung der Artikelnummer in der Preisedatei (1): " & ex.Message
                        Protokoll.WriteErrorEntry(Meldung)
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    End Try

                    ' A row without a number is only logged and reported; it then reaches
                    ' naechster and still counts toward idx.
                    If ordernumber.Trim = "" Then
                        Meldung = "Zeile gefunden, wo keine ordernumber (Artikelnummer) definiert ist."
                        Protokoll.WriteEntry(Meldung, 999)
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    Else
                        If ordernumber.Contains("HE12908") And IsIde() Then
                            Stop
                        End If
                        'Ordernummer mit oder ohne Kürzel des Lieferanten
                        If lieferantenanzahl = "EIN" Then
                            fullordernumber = ordernumber
                        Else
                            fullordernumber = AktuellerLieferantKuerzel & "-" & ordernumber
                        End If

                        Protokoll.WriteEntry("------------------------------------------------------------------", 999)
                        Protokoll.WriteEntry(fullordernumber & " wird geprüft.", 999)

                        'Ob der Artikel neu angelegt oder upgedated werden soll, hängt davon ab, 
                        'ob es die Ordernumber in der Datenbank (s_articles_details) gibt oder nicht: 
                        b_artikel_ist_neu = False
                        Try
                            ROW_ShopArtikelDetail = MySQLDataset.Tables("shopartikel").Select("ordernumber='" & fullordernumber.Replace("'", "''") & "'")
                            If ROW_ShopArtikelDetail.Length = 0 Then
                                b_artikel_ist_neu = True
                                rowShopArtikel = Nothing
                                Protokoll.WriteEntry("Der Artikel ist bislang nicht im Shop.", 999)
                            Else
                                b_artikel_ist_neu = False
                                rowShopArtikel = ROW_ShopArtikelDetail(0)
                            End If
                        Catch ex As Exception
                            b_artikel_ist_neu = True
                            rowShopArtikel = Nothing
                            Protokoll.WriteEntry("Der Artikel ist bislang nicht im Shop.", 999)
                        End Try

                        Try
                            ' A null result counts as False, so the row is not accepted unless the
                            ' condition yields True.
                            b_artikel_übernehmen = BooleanNotDBnull(LL19.LL.EvaluateExpression(b_artikelübernehmen_text, True), False)
                        Catch ex As Exception
                            Meldung = ordernumber & " Es gab einen Fehler herauszufinden, ob der Artikel überhaupt übernommen werden soll: " & ex.Message
                            Protokoll.WriteErrorEntry(Meldung)
                            Statistik_unveränderteArtikel.Add(ordernumber)
                            GoTo naechster
                        End Try

                        ' Rejected and not in the shop: only counted.
                        If Not b_artikel_übernehmen And b_artikel_ist_neu Then
                            Meldung = ordernumber & " - der Artikel soll nicht übernommen werden (und ist bislang auch nicht im Shop)"
                            Protokoll.WriteEntryProcedure(Meldung, 999)
                            Statistik_NichtUebernehmen.Add(ordernumber)

                        ElseIf Not b_artikel_übernehmen And Not b_artikel_ist_neu Then
                            Meldung = ordernumber & " - der Artikel soll nicht übernommen werden (ist aber bislang im Shop)"
                            Protokoll.WriteEntryProcedure(Meldung, 999)
                            Statistik_zusperrendeArtikel.Add(ordernumber)
                        Else
                            'Variablen leeren
                            DictData.Clear()
                            DictData_zwischen.Clear()
                            dataattribute.Clear()

                            'Pro Zeile muss die Hauptartikelnummer mit drin sein. 
                            varhauptartnr = ""
                            ' An error while evaluating the main-article number leaves it empty,
                            ' and the check below then falls back to the row's own number.
                            If s_varhauptartikelnummer_FBZuweisung <> "" Then
                                Try
                                    varhauptartnr = CStr(LL19.LL.EvaluateExpression(s_varhauptartikelnummer_FBZuweisung, True))
                                Catch ex As Exception
                                    Meldung = "Es gab einen Fehler beim Versuch die Hauptartikelnummer zuzuweisen: " & ex.Message
                                    Protokoll.WriteErrorEntry(Meldung)
                                End Try
                            End If

                            'Respektive die Standardartikelnummer 
                            If varhauptartnr = "" Then
                                varhauptartnr = ordernumber
                            End If

                            'vararticlenumber ist die Hauptartikelnummer der Variante 
                            If lieferantenanzahl = "EIN" Then
                                vararticlenumber = varhauptartnr
                            Else
                                vararticlenumber = AktuellerLieferantKuerzel & "-" & varhauptartnr
                            End If

                            'Ist der Artikel eine Variante? 
                            varistvariante = False
                            If s_varisvariante_FBZuweisung.Trim <> "" Then
                                Try
                                    varistvariante = CBool(LL19.LL.EvaluateExpression(s_varisvariante_FBZuweisung, True))
                                Catch ex As Exception
                                    Meldung = "Es gab einen Fehler beim Versuch herauszufinden, ob es ein Haupt- oder Variantenartikel ist (SLF_VARISTVARIANTE) " & ex.Message & vbCrLf & s_varisvariante_FBZuweisung
                                    Protokoll.WriteErrorEntry(Meldung)
                                End Try
                            End If

                            'Ist dieses ein Hauptartikel
                            varisthauptartikel = False
                            ' Only a non-variant can be a main article. For a variant the
                            ' main-article flag stays False.
                            If varistvariante = False Then
                                If s_varisthauptartikel_fbzuweisung.Trim <> "" Then
                                    Try
                                        varisthauptartikel = CBool(LL19.LL.EvaluateExpression(s_varisthauptartikel_fbzuweisung, True))
                                    Catch ex As Exception
                                        Meldung = "Es gab einen Fehler beim Versuch herauszufinden, ob es ein Hauptartikel ist (SLF_VARISTHAUPTARTIKEL ) " & ex.Message & vbCrLf & s_varisthauptartikel_fbzuweisung
                                        Protokoll.WriteErrorEntry(Meldung)
                                    End Try
                                End If
                            End If

                            If varisthauptartikel Then
                                Meldung = "Es handelt sich um einen Hauptartikel - er wird zunächst normal angelegt und später zum Hauptartikel gewandelt."
                                Protokoll.WriteEntryProcedure(Meldung, 999)
                            End If

                            'Ist dieses die Standardvariante
                            varisstandardvariante = False
                            If varistvariante Then
                                If s_varisstandard_FBZuweisung.Trim <> "" Then
                                    Try
                                        varisstandardvariante = CBool(LL19.LL.EvaluateExpression(s_varisstandard_FBZuweisung, True))
                                    Catch ex As Exception
                                        Meldung = "Es gab einen Fehler beim Versuch herauszufinden, ob es die Standard-Variante ist (SLF_VARISTSTANDARD) " & ex.Message & vbCrLf & s_varisstandard_FBZuweisung
                                        Protokoll.WriteErrorEntry(Meldung)
                                    End Try
                                End If
                            End If

                            'Varianten - mit den Variantenpositionen
                            For ifile = 1 To 3
                                varvariante(ifile) = ""
                                varauspraegung(ifile) = ""
                                variantenpos(ifile) = 0
                            Next
                            If varistvariante Then
                                Protokoll.WriteEntry("Der Artikel wurde als Variante von Artikel: " & vararticlenumber & " erkannt.", 999)

                                'zuerst Ausprägung, dann Variante 
                                For ifile = 1 To 3
                                    Try
                                        If s_varauspraegung_FBZuweisung(ifile).Trim <> "" Then
                                            varauspraegung(ifile) = CStr(LL19.LL.EvaluateExpression(s_varauspraegung_FBZuweisung(ifile), True))
                                        End If
                                    Catch ex As Exception
                                        Protokoll.WriteErrorEntry("Fehler beim Versuch die Ausprägung " & ifile.ToString & " zuzuweisen: " & ex.Message & vbCrLf & s_varauspraegung_FBZuweisung(ifile))
                                    End Try
                                    Try
                                        If s_varvariante_FBZuweisung(ifile).Trim <> "" Then
                                            varvariante(ifile) = CStr(LL19.LL.EvaluateExpression(s_varvariante_FBZuweisung(ifile), True))
                                        End If
                                    Catch ex As Exception
                                        Protokoll.WriteErrorEntry("Fehler beim Versuch die Variante " & ifile.ToString & " zuzuweisen: " & ex.Message & vbCrLf & s_varvariante_FBZuweisung(ifile))
                                    End Try
                                    Try
                                        If s_varvariante_pos_FBZuweisung(ifile).Trim <> "" Then
                                            variantenpos(ifile) = CInt(LL19.LL.EvaluateExpression(s_varvariante_pos_FBZuweisung(ifile), True))
                                        End If
                                    Catch ex As Exception
                                        Protokoll.WriteErrorEntry("Fehler beim Versuch die Variantenposition " & ifile.ToString & " zuzuweisen: " & ex.Message & vbCrLf & s_varvariante_pos_FBZuweisung(ifile))
                                    End Try
                                Next
                            End If

                            ' Each dimension needs both a group name and an option value, or
                            ' neither. Name "Farbe" with an empty value produces a message and
                            ' skips writing this row.
                            Meldung = ""
                            For ifile = 1 To 3
                                If varauspraegung(ifile) <> "" And varvariante(ifile) = "" Then
                                    Meldung &= vbCrLf & "Es gibt eine Ausprägung " & ifile.ToString & ", aber keine Variante " & ifile.ToString & " dazu."
                                End If
                                If varauspraegung(ifile) = "" And varvariante(ifile) <> "" Then
                                    Meldung &= vbCrLf & "Es gibt keine Ausprägung " & ifile.ToString & ", aber eine Variante " & ifile.ToString & "."
                                End If
                            Next
                            If Meldung <> "" Then
                                Meldung &= vbCrLf & "So kann der Datensatz nicht bearbeitet werden."
                                Protokoll.WriteErrorEntry(Meldung)
                            Else
                                ' Finds the main article's row in the copy. For a plain article
                                ' varhauptartnr equals its own number, so it finds its own row, or
                                ' the first row with that number.
                                h_ROW_LF = dt_zwischen.Select("slf_ordernumber = '" & varhauptartnr.Replace("'", "''") & "'")
                                ' A variant whose main article is missing from the file is
                                ' skipped, because its s_articles values come from that row.
                                If h_ROW_LF.Length = 0 Then
                                    Meldung = "Kann zu dem Artikel: " & ordernumber & " keinen Hauptartikel: " & varhauptartnr & " finden. Datensatz wird übersprungen."
                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                Else
                                    ROW_LF = h_ROW_LF(0)

                                    'Artikeldetail-Daten sammeln
                                    For Each FeldZuweisungen_ROW In FBDataset.Tables("FELDZUWEISUNGEN").Rows
                                        zieltabelle = FeldZuweisungen_ROW("ZIELTABELLE").ToString
                                        If zieltabelle.ToLower = "s_articles_details" Then
                                            Feldname = FeldZuweisungen_ROW("Feldname").ToString
                                            ' SLF_ fields are handled by the dedicated formulas
                                            ' above (variants, manufacturer), so they are not
                                            ' written as columns.
                                            If Not (Feldname.ToUpper.StartsWith("SLF_")) Then
                                                FBZuweisung = CStr(FeldZuweisungen_ROW("Feldzuweisung"))

                                                ' FELDTYP picks the key prefix and the conversion:
                                                ' B, I, D, T or S. Any unlisted type is handled as a
                                                ' string.
                                                Select Case FeldZuweisungen_ROW("FELDTYP").ToString.ToUpper
                                                    Case "BOOLEAN"
                                                        Try
                                                            ' If a field name appears twice in the assignment
                                                            ' table, the first occurrence wins, because later
                                                            ' ones find the key already present.
                                                            If DictData_zwischen.ContainsKey("B_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    b_artikel_übernehmen = False
                                                                Else
                                                                    b_artikel_übernehmen = BooleanNotDBnull(LL19.LL.EvaluateExpression(FBZuweisung, True), False)
                                                                End If
                                                                DictData_zwischen.Add("B_" & Feldname, b_artikel_übernehmen)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(BOOLEAN): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "INTEGER"
                                                        Try
                                                            If DictData_zwischen.ContainsKey("I_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    wert_I = 0
                                                                Else
                                                                    ' An empty formula gives 0, and a null result also
                                                                    ' gives 0 through the default passed to
                                                                    ' IntegerNotDBNull.
                                                                    wert_I = IntegerNotDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), 0)
                                                                End If
                                                                DictData_zwischen.Add("I_" & Feldname, wert_I)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(INTEGER): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "DOUBLE"
                                                        Try
                                                            If DictData_zwischen.ContainsKey("D_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    wert_D = 0
                                                                Else
                                                                    wert_D = DoubleNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), 0)
                                                                End If
                                                                DictData_zwischen.Add("D_" & Feldname, wert_D)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(DOUBLE): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "DATE", "DATETIME"
                                                        Try
                                                            If DictData_zwischen.ContainsKey("T_" & Feldname) = False Then
                                                                ' Unlike the other types, a date field with an empty
                                                                ' formula is not added at all, so that column is
                                                                ' neither compared nor written.
                                                                If FBZuweisung.Trim <> "" Then
                                                                    wert_T = DateNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), #1/1/1900#)
                                                                    DictData_zwischen.Add("T_" & Feldname, wert_T)
                                                                End If
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(DATE,DATETIME): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case Else
                                                        Try
                                                            If DictData_zwischen.ContainsKey("S_" & Feldname) = False Then
                                                                ' The ordernumber column is forced to the prefixed
                                                                ' shop number, whatever its formula says, so the row
                                                                ' can be found again by fullordernumber.
                                                                If Feldname.ToUpper = "ORDERNUMBER" Then
                                                                    wert_S = fullordernumber
                                                                ElseIf FBZuweisung.Trim = "" Then
                                                                    wert_S = ""
                                                                Else
                                                                    wert_S = StringNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), "")
                                                                End If
                                                                DictData_zwischen.Add("S_" & Feldname, wert_S)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(STRING): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try
                                                End Select
                                            End If
                                        End If
                                    Next

                                    'Attributwerte einlesen
                                    For Each FeldZuweisungen_ROW In FBDataset.Tables("FELDZUWEISUNGEN").Rows
                                        zieltabelle = FeldZuweisungen_ROW("ZIELTABELLE").ToString
                                        If zieltabelle.ToLower = "s_articles_attributes" Then
                                            Feldname = FeldZuweisungen_ROW("Feldname").ToString
                                            If Not (Feldname.ToUpper.StartsWith("SLF_")) Then
                                                FBZuweisung = CStr(FeldZuweisungen_ROW("Feldzuweisung"))

                                                ' Same type-prefix scheme as for detail fields,
                                                ' filling dataattribute.
                                                Select Case FeldZuweisungen_ROW("FELDTYP").ToString.ToUpper
                                                    Case "BOOLEAN"
                                                        Try
                                                            If dataattribute.ContainsKey("B_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    b_artikel_übernehmen = False
                                                                Else
                                                                    b_artikel_übernehmen = BooleanNotDBnull(LL19.LL.EvaluateExpression(FBZuweisung, True), False)
                                                                End If
                                                                dataattribute.Add("B_" & Feldname, b_artikel_übernehmen)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(BOOLEAN): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "INTEGER"
                                                        Try
                                                            If dataattribute.ContainsKey("I_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    wert_I = 0
                                                                Else
                                                                    wert_I = IntegerNotDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), 0)
                                                                End If
                                                                dataattribute.Add("I_" & Feldname, wert_I)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(INTEGER): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "DOUBLE"
                                                        Try
                                                            If dataattribute.ContainsKey("D_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    wert_D = 0
                                                                Else
                                                                    wert_D = DoubleNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), 0)
                                                                End If
                                                                dataattribute.Add("D_" & Feldname, wert_D)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(DOUBLE): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "DATE", "DATETIME"
                                                        Try
                                                            If dataattribute.ContainsKey("T_" & Feldname) = False Then
                                                                If FBZuweisung.Trim <> "" Then
                                                                    wert_T = DateNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), #1/1/1900#)
                                                                    dataattribute.Add("T_" & Feldname, wert_T)
                                                                End If
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(DATE,DATETIME): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case Else
                                                        Try
                                                            If dataattribute.ContainsKey("S_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    wert_S = ""
                                                                Else
                                                                    wert_S = StringNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), "")
                                                                End If
                                                                dataattribute.Add("S_" & Feldname, wert_S)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(STRING): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try
                                                End Select
                                            End If
                                        End If
                                    Next

                                    'Artikeldaten kommen aus der Zeile des Hauptartikels
                                    LL19.LL_CurrentDataRow = ROW_LF
                                    LL19.LL.Variables.Clear()
                                    LL19.LL.Fields.Clear()
                                    LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                                    LL_DefineVars_and_fields(True, "ALLEFELDER")

                                    ' Article-level fields are evaluated against ROW_LF and
                                    ' collected in DictData.
                                    For Each FeldZuweisungen_ROW In FBDataset.Tables("FELDZUWEISUNGEN").Rows
                                        zieltabelle = FeldZuweisungen_ROW("ZIELTABELLE").ToString
                                        If zieltabelle.ToLower = "s_articles" Then
                                            Feldname = FeldZuweisungen_ROW("Feldname").ToString
                                            If Not (Feldname.ToUpper.StartsWith("SLF_")) Then
                                                FBZuweisung = CStr(FeldZuweisungen_ROW("Feldzuweisung"))

                                                Select Case FeldZuweisungen_ROW("FELDTYP").ToString.ToUpper
                                                    Case "BOOLEAN"
                                                        Try
                                                            If DictData.ContainsKey("B_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    b_artikel_übernehmen = False
                                                                Else
                                                                    b_artikel_übernehmen = BooleanNotDBnull(LL19.LL.EvaluateExpression(FBZuweisung, True), False)
                                                                End If
                                                                DictData.Add("B_" & Feldname, b_artikel_übernehmen)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(BOOLEAN): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "INTEGER"
                                                        Try
                                                            If DictData.ContainsKey("I_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    wert_I = 0
                                                                Else
                                                                    wert_I = IntegerNotDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), 0)
                                                                End If
                                                                DictData.Add("I_" & Feldname, wert_I)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(INTEGER): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "DOUBLE"
                                                        Try
                                                            If DictData.ContainsKey("D_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    wert_D = 0
                                                                Else
                                                                    wert_D = DoubleNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), 0)
                                                                End If
                                                                DictData.Add("D_" & Feldname, wert_D)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(DOUBLE): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case "DATE", "DATETIME"
                                                        Try
                                                            If DictData.ContainsKey("T_" & Feldname) = False Then
                                                                If FBZuweisung.Trim <> "" Then
                                                                    wert_T = DateNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), #1/1/1900#)
                                                                    DictData.Add("T_" & Feldname, wert_T)
                                                                End If
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(DATE,DATETIME): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try

                                                    Case Else
                                                        Try
                                                            If DictData.ContainsKey("S_" & Feldname) = False Then
                                                                If FBZuweisung.Trim = "" Then
                                                                    wert_S = ""
                                                                Else
                                                                    wert_S = StringNOTDBNull(LL19.LL.EvaluateExpression(FBZuweisung, True), "")
                                                                End If
                                                                DictData.Add("S_" & Feldname, wert_S)
                                                            End If
                                                        Catch ex As Exception
                                                            Meldung = "(" & FeldZuweisungen_ROW("Feldname").ToString & ")(STRING): " & vbCrLf & ex.Message & vbCrLf & "Kann die Formel: " & FeldZuweisungen_ROW("Feldzuweisung").ToString & " nicht auswerten!"
                                                            Protokoll.WriteErrorEntry(Meldung)
                                                        End Try
                                                End Select
                                            End If
                                        End If
                                    Next

                                    '----------------------------------------------------------------------
                                    ' Der Hersteller muss angelegt und bei jedem Artikel
                                    ' abgefragt und überprüft werden. 
                                    '----------------------------------------------------------------------
                                    supplier = ""
                                    i_supplierid = 0

                                    ' The manufacturer name is evaluated against ROW_LF, so
                                    ' variants share their main article's manufacturer.
                                    Try
                                        If s_supplier_fbzuweisung.Trim <> "" Then
                                            supplier = CStr(LL19.LL.EvaluateExpression(s_supplier_fbzuweisung, True))
                                        End If
                                    Catch ex As Exception
                                        Protokoll.WriteErrorEntry(fullordernumber & ": Fehler beim Versuch den Herstellernamen (SLF_HERSTELLERNAME) zu ermitteln: " & ex.Message & vbCrLf & s_supplier_fbzuweisung)
                                    End Try
                                    If supplier.Trim <> "" Then
                                        ' Not cached yet: it is searched by name, created if
                                        ' missing and searched again. The cache then saves these
                                        ' queries for later articles of the same manufacturer.
                                        If Not ahTabelleShop_supplier.Contains(supplier) Then
                                            'Der Hersteller ist noch nicht im Pool - erst in der Datenbanktabelle suchen und dann anlegen.
                                            mySQLBefehl = "Select id from s_articles_supplier where s_articles_supplier.name='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(supplier) & "';"
                                            i_supplierid = MySQLGetIDVALUE(mySQLBefehl)
                                            ' The insert ignore followed by the same SELECT
                                            ' returns the id whether this insert added the row or
                                            ' a row with the name already existed.
                                            If i_supplierid = 0 Then
                                                mySQLBefehl = "Insert ignore into s_articles_supplier (s_articles_supplier.name,img,link) values ('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(supplier) & "','','');"
                                                MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                                mySQLBefehl = "Select id from s_articles_supplier where s_articles_supplier.name='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(supplier) & "';"
                                                i_supplierid = MySQLGetIDVALUE(mySQLBefehl)
                                            End If
                                            ' An article without a resolvable manufacturer is
                                            ' skipped, before anything is written for it.
                                            If i_supplierid = 0 Then
                                                Meldung = "Es gab ein Problem den Hersteller: " & supplier & " im Shop anzulegen - die Bearbeitung wird beim nächsten Datensatz fortgesetzt."
                                                Protokoll.WriteErrorEntry(Meldung)
                                                GoTo naechster
                                            End If
                                            If Not ahTabelleShop_supplier.Contains(supplier) Then
                                                ahTabelleShop_supplier.Add(supplier, i_supplierid)
                                            End If
                                        Else
                                            i_supplierid = CLng(ahTabelleShop_supplier(supplier))
                                        End If
                                        ' An id resolved from the name replaces any supplierID
                                        ' value evaluated from the field assignments.
                                        If Not (DictData.Contains("I_supplierID")) Then
                                            DictData.Add("I_supplierID", i_supplierid)
                                        Else
                                            DictData.Remove("I_supplierID")
                                            DictData.Add("I_supplierID", i_supplierid)
                                        End If
                                    ElseIf CLng(DictData("I_supplierID")) = 0 Then
                                        Meldung = fullordernumber & ": weder der SLF_HERSTELLERNAME noch die Feldzuweisung für supplierID sind belegt - der Artikel kann ohne einen Hersteller nicht im Shop angelegt werden."
                                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                                        h.DGVStatusmeldung = Meldung
                                        BGW.ReportProgress(0, h)
                                        Protokoll.WriteErrorEntry(Meldung)
                                        GoTo naechster
                                    End If

                                    'Nun können die Vergleiche stattfinden - wenn kein Update erzwungen wird 
                                    If b_forceUpdate = False Then
                                        If Not b_artikel_ist_neu Then
                                            'Es wird erst einmal angenommen, dass kein Unterschied vorhanden ist ... 
                                            b_Updaten = False

                                            ' Each UNTERSCHIED field is checked type by type:
                                            ' boolean, integer, double, date, string. Each table
                                            ' is compared only against the dictionary that holds
                                            ' it, and after each type block a found difference
                                            ' ends the loop.
                                            For Each FeldZuweisungen_ROW In FBDataset.Tables("FELDZUWEISUNGEN_Unterschied").Rows
                                                zieltabelle = FeldZuweisungen_ROW("ZIELTABELLE").ToString
                                                Feldname = FeldZuweisungen_ROW("Feldname").ToString

                                                'Boolean
                                                If DictData_zwischen.Contains("B_" & Feldname) And zieltabelle = "s_articles_details" Then
                                                    ' A shop NULL and a file value that evaluates to
                                                    ' False both become False, so they count as equal.
                                                    If BooleanNotDBnull(rowShopArtikel(Feldname), False) <> BooleanNotDBnull(DictData_zwischen.Item("B_" & Feldname), False) Then
                                                        b_Updaten = True
                                                        Meldung = "Boolean: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & BooleanNotDBnull(rowShopArtikel(Feldname), False).ToString & " < -- > Datei:" & BooleanNotDBnull(DictData_zwischen.Item("B_" & Feldname), False).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If DictData.Contains("B_" & Feldname) And zieltabelle = "s_articles" Then
                                                    If BooleanNotDBnull(rowShopArtikel(Feldname), False) <> BooleanNotDBnull(DictData.Item("B_" & Feldname), False) Then
                                                        b_Updaten = True
                                                        Meldung = "Boolean: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & BooleanNotDBnull(rowShopArtikel(Feldname), False).ToString & " < -- > Datei:" & BooleanNotDBnull(DictData.Item("B_" & Feldname), False).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If dataattribute.Contains("B_" & Feldname) And zieltabelle = "s_articles_attributes" Then
                                                    If BooleanNotDBnull(rowShopArtikel(Feldname), False) <> BooleanNotDBnull(dataattribute.Item("B_" & Feldname), False) Then
                                                        b_Updaten = True
                                                        Meldung = "Boolean: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & BooleanNotDBnull(rowShopArtikel(Feldname), False).ToString & " < -- > Datei:" & BooleanNotDBnull(dataattribute.Item("B_" & Feldname), False).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If

                                                If b_Updaten Then
                                                    Protokoll.WriteEntry(Meldung, 999)
                                                    GoTo vergleichende
                                                End If

                                                'Integer
                                                If DictData_zwischen.Contains("I_" & Feldname) And zieltabelle = "s_articles_details" Then
                                                    ' Null on either side becomes 0, so a shop NULL
                                                    ' equals a file value of 0.
                                                    If IntegerNotDBNull(rowShopArtikel(Feldname), 0) <> IntegerNotDBNull(DictData_zwischen.Item("I_" & Feldname), 0) Then
                                                        b_Updaten = True
                                                        Meldung = "Integer: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & IntegerNotDBNull(rowShopArtikel(Feldname), 0).ToString & " < -- > Datei:" & IntegerNotDBNull(DictData_zwischen.Item("I_" & Feldname), 0).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If DictData.Contains("I_" & Feldname) And zieltabelle = "s_articles" Then
                                                    If IntegerNotDBNull(rowShopArtikel(Feldname), 0) <> IntegerNotDBNull(DictData.Item("I_" & Feldname), 0) Then
                                                        b_Updaten = True
                                                        Meldung = "Integer: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & IntegerNotDBNull(rowShopArtikel(Feldname), 0).ToString & " < -- > Datei:" & IntegerNotDBNull(DictData.Item("I_" & Feldname), 0).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If dataattribute.Contains("I_" & Feldname) And zieltabelle = "s_articles_attributes" Then
                                                    If IntegerNotDBNull(rowShopArtikel(Feldname), 0) <> IntegerNotDBNull(dataattribute.Item("I_" & Feldname), 0) Then
                                                        b_Updaten = True
                                                        Meldung = "Integer: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & IntegerNotDBNull(rowShopArtikel(Feldname), 0).ToString & " < -- > Datei:" & IntegerNotDBNull(dataattribute.Item("I_" & Feldname), 0).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If

                                                If b_Updaten Then
                                                    Protokoll.WriteEntry(Meldung, 999)
                                                    GoTo vergleichende
                                                End If

                                                'Double
                                                If DictData_zwischen.Contains("D_" & Feldname) And zieltabelle = "s_articles_details" Then
                                                    ' Doubles are compared exactly: 9.99 and 9.990000001
                                                    ' count as a difference.
                                                    If DoubleNOTDBNull(rowShopArtikel(Feldname), 0.0) <> DoubleNOTDBNull(DictData_zwischen.Item("D_" & Feldname), 0.0) Then
                                                        b_Updaten = True
                                                        Meldung = "Double: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & DoubleNOTDBNull(rowShopArtikel(Feldname), 0.0).ToString & " < -- > Datei:" & DoubleNOTDBNull(DictData_zwischen.Item("D_" & Feldname), 0.0).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If DictData.Contains("D_" & Feldname) And zieltabelle = "s_articles" Then
                                                    If DoubleNOTDBNull(rowShopArtikel(Feldname), 0.0) <> DoubleNOTDBNull(DictData.Item("D_" & Feldname), 0.0) Then
                                                        b_Updaten = True
                                                        Meldung = "Double: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & DoubleNOTDBNull(rowShopArtikel(Feldname), 0.0).ToString & " < -- > Datei:" & DoubleNOTDBNull(DictData.Item("D_" & Feldname), 0.0).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If dataattribute.Contains("D_" & Feldname) And zieltabelle = "s_articles_attributes" Then
                                                    If DoubleNOTDBNull(rowShopArtikel(Feldname), 0.0) <> DoubleNOTDBNull(dataattribute.Item("D_" & Feldname), 0.0) Then
                                                        b_Updaten = True
                                                        Meldung = "Double: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & DoubleNOTDBNull(rowShopArtikel(Feldname), 0.0).ToString & " < -- > Datei:" & DoubleNOTDBNull(dataattribute.Item("D_" & Feldname), 0.0).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If

                                                If b_Updaten Then
                                                    Protokoll.WriteEntry(Meldung, 999)
                                                    GoTo vergleichende
                                                End If

                                                'Date
                                                If DictData_zwischen.Contains("T_" & Feldname) And zieltabelle = "s_articles_details" Then
                                                    ' Both sides fall back to 1 Jan 1900, so null equals
                                                    ' a value of exactly that date.
                                                    If DateNOTDBNull(rowShopArtikel(Feldname), #1/1/1900#) <> DateNOTDBNull(DictData_zwischen.Item("T_" & Feldname), #1/1/1900#) Then
                                                        b_Updaten = True
                                                        Meldung = "Date: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & DateNOTDBNull(rowShopArtikel(Feldname), #1/1/1900#).ToString & " < -- > Datei:" & DateNOTDBNull(DictData_zwischen.Item("T_" & Feldname), #1/1/1900#).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If DictData.Contains("T_" & Feldname) And zieltabelle = "s_articles" Then
                                                    If DateNOTDBNull(rowShopArtikel(Feldname), #1/1/1900#) <> DateNOTDBNull(DictData.Item("T_" & Feldname), #1/1/1900#) Then
                                                        b_Updaten = True
                                                        Meldung = "Date: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & DateNOTDBNull(rowShopArtikel(Feldname), #1/1/1900#).ToString & " < -- > Datei:" & DateNOTDBNull(DictData.Item("T_" & Feldname), #1/1/1900#).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If dataattribute.Contains("T_" & Feldname) And zieltabelle = "s_articles_attributes" Then
                                                    If DateNOTDBNull(rowShopArtikel(Feldname), #1/1/1900#) <> DateNOTDBNull(dataattribute.Item("T_" & Feldname), #1/1/1900#) Then
                                                        b_Updaten = True
                                                        Meldung = "Date: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & DateNOTDBNull(rowShopArtikel(Feldname), #1/1/1900#).ToString & " < -- > Datei:" & DateNOTDBNull(dataattribute.Item("T_" & Feldname), #1/1/1900#).ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If

                                                If b_Updaten Then
                                                    Protokoll.WriteEntry(Meldung, 999)
                                                    GoTo vergleichende
                                                End If

                                                'String
                                                If DictData_zwischen.Contains("S_" & Feldname) And zieltabelle = "s_articles_details" Then
                                                    ' Strings are compared exactly, including case and
                                                    ' trailing spaces: "Red " differs from "Red".
                                                    If StringNOTDBNull(rowShopArtikel(Feldname), "") <> StringNOTDBNull(DictData_zwischen.Item("S_" & Feldname), "") Then
                                                        b_Updaten = True
                                                        Meldung = "String: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & StringNOTDBNull(rowShopArtikel(Feldname), "").ToString & " < -- > Datei:" & StringNOTDBNull(DictData_zwischen.Item("S_" & Feldname), "").ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If DictData.Contains("S_" & Feldname) And zieltabelle = "s_articles" Then
                                                    If StringNOTDBNull(rowShopArtikel(Feldname), "") <> StringNOTDBNull(DictData.Item("S_" & Feldname), "") Then
                                                        b_Updaten = True
                                                        Meldung = "String: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & StringNOTDBNull(rowShopArtikel(Feldname), "").ToString & " < -- > Datei:" & StringNOTDBNull(DictData.Item("S_" & Feldname), "").ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If
                                                If dataattribute.Contains("S_" & Feldname) And zieltabelle = "s_articles_attributes" Then
                                                    If StringNOTDBNull(rowShopArtikel(Feldname), "") <> StringNOTDBNull(dataattribute.Item("S_" & Feldname), "") Then
                                                        b_Updaten = True
                                                        Meldung = "String: Unterschiedliche Daten bei " & zieltabelle & "." & Feldname & " gefunden." & "Shop:" & StringNOTDBNull(rowShopArtikel(Feldname), "").ToString & " < -- > Datei:" & StringNOTDBNull(dataattribute.Item("S_" & Feldname), "").ToString
                                                        Protokoll.WriteEntry(Meldung, 999)
                                                    End If
                                                End If

                                                If b_Updaten Then
                                                    Protokoll.WriteEntry(Meldung, 999)
                                                    GoTo vergleichende
                                                End If
                                            Next

vergleichende:
                                            ' No difference: the article is counted as unchanged
                                            ' and nothing is written for it, not even prices or
                                            ' images.
                                            If b_Updaten = False Then
                                                Meldung = ordernumber & " - kein Unterschied zum vorhandenen Artikel gefunden."
                                                Protokoll.WriteEntry(Meldung, 999)
                                                'Wenn es keinen Unterschied gibt, dann auch die Statistik updaten. 
                                                Statistik_unveränderteArtikel.Add(ordernumber)
                                                GoTo naechster
                                            End If
                                        End If
                                    End If

                                    'Felder, die nicht aktualisiert werden sollen, bei vorhandenen Artikeln entfernen
                                    If Not b_artikel_ist_neu Then
                                        For Each FeldZuweisungen_ROW In FBDataset.Tables("FELDZUWEISUNGEN").Rows
                                            If BooleanNotDBnull(FeldZuweisungen_ROW("FELDNOUPDATE"), False) Then
                                                If DictData_zwischen.Contains("I_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                    DictData_zwischen.Remove("I_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                End If
                                                If DictData_zwischen.Contains("B_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                    DictData_zwischen.Remove("B_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                End If
                                                If DictData_zwischen.Contains("T_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                    DictData_zwischen.Remove("T_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                End If
                                                If DictData_zwischen.Contains("D_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                    DictData_zwischen.Remove("D_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                End If
                                                If DictData_zwischen.Contains("S_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                    DictData_zwischen.Remove("S_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                End If
                                            End If
                                        Next
                                    End If

                                    ' New article without any article-level value: only logged,
                                    ' nothing is written.
                                    If DictData.Count = 0 And b_artikel_ist_neu Then
                                        Meldung = "Keine Daten gefunden, obwohl der Artikel neu ist..."
                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                    ElseIf DictData.Count = 0 And DictData_zwischen.Count = 0 And dataattribute.Count = 0 And Not b_artikel_ist_neu Then
                                        Meldung = "Der Artikel wäre zu ändern, aber alle Datenfelder stehen auf 'nicht aktualisieren'"
                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                    Else
                                        ' -------------------------------------------------------------------------------------
                                        ' Daten aktualisieren --> MySQL - Datenbank
                                        ' -------------------------------------------------------------------------------------
                                        anz_article = 0
                                        anz_details = 0
                                        anz_attributes = 0
                                        detailID = 0
                                        articleID = 0

                                        ' The article is counted as new before the demo check, so
                                        ' a skipped demo row still appears in the new-articles
                                        ' statistic.
                                        If b_artikel_ist_neu Then
                                            Statistik_NeueArtikel.Add(ordernumber)
                                            ' idx is the number of rows finished, so from the
                                            ' 301st row on, demo mode writes nothing new.
                                            If SynoNorLizenz.IstDemo And idx >= 300 Then
                                                Meldung = "mehr als 300 Datensätze funktionieren in der DEMO Version leider nicht - dieser Datensatz wäre neu, wird aber nicht übernommen."
                                                Protokoll.WriteEntryProcedure(Meldung, 999)
                                                GoTo naechster
                                            End If
                                            'Sql Insert erzeugen. 
                                            s_article_details_sql = "insert ignore into s_articles_details ("
                                            s_article_details_value = ""
                                            For Each DKT As DictionaryEntry In DictData_zwischen
                                                Feldname = Mid(DKT.Key.ToString, 3)
                                                s_article_details_sql &= Feldname & ","
                                                s_article_details_value &= "@" & Feldname & ","
                                                anz_details += 1
                                            Next
                                            s_article_details_sql = Strings.Left(s_article_details_sql, s_article_details_sql.Length - 1) & ") values ("
                                            s_article_details_value = Strings.Left(s_article_details_value, s_article_details_value.Length - 1)
                                            s_article_details_sql &= s_article_details_value & ");"
                                        Else
                                            ' Counted as changed before the demo check, as with
                                            ' new articles.
                                            Statistik_GeänderteArtikel.Add(ordernumber)
                                            If SynoNorLizenz.IstDemo And idx >= 300 Then
                                                Meldung = "mehr als 300 Datensätze funktionieren in der DEMO Version leider nicht - dieser Datensatz würde bei einer Vollversion geändert werden."
                                                Protokoll.WriteEntryProcedure(Meldung, 999)
                                                GoTo naechster
                                            End If
                                            ' Sets each remaining detail field by parameter,
                                            ' filtered by the escaped shop number. Example:
                                            ' "Update s_articles_details set weight=@weight where
                                            ' s_articles_details.ordernumber='AB-1234';"
                                            s_article_details_sql = "Update s_articles_details set "
                                            For Each DKT As DictionaryEntry In DictData_zwischen
                                                Feldname = Mid(DKT.Key.ToString, 3)
                                                s_article_details_sql &= Feldname & "=@" & Feldname & ","
                                                anz_details += 1
                                            Next
                                            s_article_details_sql = Strings.Left(s_article_details_sql, s_article_details_sql.Length - 1)
                                            s_article_details_sql &= " where s_articles_details.ordernumber='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(fullordernumber) & "';"
                                        End If

                                        ' Parameters are bound by name, so it does not matter in
                                        ' which order the Hashtable yields its entries.
                                        mySQLCommand = New MySql.Data.MySqlClient.MySqlCommand(s_article_details_sql, MySQLVerbindung)
                                        For Each DKT As DictionaryEntry In DictData_zwischen
                                            Feldname = Mid(DKT.Key.ToString, 3)
                                            mySQLCommand.Parameters.AddWithValue("@" & Feldname, DKT.Value)
                                        Next

                                        ' A failed statement is only logged. The id lookup below
                                        ' then shows whether a detail row exists.
                                        MySQLEQWP = MySQLExecuteQueryWithParameter(mySQLCommand, False)
                                        If Not MySQLEQWP.Result Then
                                            Protokoll.WriteEntryProcedure("s_articles_details " & MySQLEQWP.Message, 999)
                                        End If
                                        mySQLCommand.Dispose()

                                        'Den Eintrag auslesen: 
                                        detailID = MySQLGetIDVALUE("select id from s_articles_details where s_articles_details.ordernumber='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(fullordernumber) & "';")
                                        If detailID = 0 Then
                                            Meldung = "Da stimmt was nicht - das Anlegen der Daten in der Datentabelle s_articles_details hat nicht funktioniert."
                                            Protokoll.WriteErrorEntry(Meldung)
                                        Else
                                            ' The detail's articleID is checked before use,
                                            ' because it can point to an article that no longer
                                            ' exists.
                                            articleID = MySQLGetIDVALUE("select articleID from s_articles_details where s_articles_details.ordernumber='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(fullordernumber) & "';")

                                            If articleID > 0 Then
                                                intermedious = MySQLGetIDVALUE("select ID from s_articles where s_articles.ID=" & articleID.ToString & ";")
                                                ' The existing comment covers the deleted article.
                                                ' Setting articleID to 0 makes the code below look
                                                ' up or create the article through slf_hauptartnr.
                                                If intermedious = 0 Then
                                                    'Der Artikel wurde gelöscht - Zuordnung aufheben. 
                                                    mySQLBefehl = "update s_articles_details set articleID=0 where s_articles_details.ID=" & detailID.ToString & ";"
                                                    MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                                    articleID = 0
                                                Else
                                                    wert_S = MySQLGetStringVALUE("Select slf_hauptartnr from s_articles where s_articles.ID=" & articleID.ToString & ";")
                                                    ' Keeps slf_hauptartnr in line with the current
                                                    ' main-article number, so later variants find this
                                                    ' article.
                                                    If wert_S <> vararticlenumber Then
                                                        'Hauptartikel wird zugewiesen 
                                                        mySQLBefehl = "Update s_articles set slf_hauptartnr = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(vararticlenumber) & "' where s_articles.id=" & articleID.ToString & ";"
                                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                                    End If
                                                End If
                                            End If

                                            'U.U. ist der Hauptartikel bereits vorhanden 
                                            If articleID = 0 Then
                                                articleID = MySQLGetIDVALUE("select id from s_articles where slf_hauptartnr='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(vararticlenumber) & "';")
                                            End If

                                            ' Only an existing s_articles row has its FELDNOUPDATE
                                            ' fields protected. A new article is inserted with all
                                            ' fields.
                                            If articleID > 0 Then
                                                For Each FeldZuweisungen_ROW In FBDataset.Tables("FELDZUWEISUNGEN").Rows
                                                    If BooleanNotDBnull(FeldZuweisungen_ROW("FELDNOUPDATE"), False) Then
                                                        If DictData.Contains("I_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                            DictData.Remove("I_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                        End If
                                                        If DictData.Contains("B_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                            DictData.Remove("B_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                        End If
                                                        If DictData.Contains("T_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                            DictData.Remove("T_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                        End If
                                                        If DictData.Contains("D_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                            DictData.Remove("D_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                        End If
                                                        If DictData.Contains("S_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                            DictData.Remove("S_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                        End If
                                                    End If
                                                Next
                                            End If

                                            ' A new article gets slf_hauptartnr if no assignment
                                            ' supplied it, because the article id is read back
                                            ' through this column right after the insert.
                                            If articleID = 0 Then
                                                s_articles_sql = "insert ignore into s_articles ("
                                                s_articles_value = ""
                                                If Not DictData.Contains("S_SLF_HAUPTARTNR") Then
                                                    DictData.Add("S_SLF_HAUPTARTNR", vararticlenumber)
                                                End If
                                                For Each DKT As DictionaryEntry In DictData
                                                    Feldname = Mid(DKT.Key.ToString, 3)
                                                    s_articles_sql &= Feldname & ","
                                                    s_articles_value &= "@" & Feldname & ","
                                                    anz_article += 1
                                                Next
                                                s_articles_sql = Strings.Left(s_articles_sql, s_articles_sql.Length - 1) & ") values ("
                                                s_articles_value = Strings.Left(s_articles_value, s_articles_value.Length - 1)
                                                s_articles_sql &= s_articles_value & ");"
                                            Else
                                                ' Update of the existing article, restricted by its
                                                ' numeric id, with the parameters bound from
                                                ' DictData.
                                                s_articles_sql = "Update s_articles set "
                                                For Each DKT As DictionaryEntry In DictData
                                                    Feldname = Mid(DKT.Key.ToString, 3)
                                                    s_articles_sql &= Feldname & "=@" & Feldname & ","
                                                    anz_details += 1
                                                Next
                                                s_articles_sql = Strings.Left(s_articles_sql, s_articles_sql.Length - 1)
                                                s_articles_sql &= " where s_articles.ID=" & articleID.ToString & ";"
                                            End If

                                            ' The same DictData enumeration builds the parameters.
                                            ' As with details, binding is by name.
                                            mySQLCommand = New MySql.Data.MySqlClient.MySqlCommand(s_articles_sql, MySQLVerbindung)
                                            For Each DKT As DictionaryEntry In DictData
                                                Feldname = Mid(DKT.Key.ToString, 3)
                                                mySQLCommand.Parameters.AddWithValue("@" & Feldname, DKT.Value)
                                            Next

                                            MySQLEQWP = MySQLExecuteQueryWithParameter(mySQLCommand, False)
                                            If Not MySQLEQWP.Result Then
                                                Protokoll.WriteEntryProcedure("s_articles " & MySQLEQWP.Message, 999)
                                            End If
                                            mySQLCommand.Dispose()

                                            ' After an insert the new article id is found through
                                            ' slf_hauptartnr. A second miss is reported as an
                                            ' error, and the detail stays unlinked.
                                            If articleID = 0 Then
                                                articleID = MySQLGetIDVALUE("select id from s_articles where s_articles.slf_hauptartnr ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(vararticlenumber) & "';")
                                            End If
                                            If articleID = 0 Then
                                                Meldung = "Da stimmt was nicht - das Anlegen der Daten in der Datentabelle s_articles hat nicht funktioniert."
                                                Protokoll.WriteErrorEntry(Meldung)
                                            Else
                                                'Detail dem Hauptartikel zuordnen
                                                mySQLBefehl = "update s_articles_details set kind=1, articleID=" & articleID.ToString & " where s_articles_details.ID=" & detailID.ToString & ";"
                                                MySQLExecuteSQLNonQuery(mySQLBefehl, False)

                                                If varistvariante Then
                                                    ' A standard variant becomes main_detail_id, and all
                                                    ' other details of the article are set to kind=2, so
                                                    ' this detail remains the only kind=1 row.
                                                    If varisstandardvariante Then
                                                        s_articles_sql = "Update s_articles set main_detail_id=" & detailID.ToString & " where s_articles.ID=" & articleID.ToString & ";"
                                                        MySQLExecuteSQLNonQuery(s_articles_sql, False)

                                                        s_article_details_sql = "Update s_articles_details set kind=2 where s_articles_details.articleID=" & articleID.ToString & " and s_articles_details.id <>" & detailID.ToString & ";"
                                                        MySQLExecuteSQLNonQuery(s_article_details_sql, False)
                                                    Else
                                                        ' A non-standard variant is set back to kind=2 right
                                                        ' after being linked.
                                                        s_article_details_sql = "Update s_articles_details set kind=2 where s_articles_details.articleID=" & articleID.ToString & " and s_articles_details.id =" & detailID.ToString & ";"
                                                        MySQLExecuteSQLNonQuery(s_article_details_sql, False)
                                                    End If

                                                    ' For variants, the detail whose number equals the
                                                    ' prefixed main-article number is deleted. With main
                                                    ' number 100 and supplier AB, a detail "AB-100" is
                                                    ' removed once its variants exist.
                                                    s_article_details_sql = "delete from s_articles_details where s_articles_details.ordernumber='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(vararticlenumber) & "';"
                                                    MySQLExecuteSQLNonQuery(s_article_details_sql, False)
                                                End If

                                                ' An article without main_detail_id takes this
                                                ' detail as its main detail.
                                                s_articles_sql = "select main_detail_id from s_articles where id=" & articleID.ToString & ";"
                                                intermedious = MySQLGetLongVALUE(s_articles_sql)
                                                If intermedious = 0 Then
                                                    s_articles_sql = "Update s_articles set main_detail_id=" & detailID.ToString & " where s_articles.ID=" & articleID.ToString & ";"
                                                    MySQLExecuteSQLNonQuery(s_articles_sql, False)
                                                End If

                                                'Es darf nur ein Hauptdetail (kind=1) geben
                                                s_article_details_sql = "Select count(*) as anz from s_articles_details where s_articles_details.articleID=" & articleID.ToString & " and kind=1;"
                                                ' With the current detail kind=1 and the article's
                                                ' other details kind=2 the count is 1 and nothing
                                                ' changes. With 0 or 2 rows of kind=1, all are reset
                                                ' and this detail becomes the only one.
                                                intermedious = MySQLGetRecordcount("s_articles_details", s_article_details_sql)
                                                If intermedious <> 1 Then
                                                    s_article_details_sql = "Update s_articles_details set kind=2 where s_articles_details.articleID=" & articleID.ToString & ";"
                                                    MySQLExecuteSQLNonQuery(s_article_details_sql, False)

                                                    s_article_details_sql = "Update s_articles_details set kind=1 where s_articles_details.ID=" & detailID.ToString & ";"
                                                    MySQLExecuteSQLNonQuery(s_article_details_sql, False)
                                                End If

                                                ' main_detail_id is made to match the kind=1 detail.
                                                ' If the standard variant is detail 13 while
                                                ' main_detail_id is still 11, it is set to 13.
                                                s_article_details_sql = "Select id from s_articles_details where s_articles_details.articleID=" & articleID.ToString & " and kind=1;"
                                                intermedious = MySQLGetIDVALUE(s_article_details_sql)

                                                s_articles_sql = "Select main_detail_ID from s_articles where s_articles.id=" & articleID.ToString & ";"
                                                l_maindetailID = MySQLGetIDVALUE(s_articles_sql)

                                                If intermedious <> l_maindetailID Then
                                                    s_articles_sql = "Update s_articles set main_detail_id=" & intermedious.ToString & " where s_articles.id=" & articleID.ToString & ";"
                                                    MySQLExecuteSQLNonQuery(s_articles_sql, False)
                                                End If

                                                ' Below version 5600 the attributes row is found by
                                                ' article and detail id; from 5600 on by detail id
                                                ' alone, matching the join used when the snapshot
                                                ' was loaded.
                                                If SWVersionInteger < 5600 Then
                                                    articleattributesID = MySQLGetIDVALUE("Select ID from s_articles_attributes where articleID=" & articleID.ToString & " and articledetailsID=" & detailID.ToString & ";")
                                                Else
                                                    articleattributesID = MySQLGetIDVALUE("Select ID from s_articles_attributes where articledetailsID=" & detailID.ToString & ";")
                                                End If

                                                ' An existing attributes row keeps its FELDNOUPDATE
                                                ' fields. A new attributes row is inserted with all
                                                ' fields.
                                                If articleattributesID > 0 Then
                                                    For Each FeldZuweisungen_ROW In FBDataset.Tables("FELDZUWEISUNGEN").Rows
                                                        If BooleanNotDBnull(FeldZuweisungen_ROW("FELDNOUPDATE"), False) Then
                                                            If dataattribute.Contains("I_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                                dataattribute.Remove("I_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                            End If
                                                            If dataattribute.Contains("B_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                                dataattribute.Remove("B_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                            End If
                                                            If dataattribute.Contains("T_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                                dataattribute.Remove("T_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                            End If
                                                            If dataattribute.Contains("D_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                                dataattribute.Remove("D_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                            End If
                                                            If dataattribute.Contains("S_" & FeldZuweisungen_ROW("Feldname").ToString) Then
                                                                dataattribute.Remove("S_" & FeldZuweisungen_ROW("Feldname").ToString)
                                                            End If
                                                        End If
                                                    Next
                                                End If

                                                ' The link ids come from the rows just written, not
                                                ' from formulas, so any evaluated articleID or
                                                ' articledetailsID is replaced.
                                                If dataattribute.Contains("I_articleID") Then
                                                    dataattribute.Remove("I_articleID")
                                                End If
                                                If dataattribute.Contains("I_articledetailsID") Then
                                                    dataattribute.Remove("I_articledetailsID")
                                                End If
                                                dataattribute.Add("I_articleID", articleID)
                                                dataattribute.Add("I_articledetailsID", detailID)

                                                'Ab 5.6 ohne articleID: 
                                                If SWVersionInteger >= 5600 Then
                                                    If dataattribute.Contains("I_articleID") Then
                                                        dataattribute.Remove("I_articleID")
                                                    End If
                                                End If

                                                ' No attributes row yet: an insert with a parameter
                                                ' per key. Otherwise the row is updated by its id.
                                                If articleattributesID = 0 Then
                                                    s_articles_attributes_sql = "insert ignore into s_articles_attributes ("
                                                    s_articles_attributes_value = ""
                                                    For Each DKT As DictionaryEntry In dataattribute
                                                        Feldname = Mid(DKT.Key.ToString, 3)
                                                        s_articles_attributes_sql &= Feldname & ","
                                                        s_articles_attributes_value &= "@" & Feldname & ","
                                                        anz_attributes += 1
                                                    Next
                                                    s_articles_attributes_sql = Strings.Left(s_articles_attributes_sql, s_articles_attributes_sql.Length - 1) & ") values ("
                                                    s_articles_attributes_value = Strings.Left(s_articles_attributes_value, s_articles_attributes_value.Length - 1)
                                                    s_articles_attributes_sql &= s_articles_attributes_value & ");"
                                                Else
                                                    s_articles_attributes_sql = "Update s_articles_attributes set "
                                                    For Each DKT As DictionaryEntry In dataattribute
                                                        Feldname = Mid(DKT.Key.ToString, 3)
                                                        s_articles_attributes_sql &= Feldname & "=@" & Feldname & ","
                                                        anz_attributes += 1
                                                    Next
                                                    s_articles_attributes_sql = Strings.Left(s_articles_attributes_sql, s_articles_attributes_sql.Length - 1)
                                                    s_articles_attributes_sql &= " where s_articles_attributes.id=" & articleattributesID.ToString & ";"
                                                End If

                                                ' As above, parameters are bound by name from
                                                ' dataattribute.
                                                mySQLCommand = New MySql.Data.MySqlClient.MySqlCommand(s_articles_attributes_sql, MySQLVerbindung)
                                                For Each DKT As DictionaryEntry In dataattribute
                                                    Feldname = Mid(DKT.Key.ToString, 3)
                                                    mySQLCommand.Parameters.AddWithValue("@" & Feldname, DKT.Value)
                                                Next
                                                MySQLEQWP = MySQLExecuteQueryWithParameter(mySQLCommand, False)
                                                If Not MySQLEQWP.Result Then
                                                    Protokoll.WriteEntryProcedure("s_articles_details " & MySQLEQWP.Message, 999)
                                                End If
                                                mySQLCommand.Dispose()

                                                ' A row that is its own main article and not marked
                                                ' as main article is a plain article: it becomes
                                                ' main detail and its configurator set is cleared.
                                                If ordernumber = varhauptartnr And Not varisthauptartikel Then
                                                    'Gehört nicht zum Thema Varianten 
                                                    s_articles_sql = "Update s_articles set main_detail_id=" & detailID.ToString & ",configurator_set_id=NULL where id=" & articleID.ToString & ";"
                                                    MySQLExecuteSQLNonQuery(s_articles_sql, False)

                                                ElseIf varistvariante Then
                                                    '---------------------------------------------------------------------------------------------------
                                                    ' Varianten - Zuweisungen 
                                                    '---------------------------------------------------------------------------------------------------
                                                    iShopvariantendarstellung = 0
                                                    Try
                                                        If s_varvardarstellung_FBZuweisung.Trim <> "" Then
                                                            iShopvariantendarstellung = IntegerNotDBNull(LL19.LL.EvaluateExpression(s_varvardarstellung_FBZuweisung, True), 0)
                                                        End If
                                                    Catch ex As Exception
                                                        Protokoll.WriteErrorEntry("Fehler beim Versuch die Varianten-Darstellung einzulesen: (SCSW_VARDARSTELLUNG):" & ex.Message)
                                                    End Try

                                                    'Configurator Set anlegen --> kommt in s_articles.configurator_set_id  
                                                    lShopconfigurator_set_id = 0
                                                    sqlast = "Select id from s_article_configurator_sets where s_article_configurator_sets.name='Set-" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(varhauptartnr) & "';"
                                                    lShopconfigurator_set_id = MySQLGetIDVALUE(sqlast)
                                                    If lShopconfigurator_set_id = 0 Then
                                                        sqlast = "Insert ignore into s_article_configurator_sets (s_article_configurator_sets.name,s_article_configurator_sets.public,s_article_configurator_sets.type) values ('Set-" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(varhauptartnr) & "',0," & iShopvariantendarstellung.ToString & ");"
                                                        MySQLExecuteSQLNonQuery(sqlast, False)
                                                        ' After the insert the new set id is taken from
                                                        ' MYSQL_LastInsertedId.
                                                        lShopconfigurator_set_id = MYSQL_LastInsertedId
                                                    Else
                                                        sqlast = "Update s_article_configurator_sets set type=" & iShopvariantendarstellung.ToString & " where s_article_configurator_sets.id=" & lShopconfigurator_set_id.ToString & ";"
                                                        MySQLExecuteSQLNonQuery(sqlast, False)
                                                    End If
                                                    ' Every variant writes the set id to the shared
                                                    ' article, so the article points to the set of its
                                                    ' variants.
                                                    s_articles_sql = "Update s_articles set configurator_set_id=" & lShopconfigurator_set_id & " where id=" & articleID & ";"
                                                    MySQLExecuteSQLNonQuery(s_articles_sql, False)

                                                    ' Dimensions 1 to 3 become configurator groups,
                                                    ' looked up by name. Group names are shared across
                                                    ' articles, and the position is the dimension
                                                    ' number, so "Farbe" in dimension 1 gets position 1.
                                                    For i_configurator_group_id = 1 To 3
                                                        l_configurator_GroupID(i_configurator_group_id) = 0
                                                        If StringNOTDBNull(varauspraegung(i_configurator_group_id), "") <> "" Then
                                                            Meldung = "Ausprägung (" & i_configurator_group_id.ToString & ") *" & varauspraegung(i_configurator_group_id) & "* wurde gefunden."
                                                            Protokoll.WriteEntry(Meldung, 999)
                                                            sqlast = "Select id from s_article_configurator_groups where s_article_configurator_groups.name='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(varauspraegung(i_configurator_group_id)) & "';"
                                                            l_configurator_GroupID(i_configurator_group_id) = MySQLGetLongVALUE(sqlast)
                                                            Protokoll.WriteEntry("ConfigGroupID: " & l_configurator_GroupID(i_configurator_group_id).ToString, 10)
                                                            If l_configurator_GroupID(i_configurator_group_id) = 0 Then
                                                                sqlast = "Insert s_article_configurator_groups (s_article_configurator_groups.name,s_article_configurator_groups.description,s_article_configurator_groups.position) values ("
                                                                sqlast &= "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(varauspraegung(i_configurator_group_id)) & "',"
                                                                sqlast &= "'',"
                                                                sqlast &= i_configurator_group_id.ToString
                                                                sqlast &= ");"
                                                            Else
                                                                sqlast = "Update s_article_configurator_groups set "
                                                                sqlast &= "name='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(varauspraegung(i_configurator_group_id)) & "',"
                                                                sqlast &= "description='',"
                                                                sqlast &= "position=" & i_configurator_group_id.ToString
                                                                sqlast &= " where id = " & l_configurator_GroupID(i_configurator_group_id).ToString & ";"
                                                            End If
                                                            Protokoll.WriteEntryProcedure(sqlast, 10)
                                                            If Not MySQLExecuteSQLNonQuery(sqlast, False) Then
                                                                Protokoll.WriteErrorEntry("Fehler beim Versuch den SQL Befehl abzusetzen: " & sqlast)
                                                            End If
                                                            ' Only a newly inserted group takes its id from
                                                            ' MYSQL_LastInsertedId. A found group keeps the id
                                                            ' from the lookup.
                                                            If l_configurator_GroupID(i_configurator_group_id) = 0 And MYSQL_LastInsertedId <> 0 Then
                                                                l_configurator_GroupID(i_configurator_group_id) = MYSQL_LastInsertedId
                                                            End If
                                                        End If
                                                    Next

                                                    'Alle Group-Relations des Sets erst einmal löschen
                                                    sqlast = "Delete from s_article_configurator_set_group_relations where s_article_configurator_set_group_relations.set_id=" & lShopconfigurator_set_id.ToString & ";"
                                                    If Not MySQLExecuteSQLNonQuery(sqlast, False) Then
                                                        Protokoll.WriteErrorEntry("Es gab einen Fehler alle Configurator-Group-Relations für diesen Artikel zu löschen: " & sqlast)
                                                    End If

                                                    ' The set's groups are rebuilt from this variant's
                                                    ' dimensions, so the last variant processed for an
                                                    ' article decides which groups the set has.
                                                    sqlast = "Insert ignore into s_article_configurator_set_group_relations (set_id,group_id) values "
                                                    For i_configurator_group_id = 1 To 3
                                                        If l_configurator_GroupID(i_configurator_group_id) > 0 Then
                                                            sqlast &= "("
                                                            sqlast &= lShopconfigurator_set_id.ToString & ","
                                                            sqlast &= l_configurator_GroupID(i_configurator_group_id).ToString
                                                            sqlast &= "),"
                                                        End If
                                                    Next
                                                    ' Without any group the header has no trailing
                                                    ' comma, the whole option part is skipped, and the
                                                    ' variant gets no option relations.
                                                    If Strings.Right(sqlast, 1) = "," Then
                                                        sqlast = Strings.Left(sqlast, Len(sqlast) - 1) & ";"
                                                        Protokoll.WriteEntryProcedure(sqlast, 10)
                                                        If Not MySQLExecuteSQLNonQuery(sqlast, False) Then
                                                            Protokoll.WriteErrorEntry("Es gab einen Fehler neue configurator_group_relations zu setzen: " & sqlast)
                                                        End If

                                                        ' Options are looked up by value and group id, so
                                                        ' "Rot" under "Farbe" and "Rot" under another group
                                                        ' are distinct options. The position comes from
                                                        ' variantenpos.
                                                        For i_configurator_option_id = 1 To 3
                                                            l_configurator_optionID(i_configurator_option_id) = 0
                                                            If l_configurator_GroupID(i_configurator_option_id) <> 0 Then
                                                                If varvariante(i_configurator_option_id) = "" Then
                                                                    Protokoll.WriteEntryProcedure("Keine Variante: " & i_configurator_option_id.ToString & " vorhanden.", 999)
                                                                Else
                                                                    Meldung = "Variante (" & i_configurator_option_id.ToString & ") *" & varvariante(i_configurator_option_id) & "* mit Position: " & variantenpos(i_configurator_option_id).ToString & " wurde gefunden."
                                                                    Protokoll.WriteEntry(Meldung, 999)
                                                                    sqlast = "Select id from s_article_configurator_options where s_article_configurator_options.name='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(varvariante(i_configurator_option_id)) & "' and s_article_configurator_options.group_id=" & l_configurator_GroupID(i_configurator_option_id).ToString & ";"
                                                                    l_configurator_optionID(i_configurator_option_id) = MySQLGetLongVALUE(sqlast)
                                                                    If l_configurator_optionID(i_configurator_option_id) = 0 Then
                                                                        sqlast = "Insert s_article_configurator_options (group_id,name,position) values ("
                                                                        sqlast &= l_configurator_GroupID(i_configurator_option_id).ToString & ","
                                                                        sqlast &= "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(varvariante(i_configurator_option_id)) & "',"
                                                                        sqlast &= variantenpos(i_configurator_option_id).ToString
                                                                        sqlast &= ");"
                                                                    Else
                                                                        sqlast = "Update s_article_configurator_options set "
                                                                        sqlast &= "name='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(varvariante(i_configurator_option_id)) & "',"
                                                                        sqlast &= "position=" & variantenpos(i_configurator_option_id).ToString
                                                                        sqlast &= " where id = " & l_configurator_optionID(i_configurator_option_id).ToString & ";"
                                                                    End If
                                                                    Protokoll.WriteEntryProcedure(sqlast, 10)
                                                                    If Not MySQLExecuteSQLNonQuery(sqlast, False) Then
                                                                        Protokoll.WriteErrorEntry("Es gab einen Fehler beim Versuch die Tabelle s_articles_configurator_options zu füllen: " & sqlast)
                                                                    End If
                                                                    ' As for groups, only an inserted option takes its
                                                                    ' id from MYSQL_LastInsertedId.
                                                                    If l_configurator_optionID(i_configurator_option_id) = 0 And MYSQL_LastInsertedId > 0 Then
                                                                        l_configurator_optionID(i_configurator_option_id) = MYSQL_LastInsertedId
                                                                    End If
                                                                End If
                                                            End If
                                                        Next

                                                        'Option-Relations des Details neu speichern
                                                        sqlast = "Delete from s_article_configurator_option_relations where article_id=" & detailID.ToString
                                                        MySQLExecuteSQLNonQuery(sqlast, False)

                                                        sqlast = "Insert ignore into s_article_configurator_option_relations (article_id,option_id) values "
                                                        For i_configurator_option_id = 1 To 3
                                                            If l_configurator_optionID(i_configurator_option_id) > 0 Then
                                                                sqlast &= "("
                                                                sqlast &= detailID.ToString & ","
                                                                sqlast &= l_configurator_optionID(i_configurator_option_id).ToString
                                                                sqlast &= "),"
                                                            End If

                                                            ' Flags a dimension that has a group but no option,
                                                            ' or an option without a group. The earlier
                                                            ' consistency check normally stops such rows, so
                                                            ' this catches lookups or inserts that failed.
                                                            If l_configurator_optionID(i_configurator_option_id) <> 0 And l_configurator_GroupID(i_configurator_option_id) = 0 _
                                                                Or l_configurator_optionID(i_configurator_option_id) = 0 And l_configurator_GroupID(i_configurator_option_id) <> 0 Then
                                                                Meldung = "Hier stimmt was nicht mit den Varianten des Artikels. Es gibt Ausprägungen und keine Variante dazu bzw. Varianten ohne Ausprägung."
                                                                Protokoll.WriteErrorEntry("BGWSyncPreise:" & Meldung)
                                                                Meldung = "Variantenfehler beim Artikel: " & ordernumber & " --> Protokoll"
                                                                Protokoll.WriteErrorEntry("BGWSyncPreise: " & Meldung)
                                                                h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                                                                h.DGVStatusmeldung = Meldung
                                                                BGW.ReportProgress(0, h)
                                                            End If
                                                        Next
                                                        ' No option at all ends the variant part here, and
                                                        ' the set option relations below are skipped.
                                                        If Strings.Right(sqlast, 1) = "," Then
                                                            sqlast = Strings.Left(sqlast, Len(sqlast) - 1)
                                                            MySQLExecuteSQLNonQuery(sqlast, False)
                                                        Else
                                                            Protokoll.WriteEntry("Es gibt keine Varianten - weiter zu den Preisen.", 10)
                                                            GoTo variantenende
                                                        End If

                                                        ' Set option relations are only added, not deleted
                                                        ' first, so the set collects the options of all its
                                                        ' variants. Each pair is checked before it is
                                                        ' queued.
                                                        sqlast = "Insert ignore into s_article_configurator_set_option_relations (set_id,option_id) values "
                                                        For i_configurator_option_id = 1 To 3
                                                            If l_configurator_optionID(i_configurator_option_id) > 0 Then
                                                                'Nachprüfen, ob der Datensatz schon vorhanden ist 
                                                                mySQLBefehl = "Select set_id from s_article_configurator_set_option_relations where set_id=" & lShopconfigurator_set_id.ToString & " and option_id=" & l_configurator_optionID(i_configurator_option_id)
                                                                intermedious = MySQLGetIDVALUE(mySQLBefehl)
                                                                If intermedious = 0 Then
                                                                    sqlast &= "("
                                                                    sqlast &= lShopconfigurator_set_id.ToString & ","
                                                                    sqlast &= l_configurator_optionID(i_configurator_option_id).ToString
                                                                    sqlast &= "),"
                                                                End If
                                                            End If
                                                        Next

                                                        ' All pairs already present: the header stays
                                                        ' without tuples and no statement is run.
                                                        If Strings.Right(sqlast, 1) = "," Then
                                                            sqlast = Strings.Left(sqlast, Len(sqlast) - 1)
                                                            MySQLExecuteSQLNonQuery(sqlast, False)
                                                        Else
                                                            Protokoll.WriteEntry("Es gibt keine neuen Varianten - weiter zu den Attributen.", 10)
                                                        End If
                                                    End If
                                                End If
variantenende:

                                                '-------------------------------------------------------------------------------------------
                                                ' Preise. 
                                                'Wenn die Parameter das nie sagen, auch nicht abgleichen. 
                                                '-------------------------------------------------------------------------------------------
                                                If noPreisabgleich Then
                                                    Meldung = "Preise sollen niemals abgeglichen werden."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                ElseIf Not b_artikel_ist_neu And nopriceupdate Then
                                                    Meldung = ordernumber & ": nur geändert - Preise sollen nicht aktualisiert werden."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                Else
                                                    ' The price row is matched by the bare article
                                                    ' number, so the price file needs no supplier
                                                    ' prefix.
                                                    PreiseordernumberROW = dtpreise.Select("slf_ordernumber = '" & ordernumber.Replace("'", "''") & "'")
                                                    If PreiseordernumberROW.Length = 0 Then
                                                        Meldung = "Kann zu dem Artikel: " & ordernumber & " keinen Preis in der Preisetabelle finden. Preise werden nicht eingetragen - der Datensatz wird fehlerhaft sein."
                                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                                    Else
                                                        ' Price formulas are evaluated against the price
                                                        ' row, which may come from the separate price file.
                                                        pricerow = PreiseordernumberROW(0)
                                                        LL19.LL_CurrentDataRow = pricerow
                                                        LL19.LL.Variables.Clear()
                                                        LL19.LL.Fields.Clear()
                                                        LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                                                        LL_DefineVars_and_fields(True, "ALLEFELDER")

                                                        If BGW.CancellationPending Then
                                                            e.Cancel = True
                                                            Exit Sub
                                                        End If

                                                        zeit.Reset()
                                                        zeit.Start()

                                                        ' All prices of the detail are deleted first. If no
                                                        ' tier qualifies below, the detail is left without
                                                        ' prices.
                                                        mySQLBefehl = "Delete from s_articles_prices where s_articles_prices.articledetailsid=" & detailID.ToString & ";"
                                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                                        Protokoll.WriteEntry(mySQLBefehl, 10)

                                                        mySQLBefehl = "Insert ignore into s_articles_prices (pricegroup,s_articles_prices.from,s_articles_prices.to,articleID,articledetailsID,price,pseudoprice,baseprice,percent) values "
                                                        Datensatz_wurde_geschrieben_VK = False
                                                        ' One set of tiers per customer group; the tuples of
                                                        ' all groups go into one statement.
                                                        For Each PreisGruppeZeile As DataRow In MySQLDataset.Tables("customergroups").Rows
                                                            'Daten sammeln
                                                            For i_pricecount = 0 To 9
                                                                pFYFeldzuweisung = FBGetOneStringValue("select feldzuweisung from Feldzuweisungen where Feldzuweisungen.feldname='swprice" & i_pricecount.ToString & "' and Kundengruppe='" & PreisGruppeZeile("groupkey").ToString & "';", "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)
                                                                a_pprice(i_pricecount) = 0
                                                                If pFYFeldzuweisung.Trim <> "" Then
                                                                    Try
                                                                        a_pprice(i_pricecount) = DoubleNOTDBNull(LL19.LL.EvaluateExpression(pFYFeldzuweisung, True), 0)
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch den Preis: " & i_pricecount.ToString & " zuzuweisen. Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= pFYFeldzuweisung & vbCrLf
                                                                        Meldung &= ex.Message
                                                                        ' Evaluation errors are logged only when a formula
                                                                        ' was actually found. When the lookup returned the
                                                                        ' fallback text, the failure stays silent and the
                                                                        ' value remains 0.
                                                                        If pFYFeldzuweisung <> "FEHLERFEHLERFEHLER" Then Protokoll.WriteErrorEntry(Meldung)
                                                                    End Try
                                                                End If
                                                                pFYFeldzuweisung = FBGetOneStringValue("select feldzuweisung from Feldzuweisungen where Feldzuweisungen.feldname='swpricefrom" & i_pricecount.ToString & "' and Kundengruppe='" & PreisGruppeZeile("groupkey").ToString & "';", "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)
                                                                a_pfrom(i_pricecount) = 0
                                                                If pFYFeldzuweisung.Trim <> "" Then
                                                                    Try
                                                                        a_pfrom(i_pricecount) = IntegerNotDBNull(LL19.LL.EvaluateExpression(pFYFeldzuweisung, True), 0)
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch den Preis ab: " & i_pricecount.ToString & " zuzuweisen. Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= pFYFeldzuweisung & vbCrLf
                                                                        Meldung &= ex.Message
                                                                        If pFYFeldzuweisung <> "FEHLERFEHLERFEHLER" Then Protokoll.WriteErrorEntry(Meldung)
                                                                    End Try
                                                                End If
                                                                pFYFeldzuweisung = FBGetOneStringValue("select feldzuweisung from Feldzuweisungen where Feldzuweisungen.feldname='swpricepseudo" & i_pricecount.ToString & "' and Kundengruppe='" & PreisGruppeZeile("groupkey").ToString & "';", "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)
                                                                a_ppseudoprice(i_pricecount) = 0
                                                                If pFYFeldzuweisung.Trim <> "" Then
                                                                    Try
                                                                        a_ppseudoprice(i_pricecount) = DoubleNOTDBNull(LL19.LL.EvaluateExpression(pFYFeldzuweisung, True), 0)
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch den Pseudopreis: " & i_pricecount.ToString & " zuzuweisen. Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= pFYFeldzuweisung & vbCrLf
                                                                        Meldung &= ex.Message
                                                                        If pFYFeldzuweisung <> "FEHLERFEHLERFEHLER" Then Protokoll.WriteErrorEntry(Meldung)
                                                                    End Try
                                                                End If
                                                                pFYFeldzuweisung = FBGetOneStringValue("select feldzuweisung from Feldzuweisungen where Feldzuweisungen.feldname='swpricebase" & i_pricecount.ToString & "' and Kundengruppe='" & PreisGruppeZeile("groupkey").ToString & "';", "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)
                                                                a_pbaseprice(i_pricecount) = 0
                                                                If pFYFeldzuweisung.Trim <> "" Then
                                                                    Try
                                                                        a_pbaseprice(i_pricecount) = DoubleNOTDBNull(LL19.LL.EvaluateExpression(pFYFeldzuweisung, True), 0)
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch den EK-Preis: " & i_pricecount.ToString & " zuzuweisen. Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= pFYFeldzuweisung & vbCrLf
                                                                        Meldung &= ex.Message
                                                                        If pFYFeldzuweisung <> "FEHLERFEHLERFEHLER" Then Protokoll.WriteErrorEntry(Meldung)
                                                                    End Try
                                                                End If
                                                            Next

                                                            'Preisdatensätze dieser Kundengruppe neu erzeugen, 
                                                            'die alten wurden gelöscht. 
                                                            al_Werte.Clear()
                                                            ' The highest filled tier gets "beliebig" as its
                                                            ' upper bound. Walking down, each tier's upper bound
                                                            ' is the next higher tier's start quantity minus 1.
                                                            strParentFromWENN0 = "beliebig"
                                                            d_baseprice_einkauf = a_pprice(0)
                                                            ' Example: from 1/10/50 with prices 10/9/8. Tier 2
                                                            ' gets from 50 to 'beliebig', tier 1 from 10 to
                                                            ' '49', tier 0 from 1 to '9'. Tiers with from 0 or
                                                            ' price 0 are skipped and leave the bound unchanged.
                                                            For i_pricecount = 9 To 0 Step -1
                                                                ' A tier needs both a start quantity and a price. A
                                                                ' tier 0 with from 0 is not written, even when it
                                                                ' has a price.
                                                                If a_pfrom(i_pricecount) <> 0 And a_pprice(i_pricecount) <> 0 Then
                                                                    Datensatz_wurde_geschrieben_VK = True
                                                                    strInsert = "("
                                                                    strInsert &= "'" & PreisGruppeZeile("Groupkey").ToString & "',"
                                                                    strInsert &= a_pfrom(i_pricecount).ToString & ","
                                                                    strInsert &= "'" & strParentFromWENN0 & "',"
                                                                    strParentFromWENN0 = CStr(a_pfrom(i_pricecount) - 1)
                                                                    strInsert &= CStr(articleID) & ","
                                                                    strInsert &= CStr(detailID) & ","
                                                                    ' Decimal separators are turned into dots so the
                                                                    ' numbers are valid in the SQL text under a German
                                                                    ' culture.
                                                                    strInsert &= a_pprice(i_pricecount).ToString.Replace(",", ".") & ","
                                                                    strInsert &= a_ppseudoprice(i_pricecount).ToString.Replace(",", ".") & ","
                                                                    strInsert &= a_pbaseprice(i_pricecount).ToString.Replace(",", ".") & ","
                                                                    d_prozent = 0
                                                                    Try
                                                                        ' Percent = 100 - price*100/price of tier 0. Tier 0
                                                                        ' gives 0, and a price of 9 against 10 gives 10. If
                                                                        ' tier 0 has price 0, the division gives infinity,
                                                                        ' CDec throws, and the percentage falls back to 0.
                                                                        d_prozent = Convert.ToDouble(Math.Round(CDec(100 - a_pprice(i_pricecount) * 100 / d_baseprice_einkauf), 7))
                                                                    Catch ex As Exception
                                                                        d_prozent = 0
                                                                    End Try
                                                                    ' A tier dearer than tier 0 would give a negative
                                                                    ' discount. It is logged and written with 0.
                                                                    If d_prozent < 0 Then
                                                                        If a_pprice(i_pricecount) <> 0 Then
                                                                            Try
                                                                                Meldung = "Der Prozentsatz (" & d_prozent.ToString & ") kann nicht stimmen - der höhere Staffelpreis ist teurer als der Basispreis!"
                                                                                Meldung &= "Basispreis: " & d_baseprice_einkauf.ToString & "  -  Staffelpreis: " & a_pprice(i_pricecount).ToString
                                                                                Protokoll.WriteErrorEntry("Der Prozentsatz (" & d_prozent.ToString & ") kann nicht stimmen - der höhere Staffelpreis ist teurer als der Basispreis!")
                                                                            Catch ex As Exception
                                                                            End Try
                                                                        End If
                                                                        d_prozent = 0
                                                                    End If
                                                                    strInsert &= d_prozent.ToString.Replace(",", ".")
                                                                    strInsert &= ")"
                                                                    al_Werte.Add(strInsert)
                                                                End If
                                                            Next

                                                            ' Puts the tuples back into ascending quantity order
                                                            ' before they are appended.
                                                            al_Werte.Reverse()
                                                            For Each strInsert In al_Werte
                                                                ' A comma is added only after a finished tuple, so
                                                                ' the first tuple follows the header "values "
                                                                ' directly.
                                                                If Strings.Right(mySQLBefehl, 1) = ")" Then
                                                                    mySQLBefehl &= ","
                                                                End If
                                                                mySQLBefehl &= strInsert
                                                            Next
                                                        Next

                                                        ' Runs the statement only when some group produced a
                                                        ' tuple. Otherwise it reports that the article has
                                                        ' no price.
                                                        If Datensatz_wurde_geschrieben_VK Then
                                                            MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                                            Protokoll.WriteEntry(mySQLBefehl, 10)
                                                            Meldung = "Preise wurden eingetragen - Zeit: " & zeit.ElapsedMilliseconds.ToString & " ms"
                                                        Else
                                                            Meldung = "Der Artikel hat keinen Preis hinterlegt."
                                                        End If
                                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                                        If BGW.CancellationPending Then
                                                            e.Cancel = True
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If

                                                '-------------------------------------------------------------------------------------------
                                                ' Bilder Medienmanager. 
                                                'Wenn die Parameter das nie sagen, auch nicht abgleichen. 
                                                '-------------------------------------------------------------------------------------------
                                                If NoMediagalerieUpdate Then
                                                    Meldung = "Bilder sollen niemals abgeglichen werden."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                Else
                                                    If IsIde() And ordernumber.Trim = "P724" Then
                                                        Stop
                                                    End If
                                                    If Not b_artikel_ist_neu And b_mediagallerieNoUpdate Then
                                                        Meldung = "Geänderter Artikel - Bilder sollen nicht aktualisiert werden."
                                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                                    Else
                                                        ' Images are matched by the bare article number in
                                                        ' the image table.
                                                        drdt_lf_bilder = dt_lf_bilder.Select("slf_ordernumber = '" & ordernumber.Replace("'", "''") & "'")
                                                        If drdt_lf_bilder.Length = 0 Then
                                                            Meldung = "Kann zu dem Artikel: " & ordernumber & " kein Bild in der Bildertabelle finden."
                                                            Protokoll.WriteEntryProcedure(Meldung, 999)
                                                        Else
                                                            drzeile_lf_bilder = drdt_lf_bilder(0)
                                                            LL19.LL_CurrentDataRow = drzeile_lf_bilder
                                                            LL19.LL.Variables.Clear()
                                                            LL19.LL.Fields.Clear()
                                                            LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                                                            LL_DefineVars_and_fields(True, "ALLEFELDER")

                                                            If BGW.CancellationPending Then
                                                                e.Cancel = True
                                                                Exit Sub
                                                            End If

                                                            ' A variant only loses its detail-level images;
                                                            ' other articles lose the article-level images that
                                                            ' have no detail id.
                                                            If varistvariante Then
                                                                s_articles_img_value = "Delete from s_articles_img where s_articles_img.article_detail_id=" & detailID & ";"
                                                            Else
                                                                s_articles_img_value = "Delete from s_articles_img where s_articles_img.articleid=" & articleID & " and isnull(article_detail_ID)=true;"
                                                            End If
                                                            MySQLExecuteSQLNonQuery(s_articles_img_value, False)
                                                            Protokoll.WriteEntry("Bilderzuweisung wurde zunächst gelöscht" & vbCrLf & s_articles_img_value, 10)

                                                            ' Six image slots. Slot 1 becomes the main image,
                                                            ' and the slot number becomes the image position.
                                                            For iBild As Integer = 1 To 6
                                                                'Lokalen Bildnamen einlesen. 
                                                                LieferantendateinameBild(iBild) = ""
                                                                If LieferantendateinameBildprefix_feldzuweisung(iBild).Trim <> "" Then
                                                                    Try
                                                                        LieferantendateinameBild(iBild) = StringNOTDBNull(LL19.LL.EvaluateExpression(LieferantendateinameBildprefix_feldzuweisung(iBild), True), "")
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch den lokalen Bildname: " & iBild.ToString & " zu erhalten.Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= LieferantendateinameBildprefix_feldzuweisung(iBild) & vbCrLf
                                                                        Meldung &= ex.Message
                                                                    End Try
                                                                End If

                                                                ' An empty local name skips the slot entirely, even
                                                                ' when a web URL is configured.
                                                                If LieferantendateinameBild(iBild).Trim <> "" Then
                                                                    ' A missing local file triggers a download attempt
                                                                    ' from the web URL into that path.
                                                                    If Not File.Exists(LieferantendateinameBild(iBild)) Then
                                                                        If LieferantendateinameBildprefix_feldzuweisung(iBild).Trim <> "" Then
                                                                            Meldung = "Das Bild: " & LieferantendateinameBild(iBild) & " ist lokal nicht vorhanden - es wird versucht dieses zu laden."
                                                                            Protokoll.WriteEntry(Meldung, 10)
                                                                        End If
                                                                        LieferantendateinameWebBild(iBild) = ""
                                                                        ' Without a web URL formula there is nothing to
                                                                        ' download, so the slot is skipped.
                                                                        If LieferantendateinameWebBild_feldzuweisung(iBild).Trim = "" Then
                                                                            GoTo bildweiter
                                                                        End If
                                                                        Try
                                                                            LieferantendateinameWebBild(iBild) = StringNOTDBNull(LL19.LL.EvaluateExpression(LieferantendateinameWebBild_feldzuweisung(iBild), True), "")
                                                                        Catch ex As Exception
                                                                            Meldung = "Es gab einen Fehler beim Versuch den Web Bildname: " & iBild.ToString & " zu erhalten.Die Feldzuweisung lautet:" & vbCrLf
                                                                            Meldung &= LieferantendateinameWebBild_feldzuweisung(iBild) & vbCrLf
                                                                            Meldung &= ex.Message
                                                                        End Try
                                                                        If LieferantendateinameWebBild(iBild) = "" Then
                                                                            Protokoll.WriteEntry("Der Artikel hat lokal kein Bild und auch kein Webbild (" & iBild.ToString & ")...", 999)
                                                                            GoTo bildweiter
                                                                        End If
                                                                        Protokoll.WriteEntryProcedure("Webbild: " & iBild.ToString & " - " & LieferantendateinameWebBild(iBild), 10)

                                                                        ' The URL must end in .jpg, .png or .gif, checked
                                                                        ' case-insensitively: "pic.JPG" passes, while
                                                                        ' "pic.jpeg" is skipped.
                                                                        If Not LieferantendateinameWebBild(iBild).ToLower.EndsWith(".jpg") And Not LieferantendateinameWebBild(iBild).ToLower.EndsWith(".png") And Not LieferantendateinameWebBild(iBild).ToLower.EndsWith(".gif") Then
                                                                            Protokoll.WriteEntry("Der Weblink " & iBild.ToString & " " & LieferantendateinameWebBild(iBild) & " scheint nicht auf ein gültiges Bild zu zeigen. (Keine Endung mit .jpg, gif oder .png)", 999)
                                                                            GoTo bildweiter
                                                                        End If

                                                                        ' The local target path must also end in one of
                                                                        ' those extensions, otherwise the slot is skipped
                                                                        ' before any download.
                                                                        If Not LieferantendateinameBild(iBild).ToLower.EndsWith(".jpg") And Not LieferantendateinameBild(iBild).ToLower.EndsWith(".png") And Not LieferantendateinameBild(iBild).ToLower.EndsWith(".gif") Then
                                                                            Protokoll.WriteEntry("Der lokale Link zum Bild " & iBild.ToString & " " & LieferantendateinameBild(iBild) & " scheint nicht auf ein gültiges Bild zu zeigen. (Keine Endung mit .jpg, gif oder .png)", 999)
                                                                            GoTo bildweiter
                                                                        End If

                                                                        ' A new dialog per download, with source, target and
                                                                        ' automatic start set. ShowDialog blocks until it
                                                                        ' closes, and its result decides whether the local
                                                                        ' path is kept.
                                                                        frmDownload_Formular = New FrmDownload
                                                                        frmDownload_Formular.lblQuelldatei.Text = LieferantendateinameWebBild(iBild)
                                                                        frmDownload_Formular.lblZieldatei.Text = LieferantendateinameBild(iBild)
                                                                        frmDownload_Formular.chkDownload_ist_Bilddatei.Checked = True
                                                                        frmDownload_Formular.chkAutostartDownload.Checked = True
                                                                        frmDownload_Formular.lblBenutzername.Text = ""
                                                                        frmDownload_Formular.lblKennwort.Text = ""
                                                                        frmDownload_Formular.BringToFront()
                                                                        Try
                                                                            bg = frmDownload_Formular.ShowDialog
                                                                        Catch ex As Exception
                                                                        End Try
                                                                        ' None or Ignore clears the path silently, and Abort
                                                                        ' clears it with a log entry. Any other result, such
                                                                        ' as OK, keeps the path for the upload below.
                                                                        Select Case bg
                                                                            Case DialogResult.None, DialogResult.Ignore
                                                                                LieferantendateinameBild(iBild) = ""
                                                                            Case DialogResult.Abort
                                                                                LieferantendateinameBild(iBild) = ""
                                                                                Meldung = "Bild: " & LieferantendateinameWebBild(iBild) & " kann nicht geladen werden."
                                                                                Protokoll.WriteEntryProcedure(Meldung, 999)
                                                                        End Select
                                                                        frmDownload_Formular.Dispose()
                                                                    End If

                                                                    '--------------------------------------
                                                                    'Medienmanager
                                                                    '--------------------------------------
                                                                    If LieferantendateinameBild(iBild) <> "" Then
                                                                        'Bilddateiname standardisieren. 
                                                                        ShopDateinameBild(iBild) = ""
                                                                        If LieferantendateinameBild_feldzuweisung(iBild).Trim <> "" Then
                                                                            Try
                                                                                ShopDateinameBild(iBild) = StringNOTDBNull(LL19.LL.EvaluateExpression(LieferantendateinameBild_feldzuweisung(iBild), True), "")
                                                                            Catch ex As Exception
                                                                                Meldung = "Es gab einen Fehler beim Versuch den Bildname: " & iBild.ToString & " zu erhalten.Die Feldzuweisung lautet:" & vbCrLf
                                                                                Meldung &= LieferantendateinameBild_feldzuweisung(iBild) & vbCrLf
                                                                                Meldung &= ex.Message
                                                                            End Try
                                                                        End If

                                                                        If ShopDateinameBild(iBild) = "" Then
                                                                            Meldung = "Kein Bildname angegeben, welchen Dateinamen das Bild im Shop bekommen soll..."
                                                                            Protokoll.WriteEntryProcedure(Meldung, 999)
                                                                        Else
                                                                            ShopDateinameBild(iBild) = ShopDateinameBild(iBild).Trim
                                                                            ShopDateinameBild(iBild) = DateinameKorrektur(ShopDateinameBild(iBild))

                                                                            meMediaStruct.Bilddateiname = LieferantendateinameBild(iBild).Trim
                                                                            meMediaStruct.BildCheckFTPSize = b_CheckFTPSize
                                                                            meMediaStruct.BILDTHUMBNAILIMMERGENERIEREN = bThumbnail_immer_generieren
                                                                            meMediaStruct.Bildnummer = iBild
                                                                            meMediaStruct.Bildname = ShopDateinameBild(iBild)
                                                                            ' MediaID above 0 means the upload registered a
                                                                            ' media entry, which is linked to the article below.
                                                                            meMediaStruct = MedienUploadImage(meMediaStruct)
                                                                            l_imageID = 0
                                                                            If meMediaStruct.MediaID > 0 Then
                                                                                s_articles_img_value = "Insert ignore into s_articles_img (articleID,img,main,description,position,width,height,relations,extension,parent_id,article_detail_id,media_id) values"
                                                                                s_articles_img_value &= "(@articleID,@img,@main,@description,@position,@width,@height,@relations,@extension,@parent_id,@article_detail_id,@media_id);"

                                                                                cmdBild = New MySql.Data.MySqlClient.MySqlCommand(s_articles_img_value, MySQLVerbindung)
                                                                                cmdBild.Parameters.AddWithValue("@articleID", articleID)
                                                                                ' The image name is stored without extension; the
                                                                                ' extension goes into its own column.
                                                                                cmdBild.Parameters.AddWithValue("@img", meMediaStruct.Bildname_Ohne_Extension)

                                                                                'Bildnamen über 100 Zeichen könnten zu Problemen bei der Darstellung führen. 
                                                                                Try
                                                                                    If meMediaStruct.Bildname_Ohne_Extension.Length > 100 Then
                                                                                        Protokoll.WriteEntryProcedure("!!! Der Bildname: " & meMediaStruct.Bildname_Ohne_Extension & " ist länger als 100 Zeichen - das kann zu Fehlern bei der Bilddarstellung führen!", 999)
                                                                                    End If
                                                                                Catch ex As Exception
                                                                                End Try

                                                                                cmdBild.Parameters.AddWithValue("@description", "")
                                                                                cmdBild.Parameters.AddWithValue("@position", iBild)
                                                                                cmdBild.Parameters.AddWithValue("@width", 0)
                                                                                cmdBild.Parameters.AddWithValue("@height", 0)
                                                                                cmdBild.Parameters.AddWithValue("@relations", "")
                                                                                cmdBild.Parameters.AddWithValue("@extension", meMediaStruct.Extension)
                                                                                cmdBild.Parameters.AddWithValue("@parent_ID", System.DBNull.Value)
                                                                                ' The first slot is marked as main image (1); all
                                                                                ' others get 2.
                                                                                If iBild = 1 Then
                                                                                    cmdBild.Parameters.AddWithValue("@main", 1)
                                                                                Else
                                                                                    cmdBild.Parameters.AddWithValue("@main", 2)
                                                                                End If
                                                                                cmdBild.Parameters.AddWithValue("@article_detail_id", System.DBNull.Value)
                                                                                cmdBild.Parameters.AddWithValue("@media_id", meMediaStruct.MediaID)

                                                                                MySQLEQWP = MySQLExecuteQueryWithParameter(cmdBild, False)
                                                                                If Not MySQLEQWP.Result Then
                                                                                    Protokoll.WriteEntryProcedure(MySQLEQWP.Message, 999)
                                                                                End If
                                                                                ' The inserted row's id is kept as parent for a
                                                                                ' variant's detail-level image.
                                                                                l_imageID = MySQLEQWP.ID
                                                                                cmdBild.Dispose()
                                                                            Else
                                                                                Protokoll.WriteEntry("Es gab einen Fehler das Bild in die Bilddatenbank vom Shop einzutragen.", 10)
                                                                            End If

                                                                            If varistvariante And l_imageID > 0 Then
                                                                                'Varianten bekommen über die Mapping-Regeln eigene Bilder.
                                                                                l_mappingID = 0
                                                                                s_articles_img_value = "Select id from s_article_img_mappings where s_article_img_mappings.image_id=" & l_imageID & ";"
                                                                                l_mappingID = MySQLGetLongVALUE(s_articles_img_value)
                                                                                If l_mappingID = 0 Then
                                                                                    s_articles_img_value = "Insert ignore into s_article_img_mappings (image_ID) values (" & l_imageID & ");"
                                                                                    MySQLExecuteSQLNonQuery(s_articles_img_value, False)
                                                                                    l_mappingID = MYSQL_LastInsertedId
                                                                                End If

                                                                                s_articles_img_value = "Delete from s_article_img_mapping_rules where s_article_img_mapping_rules.mapping_id=" & l_mappingID.ToString & ";"
                                                                                MySQLExecuteSQLNonQuery(s_articles_img_value, False)

                                                                                ' Each option id of dimensions 1 to 3 becomes a
                                                                                ' mapping rule, so the image applies to the matching
                                                                                ' option combination.
                                                                                s_articles_img_value = "Insert ignore into s_article_img_mapping_rules (mapping_id,option_id) values "
                                                                                For i_configurator_group_id = 1 To 3
                                                                                    If l_configurator_optionID(i_configurator_group_id) > 0 Then
                                                                                        s_articles_img_value &= "("
                                                                                        s_articles_img_value &= l_mappingID.ToString & ","
                                                                                        s_articles_img_value &= l_configurator_optionID(i_configurator_group_id).ToString & "),"
                                                                                    End If
                                                                                Next
                                                                                ' Without any option no rule is written, and no
                                                                                ' detail-level image row is created.
                                                                                If Strings.Right(s_articles_img_value, 1) = "," Then
                                                                                    s_articles_img_value = s_articles_img_value.Substring(0, s_articles_img_value.Length - 1)
                                                                                    MySQLExecuteSQLNonQuery(s_articles_img_value, False)

                                                                                    ' The detail's old image at the same position is
                                                                                    ' removed, then a detail-level row is inserted
                                                                                    ' pointing to the article-level image as parent_id,
                                                                                    ' with the extension fixed to jpg.
                                                                                    s_articles_img_value = "Delete from s_articles_img where article_detail_id=" & detailID.ToString & " and position=" & iBild.ToString & ";"
                                                                                    MySQLExecuteSQLNonQuery(s_articles_img_value, False)

                                                                                    s_articles_img_value = "INSERT ignore INTO s_articles_img (articleID, article_detail_id, description, img, main, position, width, height, relations, extension, parent_id, media_id)"
                                                                                    s_articles_img_value &= "  VALUES "
                                                                                    s_articles_img_value &= " (NULL, " & detailID & " , '', NULL,"
                                                                                    s_articles_img_value &= " 2, " & iBild.ToString & ", 0, 0, '', 'jpg', " & l_imageID & ", NULL)"
                                                                                    MySQLExecuteSQLNonQuery(s_articles_img_value, False)
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
' Every skipped image slot jumps here, then continues with the next slot.
bildweiter:
                                                            Next
                                                            Meldung = "Bilder wurden eingetragen - Zeit: " & zeit.ElapsedMilliseconds.ToString & " ms"
                                                            Protokoll.WriteEntryProcedure(Meldung, 999)
                                                        End If
                                                    End If
                                                End If
                                                If BGW.CancellationPending Then
                                                    e.Cancel = True
                                                    Exit Sub
                                                End If

                                                '-------------------------------------------------------------------------------------------
                                                ' Artikeldokumente. 
                                                'Wenn die Parameter das nie sagen, auch nicht abgleichen. 
                                                '-------------------------------------------------------------------------------------------
                                                zeit.Reset()
                                                zeit.Start()
                                                If noDocumentupdate Then
                                                    Meldung = "Dokumente sollen niemals abgeglichen werden."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                ElseIf Not b_artikel_ist_neu And b_WebdocumentNoUpdate Then
                                                    Meldung = "Geänderter Artikel - Dokumente sollen nicht aktualisiert werden."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                ElseIf varistvariante Then
                                                    Meldung = "Varianten können keine separaten Dokumente haben."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                Else
                                                    ' Documents are matched by the bare article number
                                                    ' in the document table.
                                                    drdt_lf_Dokumente = dt_lf_Dokumente.Select("slf_ordernumber = '" & ordernumber.Replace("'", "''") & "'")
                                                    If drdt_lf_Dokumente.Length = 0 Then
                                                        Meldung = "Kann zu dem Artikel: " & ordernumber & " kein Dokument in der Dokumentetabelle finden."
                                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                                    Else
                                                        drzeile_lf_Dokumente = drdt_lf_Dokumente(0)
                                                        LL19.LL_CurrentDataRow = drzeile_lf_Dokumente
                                                        LL19.LL.Variables.Clear()
                                                        LL19.LL.Fields.Clear()
                                                        LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                                                        LL_DefineVars_and_fields(True, "ALLEFELDER")

                                                        If BGW.CancellationPending Then
                                                            e.Cancel = True
                                                            Exit Sub
                                                        End If

                                                        ' All downloads of the article are removed before
                                                        ' the up to four slots are written again.
                                                        s_articles_downloads_sql = "delete from s_articles_downloads where s_articles_downloads.articleID=" & articleID.ToString & ";"
                                                        MySQLExecuteSQLNonQuery(s_articles_downloads_sql, False)
                                                        Protokoll.WriteEntry("Dokumentezuweisung wurde zunächst gelöscht" & vbCrLf & s_articles_downloads_sql, 10)

                                                        For iDokument As Integer = 1 To 4
                                                            'Lokalen Dokumentnamen einlesen. 
                                                            LieferantendateinameDokument(iDokument) = ""
                                                            If LieferantendateinameDokumentprefix_feldzuweisung(iDokument).Trim <> "" Then
                                                                Try
                                                                    LieferantendateinameDokument(iDokument) = StringNOTDBNull(LL19.LL.EvaluateExpression(LieferantendateinameDokumentprefix_feldzuweisung(iDokument), True), "")
                                                                Catch ex As Exception
                                                                    Meldung = "Es gab einen Fehler beim Versuch den lokalen Dokumentname: " & iDokument.ToString & " zu erhalten.Die Feldzuweisung lautet:" & vbCrLf
                                                                    Meldung &= LieferantendateinameDokumentprefix_feldzuweisung(iDokument) & vbCrLf
                                                                    Meldung &= ex.Message
                                                                End Try
                                                            End If
                                                            ' File.Exists returns False for an empty path, so a
                                                            ' slot without a local name also goes to the
                                                            ' download branch. It is then skipped there if no
                                                            ' web URL is set.
                                                            If Not File.Exists(LieferantendateinameDokument(iDokument)) Then
                                                                Meldung = "Das Dokument ist lokal nicht vorhanden - es wird versucht dieses zu laden."
                                                                Protokoll.WriteEntry(Meldung, 10)
                                                                LieferantendateinameWebDokument(iDokument) = ""
                                                                If LieferantendateinameWebDokument_feldzuweisung(iDokument).Trim <> "" Then
                                                                    Try
                                                                        LieferantendateinameWebDokument(iDokument) = StringNOTDBNull(LL19.LL.EvaluateExpression(LieferantendateinameWebDokument_feldzuweisung(iDokument), True), "")
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch den Web Dokumentname: " & iDokument.ToString & " zu erhalten. Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= LieferantendateinameWebDokument_feldzuweisung(iDokument) & vbCrLf
                                                                        Meldung &= ex.Message
                                                                    End Try
                                                                End If
                                                                If LieferantendateinameWebDokument(iDokument) = "" Then
                                                                    Protokoll.WriteEntry("Der Artikel hat lokal kein Dokument und auch kein Webdokument (" & iDokument.ToString & ")...", 999)
                                                                    GoTo dokumentweiter
                                                                End If
                                                                Protokoll.WriteEntryProcedure("WebDokument: " & iDokument.ToString & " - " & LieferantendateinameWebDokument(iDokument), 10)

                                                                frmDownload_Formular = New FrmDownload
                                                                frmDownload_Formular.lblQuelldatei.Text = LieferantendateinameWebDokument(iDokument)
                                                                frmDownload_Formular.lblZieldatei.Text = LieferantendateinameDokument(iDokument)
                                                                frmDownload_Formular.chkDownload_ist_Bilddatei.Checked = False
                                                                frmDownload_Formular.chkAutostartDownload.Checked = True
                                                                frmDownload_Formular.lblBenutzername.Text = ""
                                                                frmDownload_Formular.lblKennwort.Text = ""
                                                                frmDownload_Formular.BringToFront()
                                                                ' Ignore and Abort clear the local name; any other
                                                                ' result keeps it for the upload.
                                                                bg = frmDownload_Formular.ShowDialog
                                                                If bg = DialogResult.Ignore Then
                                                                    LieferantendateinameDokument(iDokument) = ""
                                                                ElseIf bg = DialogResult.Abort Then
                                                                    LieferantendateinameDokument(iDokument) = ""
                                                                    Meldung = "Dokument: " & LieferantendateinameWebDokument(iDokument) & " kann nicht geladen werden."
                                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                                End If
                                                                frmDownload_Formular.Dispose()
                                                            End If
                                                            ' Only slots with a local file and a shop file name
                                                            ' are uploaded.
                                                            If LieferantendateinameDokument(iDokument) <> "" Then
                                                                'Dokumentname standardisieren. 
                                                                ShopDateinameDokument(iDokument) = ""
                                                                If LieferantendateinameDokument_feldzuweisung(iDokument).Trim <> "" Then
                                                                    Try
                                                                        ShopDateinameDokument(iDokument) = StringNOTDBNull(LL19.LL.EvaluateExpression(LieferantendateinameDokument_feldzuweisung(iDokument), True), "")
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch den Dokumentname: " & iDokument.ToString & " zu erhalten.Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= LieferantendateinameDokument_feldzuweisung(iDokument) & vbCrLf
                                                                        Meldung &= ex.Message
                                                                    End Try
                                                                End If
                                                                If ShopDateinameDokument(iDokument) = "" Then
                                                                    Meldung = "Kein Dokumentname angegeben, welchen Dateinamen das Dokument im Shop bekommen soll..."
                                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                                Else
                                                                    ShopDateinameDokument(iDokument) = DateinameKorrektur(ShopDateinameDokument(iDokument))
                                                                    meMediaStruct.Dokumentdateiname = LieferantendateinameDokument(iDokument)
                                                                    meMediaStruct.DokumentCheckFTPSize = b_DokumentCheckFTPSize
                                                                    meMediaStruct.Dokumentnummer = iDokument
                                                                    meMediaStruct.Dokumentname = ShopDateinameDokument(iDokument)
                                                                    meMediaStruct = MedienUploadDokument(meMediaStruct)

                                                                    If meMediaStruct.MediaID > 0 Then
                                                                        wert_S = ""
                                                                        s_articles_downloads_sql = "Insert ignore into s_articles_downloads (articleID,description,filename,size) values"
                                                                        s_articles_downloads_sql &= "(@articleID,@description,@filename,@size);"

                                                                        Dim cmdDokument As New MySql.Data.MySqlClient.MySqlCommand(s_articles_downloads_sql, MySQLVerbindung)
                                                                        cmdDokument.Parameters.AddWithValue("@articleID", articleID)
                                                                        cmdDokument.Parameters.AddWithValue("@size", meMediaStruct.Dateigroesse)
                                                                        ' The description is cut to 254 characters before it
                                                                        ' is written.
                                                                        cmdDokument.Parameters.AddWithValue("@description", Strings.Left(meMediaStruct.Dokumentname_Ohne_Extension, 254))
                                                                        cmdDokument.Parameters.AddWithValue("@filename", meMediaStruct.FTPDateinameMitPfadundEndung)

                                                                        MySQLEQWP = MySQLExecuteQueryWithParameter(cmdDokument, False)
                                                                        If Not MySQLEQWP.Result Then
                                                                            Protokoll.WriteEntryProcedure("s_articles_document " & MySQLEQWP.Message, 999)
                                                                        End If
                                                                        cmdDokument.Dispose()
                                                                    End If
                                                                End If
                                                            End If
dokumentweiter:
                                                        Next

                                                        ' The message is logged after all four slots,
                                                        ' whether or not any document was written.
                                                        Meldung = "Dokumente wurden eingetragen - Zeit: " & zeit.ElapsedMilliseconds.ToString & " ms"
                                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                                        If BGW.CancellationPending Then
                                                            e.Cancel = True
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If

                                                If BGW.CancellationPending Then
                                                    e.Cancel = True
                                                    Exit Sub
                                                End If

                                                '-------------------------------------------------------------------------------------------
                                                ' Kategorien. 
                                                'Wenn die Parameter das nie sagen, auch nicht abgleichen. 
                                                '-------------------------------------------------------------------------------------------
                                                zeit.Reset()
                                                zeit.Start()
                                                If noKategorieupdate Then
                                                    Meldung = "Kategorien sollen niemals abgeglichen werden."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                ElseIf Not b_artikel_ist_neu And b_kategorieNoUpdate Then
                                                    Meldung = "Geänderter Artikel - Kategorien sollen nicht aktualisiert werden."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                ElseIf varistvariante Then
                                                    Meldung = "Ein Variantenartikel kann keine separaten Kategoriezuweisungen haben."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                Else
                                                    ' Category data is matched by the bare article
                                                    ' number.
                                                    drdt_lf_Kategorien = dt_lf_Kategorien.Select("slf_ordernumber = '" & ordernumber.Replace("'", "''") & "'")
                                                    If drdt_lf_Kategorien.Length = 0 Then
                                                        Meldung = "Kann zu dem Artikel: " & ordernumber & " keine Kategoriezuweisung in der Kategorientabelle finden."
                                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                                    Else
                                                        drzeile_lf_Kategorien = drdt_lf_Kategorien(0)
                                                        LL19.LL_CurrentDataRow = drzeile_lf_Kategorien
                                                        LL19.LL.Variables.Clear()
                                                        LL19.LL.Fields.Clear()
                                                        LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
                                                        LL_DefineVars_and_fields(True, "ALLEFELDER")

                                                        If BGW.CancellationPending Then
                                                            e.Cancel = True
                                                            Exit Sub
                                                        End If

                                                        ' The article's categories are replaced completely
                                                        ' by the slots evaluated below.
                                                        AssignedKategorien.Clear()
                                                        'Kategorien neu eintragen
                                                        s_articles_categories_sql = "Delete from s_articles_categories where s_articles_categories.articleid=" & articleID & ";"
                                                        MySQLExecuteSQLNonQuery(s_articles_categories_sql, False)

                                                        s_articles_categories_sql = "INSERT ignore INTO s_articles_categories (articleID,categoryID) VALUES "
                                                        For iKat As Integer = 1 To 6
                                                            iKategorie(iKat) = 0
                                                            kategorieTree2(iKat) = ""
                                                        Next
                                                        anz_kategorien = 0
                                                        For iKat As Integer = 1 To 6
                                                            ' Slots without an id formula use the tree formula;
                                                            ' a slot with neither is skipped.
                                                            If s_katID_FBZuweisung(iKat).Length = 0 Then
                                                                If s_kattree_FBZuweisung(iKat).Length = 0 Then
                                                                    Continue For
                                                                End If
                                                                If s_kattree_FBZuweisung(iKat).Trim <> "" Then
                                                                    Try
                                                                        kategorieTree2(iKat) = StringNOTDBNull(LL19.LL.EvaluateExpression(s_kattree_FBZuweisung(iKat), True), "")
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch die Kategorie: " & iKat.ToString & " zu erhalten.Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= s_kattree_FBZuweisung(iKat) & vbCrLf
                                                                        Meldung &= ex.Message
                                                                        Protokoll.WriteEntry(Meldung, 999)
                                                                    End Try
                                                                End If

                                                                If kategorieTree2(iKat).Trim.Length = 0 Then
                                                                    Continue For
                                                                End If
                                                                ' InStr returns 0 when the separator is missing. A
                                                                ' tree such as "Tools" without it is rejected with a
                                                                ' message, and the slot is skipped.
                                                                If InStr(kategorieTree2(iKat), strTrenner) = 0 Then
                                                                    Meldung = "In dem ausgewiesenen Kategoriebaum: " & kategorieTree2(iKat) & " ist das Trennzeichen der Kategorien: " & strTrenner & " nicht enthalten."
                                                                    Protokoll.WriteErrorEntry(Meldung)
                                                                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                                                                    h.DGVStatusmeldung = Meldung
                                                                    BGW.ReportProgress(0, h)
                                                                    Continue For
                                                                End If
                                                                ' Only the first character of the separator is
                                                                ' passed. With ">" a tree "Tools>Drills" is resolved
                                                                ' (and created if needed) into a category id.
                                                                iKategorie(iKat) = Kat_Anlegen_Aufloesen(kategorieTree2(iKat), CChar(strTrenner))
                                                                If iKategorie(iKat) <= 0 Then
                                                                    Meldung = "Fehler beim Anlegen / Prüfen der Kategorien in dem ausgewiesenen Kategoriebaum: " & kategorieTree2(iKat)
                                                                    Protokoll.WriteErrorEntry(Meldung)
                                                                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                                                                    h.DGVStatusmeldung = Meldung
                                                                    BGW.ReportProgress(0, h)
                                                                    Continue For
                                                                End If
                                                            Else
                                                                If s_katID_FBZuweisung(iKat).Length = 0 Then
                                                                    Continue For
                                                                End If
                                                                ' The id formula yields the category id directly,
                                                                ' and an evaluation error sets it to 0.
                                                                If s_katID_FBZuweisung(iKat).Trim <> "" Then
                                                                    Try
                                                                        iKategorie(iKat) = IntegerNotDBNull(LL19.LL.EvaluateExpression(s_katID_FBZuweisung(iKat), True), 0)
                                                                    Catch ex As Exception
                                                                        Meldung = "Es gab einen Fehler beim Versuch die KategorieID: " & iKat.ToString & " zu erhalten.Die Feldzuweisung lautet:" & vbCrLf
                                                                        Meldung &= s_katID_FBZuweisung(iKat) & vbCrLf
                                                                        Meldung &= ex.Message
                                                                        Protokoll.WriteEntry(Meldung, 999)
                                                                        iKategorie(iKat) = 0
                                                                    End Try
                                                                End If
                                                            End If
                                                            ' Only positive, not yet queued ids become tuples,
                                                            ' so two slots naming the same category produce one
                                                            ' row.
                                                            If iKategorie(iKat) > 0 Then
                                                                If Not AssignedKategorien.Contains(iKategorie(iKat)) Then
                                                                    AssignedKategorien.Add(iKategorie(iKat))
                                                                    s_articles_categories_sql &= "("
                                                                    s_articles_categories_sql &= articleID.ToString & ","
                                                                    s_articles_categories_sql &= iKategorie(iKat).ToString
                                                                    s_articles_categories_sql &= "),"
                                                                    anz_kategorien += 1
                                                                End If
                                                            End If
                                                        Next
                                                        ' With no usable slot the article keeps no category,
                                                        ' because the old assignments were already deleted.
                                                        If anz_kategorien = 0 Then
                                                            Meldung = "Keine Kategoriezuweisung möglich - keine Zuweisung gefunden"
                                                            Protokoll.WriteEntryProcedure(Meldung, 999)
                                                        Else
                                                            If Strings.Right(s_articles_categories_sql, 1) = "," Then
                                                                s_articles_categories_sql = Strings.Left(s_articles_categories_sql, Len(s_articles_categories_sql) - 1)
                                                            End If
                                                            MySQLExecuteSQLNonQuery(s_articles_categories_sql, False)

                                                            'Ab 4100 zusätzlich die Tabelle s_articles_categories_ro 
                                                            If SWVersionInteger >= 4100 Then
                                                                ' For each assigned category, the path from
                                                                ' GetFullPathSCATEGORIES_SQL is split at "/". Each
                                                                ' segment becomes a categoryID row whose
                                                                ' parentCategoryID is the first segment. The
                                                                ' segments are written unquoted as numbers.
                                                                If AssignedKategorien.Count <> 0 Then
                                                                    s_articles_categories_sql = "Delete from s_articles_categories_ro where articleID=" & articleID.ToString
                                                                    MySQLExecuteSQLNonQuery(s_articles_categories_sql, False)
                                                                    s_articles_categories_sql = " INSERT ignore INTO s_articles_categories_ro (articleID,categoryID,parentCategoryID) VALUES "
                                                                    For Each kategorieID As Long In AssignedKategorien
                                                                        kategorie = GetFullPathSCATEGORIES_SQL(CInt(kategorieID))
                                                                        If kategorie.Length <> 0 Then
                                                                            Dim kategoriePfad() As String = Split(kategorie, "/")
                                                                            If kategoriePfad.Length > 0 Then
                                                                                For ipostion As Integer = 0 To kategoriePfad.Length - 1
                                                                                    Try
                                                                                        s_articles_categories_sql &= "("
                                                                                        s_articles_categories_sql &= articleID.ToString & ","
                                                                                        s_articles_categories_sql &= kategoriePfad(ipostion) & ","
                                                                                        s_articles_categories_sql &= kategoriePfad(0) & "),"
                                                                                    Catch ex As Exception
                                                                                    End Try
                                                                                Next
                                                                            End If
                                                                        End If
                                                                    Next
                                                                    ' Rows are written only when at least one tuple was
                                                                    ' built.
                                                                    If Strings.Right(s_articles_categories_sql, 1) = "," Then
                                                                        s_articles_categories_sql = Strings.Left(s_articles_categories_sql, Len(s_articles_categories_sql) - 1)
                                                                        MySQLExecuteSQLNonQuery(s_articles_categories_sql, False)
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                                If BGW.CancellationPending Then
                                                    e.Cancel = True
                                                    Exit Sub
                                                End If

                                                '-------------------------------------------------------------------------------------------
                                                ' Zubehör. 
                                                'Wenn die Parameter das nie sagen, auch nicht abgleichen. 
                                                '-------------------------------------------------------------------------------------------
                                                zeit.Reset()
                                                zeit.Start()
                                                ' NOABGLEICHZUB skips accessories for every article;
                                                ' ZUBNOUPDATE only for existing ones.
                                                If noZUBEHÖRupdate Then
                                                    Meldung = "Zubehör soll niemals abgeglichen werden."
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                ElseIf Not b_artikel_ist_neu And b_ZubNoUpdate Then
                                                    Meldung = "Geänderter Artikel - Zubehör soll nicht aktualisiert werden"
                                                    Protokoll.WriteEntryProcedure(Meldung, 999)
                                                Else
                                                    'Die Zubehörzuordnungen eines Artikels werden pro Lauf nur einmal gelöscht
                                                    If Not AssignedRelatedArticle.Contains(articleID) Then
                                                        mySQLBefehl = "Delete from s_articles_relationships where s_articles_relationships.articleID=" & articleID.ToString
                                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                                        Protokoll.WriteEntry("Zubehör löschen: " & zeit.ElapsedMilliseconds.ToString & " ms", 10)

                                                        AssignedRelatedArticle.Add(articleID)
                                                    End If

                                                    ZubehörROW = Nothing
                                                    ' Accessory rows are matched by the bare article
                                                    ' number in the main-number column derived earlier.
                                                    ZubehörROW = FBDataset.Tables("ZUB").Select(ZubHauptartnrSpalte.ToLower & "='" & ordernumber.Replace("'", "''") & "'")
                                                    If ZubehörROW.Length = 0 Then
                                                        Meldung = "Kein Zubehör zu finden."
                                                        Protokoll.WriteEntryProcedure(Meldung, 999)
                                                    Else
                                                        ' relatedarticle gets the negative placeholder, and
                                                        ' the accessory's shop number (with prefix if
                                                        ' several suppliers) goes into sl_zordernumber.
                                                        mySQLBefehl = "Insert ignore into s_articles_relationships (articleid,relatedarticle,sl_zordernumber) values "
                                                        Ordernumberindex = -1
                                                        For Each Zubehör_ROW In ZubehörROW
                                                            mySQLBefehl &= "("
                                                            mySQLBefehl &= articleID.ToString & ","
                                                            mySQLBefehl &= Ordernumberindex.ToString & ","
                                                            If lieferantenanzahl <> "EIN" Then
                                                                mySQLBefehl &= "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(AktuellerLieferantKuerzel & "-" & Zubehör_ROW(ZubArtnrSpalte).ToString) & "'"
                                                            Else
                                                                mySQLBefehl &= "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Zubehör_ROW(ZubArtnrSpalte).ToString) & "'"
                                                            End If
                                                            mySQLBefehl &= "),"
                                                            ' Counts down so the next tuple gets -2, -3, and so
                                                            ' on.
                                                            Ordernumberindex -= 1
                                                        Next
                                                        If Strings.Right(mySQLBefehl, 1) = "," Then
                                                            mySQLBefehl = Strings.Left(mySQLBefehl, Len(mySQLBefehl) - 1)
                                                        End If
                                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                                        Protokoll.WriteEntry("Zubehör in Tabelle eingetragen: " & zeit.ElapsedMilliseconds.ToString & " ms", 999)

                                                        ' idx is the number of rows finished before this
                                                        ' one, so relinking runs when it is 0, 50, 100 and
                                                        ' so on. It runs only for rows that actually wrote
                                                        ' accessories.
                                                        If idx Mod 50 = 0 Then
                                                            Protokoll.WriteEntry("Zubehör wird verknüpft", 999)
                                                            'Zubehör muss nach dem Eintrag in das Shopsystem neu verknüpft werden. 
                                                            SArticles_relationships_Artikelzuweisung()
                                                        End If
                                                    End If
                                                End If 'Ende der Zubehör-Bearbeitung
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

' Every skip in the main loop jumps here, so cancellation, demo notice, progress and cache
' handling run for each row.
naechster:
                    If BGW.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    'Demoversion - 300 Datensätze. 
                    If SynoNorLizenz.IstDemo And idx = 300 Then
                        Meldung = "Es wurden " & i_anz_Artikel.ToString & " Artikel in der Quelltabelle bearbeitet - alle Weiteren werden nicht mehr mit dem Shop synchronisiert."
                        Protokoll.WriteEntryProcedure(Meldung, 999)
                        Meldung = "DEMOVERSION: 300 Datensätze synchronisiert - alle Weiteren werden nicht mehr abgeglichen!"
                        h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                        h.DGVStatusmeldung = Meldung
                        BGW.ReportProgress(0, h)
                    End If

                    ' Progress is sent as a percentage: 50 of 200 rows gives 25.
                    idx += 1
                    h.Art = BGWProgressArt.FORTSCHRITTSANZEIGE
                    h.Counter = idx
                    h.Rekordanzahl = i_anz_Artikel
                    Meldung = "Fortschrittsmeldung: counter: " & idx.ToString & " - Anzahl Datensätze " & i_anz_Artikel.ToString & vbCrLf
                    Meldung &= "Zeit für ganzen Artikel: " & BGWStoppuhr.ElapsedMilliseconds.ToString & " ms"
                    Protokoll.WriteEntryProcedure(Meldung, 999)
                    If i_anz_Artikel > 0 Then
                        BGW.ReportProgress(CInt(idx * 100 / i_anz_Artikel), h)
                    End If
                    ' The cache is cleared every shopcache_leeren_alleX finished rows unless that
                    ' is switched off: with 100 it is cleared after rows 100, 200, and so on.
                    If idx Mod shopcache_leeren_alleX = 0 And Not shopcache_NIE_leeren Then
                        Shopcache_leeren()
                    End If
                Next

                ' One final relinking after the loop covers accessories written since the last
                ' 50-row relink.
                Protokoll.WriteEntry("Zubehör wird verknüpft", 999)
                SArticles_relationships_Artikelzuweisung()
                Protokoll.WriteEntry("Ungültige Vorschaubilder werden geprüft (2)", 10)
                CheckForUngueltigeVorschaubilder_und_korrigiere()

                'Artikel, die beim Lieferanten nicht mehr vorhanden sind
                If aktion_ArtikelNichtMehr_verfügbar = "BELASSEN" Or aktion_ArtikelNichtMehr_verfügbar = "" Then
                    Meldung = "Artikel sollen niemals inaktiv gesetzt werden"
                    Protokoll.WriteEntryProcedure(Meldung, 999)
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = Meldung
                    BGW.ReportProgress(0, h)
                Else
                    ' idx now holds the number of shop articles in the snapshot and becomes the
                    ' progress denominator.
                    idx = MySQLDataset.Tables("Shopartikel").Rows.Count
                    i_Counter_Shop = 0
                    Meldung = "Nicht mehr verfügbare Artikel werden untersucht."
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = Meldung
                    BGW.ReportProgress(0, h)
                    Meldung = "Insgesamt: " & idx.ToString & " Artikel werden geprüft, ob die noch verfügbar sind."
                    Protokoll.WriteEntryProcedure(Meldung, 999)
                    ' Walks the snapshot taken before the loop, so articles created in this run
                    ' are not checked.
                    For Each zeile As DataRow In MySQLDataset.Tables("Shopartikel").Rows
                        fullordernumber = StringNOTDBNull(zeile("ordernumber"), "")
                        ordernumber = fullordernumber
                        'Artikelnummer ohne das Kürzel des Lieferanten 
                        If lieferantenanzahl <> "EIN" Then
                            ordernumber = Mid(fullordernumber, Len(AktuellerLieferantKuerzel) + 2)
                        End If

                        'Wurde der Artikel in irgendeiner Form bearbeitet?
                        If Statistik_NeueArtikel.Contains(ordernumber) Then
                            Protokoll.WriteEntry("Artikelnummer: " & ordernumber & " wurde als neu erkannt.", 999)
                        ElseIf Statistik_GeänderteArtikel.Contains(ordernumber) Then
                            Protokoll.WriteEntry("Artikelnummer: " & ordernumber & " wurde als geändert erkannt.", 999)
                        ElseIf Statistik_unveränderteArtikel.Contains(ordernumber) Then
                            Protokoll.WriteEntry("Artikelnummer: " & ordernumber & " wurde als unverändert erkannt.", 999)
                        Else
                            Protokoll.WriteEntry("--- Artikelnummer: " & ordernumber & " wurde bislang nicht geprüft - existiert diese noch?", 999)

                            ' Rejected articles are still in the supplier file, so they are found
                            ' here and left as they are.
                            If FBDataset.Tables("LIEFERANTPREIS").Select("slf_ordernumber='" & ordernumber.Replace("'", "''") & "'").Length <> 0 Then
                                Protokoll.WriteEntry("Die Artikelnummer: " & ordernumber & " ist in der aktuellen Preisliste des Lieferanten enthalten - keine weiteren Prüfungen.", 999)
                            Else
                                'Der Artikel ist noch im Shop - aber nicht mehr beim Lieferanten verfügbar!
                                Protokoll.WriteEntry("Die Artikelnummer: " & ordernumber & " ist in der Lieferantenliste nicht mehr vorhanden - weitere Prüfungen folgen.", 999)
                                ' The escaped number is reused in every statement of the chosen
                                ' action.
                                Dim sqlFullordernumber As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(fullordernumber)
                                Select Case aktion_ArtikelNichtMehr_verfügbar
                                    ' INAKTIV deactivates the detail, and also the article when it
                                    ' has no configurator set.
                                    Case "INAKTIV"
                                        Protokoll.WriteEntry("Artikel: " & fullordernumber & " wird deaktiviert.", 999)
                                        mySQLBefehl = "update s_articles_details set active=0 where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)

                                        mySQLBefehl = "select articleID from s_articles_details where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                        articleID = MySQLGetIDVALUE(mySQLBefehl)
                                        If articleID > 0 Then
                                            mySQLBefehl = "Select configurator_set_id from s_articles where s_articles.id=" & articleID.ToString
                                            intermedious = MySQLGetLongVALUE(mySQLBefehl)
                                            If intermedious = 0 Then
                                                mySQLBefehl = "update s_articles set active=0 where s_articles.id=" & articleID.ToString & ";"
                                                MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                            End If
                                        End If
                                        'Wenn es keinen aktiven Artikeldatensatz mehr gibt, dann auch den Hauptartikel deaktivieren. 
                                        mySQLBefehl = "select id from s_articles_details where s_articles_details.articleID=" & articleID & " and s_articles_details.active=1;"
                                        intermedious = MySQLGetLongVALUE(mySQLBefehl)
                                        If intermedious = 0 Then
                                            mySQLBefehl = "update s_articles set active=0 where s_articles.id=" & articleID.ToString & ";"
                                            MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                        End If
                                    ' This action only acts when stock is 0: the detail is
                                    ' deactivated, and then the article once no active detail
                                    ' remains.
                                    Case "BELASSENBEILAGERBESTAND"
                                        mySQLBefehl = "select instock from s_articles_details where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                        intermedious = MySQLGetLongVALUE(mySQLBefehl)
                                        If intermedious = 0 Then
                                            Protokoll.WriteEntry("Der Lagerbestand beim Artikel: " & fullordernumber & " ist 0 - der Artikel wird deaktiviert.", 999)
                                            mySQLBefehl = "update s_articles_details set active=0 where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                            MySQLExecuteSQLNonQuery(mySQLBefehl, False)

                                            mySQLBefehl = "select articleID from s_articles_details where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                            articleID = MySQLGetLongVALUE(mySQLBefehl)
                                            If articleID > 0 Then
                                                'Den Hauptartikel erst deaktivieren, wenn er keinen aktiven Artikeldatensatz mehr hat.
                                                mySQLBefehl = "select id from s_articles_details where s_articles_details.articleID=" & articleID & " and s_articles_details.active=1;"
                                                intermedious = MySQLGetLongVALUE(mySQLBefehl)
                                                If intermedious = 0 Then
                                                    mySQLBefehl = "update s_articles set active=0 where s_articles.id=" & articleID.ToString & ";"
                                                    MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                                End If
                                            End If
                                        End If
                                    ' Sets the article to laststock. A detail with stock 0 is
                                    ' deactivated as well.
                                    Case "ABVERKAUF"
                                        mySQLBefehl = "select instock from s_articles_details where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                        intermedious = MySQLGetLongVALUE(mySQLBefehl)
                                        If intermedious = 0 Then
                                            Protokoll.WriteEntry("Der Lagerbestand beim Artikel: " & fullordernumber & " ist 0 - der Artikel wird deaktiviert.", 999)
                                            mySQLBefehl = "update s_articles_details set active=0 where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                            MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                        End If

                                        Protokoll.WriteEntry("Der Artikel: " & fullordernumber & " wird auf Abverkauf gesetzt.", 999)
                                        mySQLBefehl = "select articleID from s_articles_details where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                        articleID = MySQLGetLongVALUE(mySQLBefehl)
                                        mySQLBefehl = "update s_articles set laststock=1 where s_articles.id=" & articleID.ToString & ";"
                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                    ' Sets stock to 0 and laststock on both detail and article.
                                    Case "LAGERNULLABVERKAUF"
                                        'Lagerbestand auf 0 und Abverkauf setzen
                                        mySQLBefehl = "update s_articles_details set instock=0 where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                        mySQLBefehl = "update s_articles_details set laststock=1 where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                        mySQLBefehl = "select articleID from s_articles_details where s_articles_details.ordernumber='" & sqlFullordernumber & "';"
                                        articleID = MySQLGetLongVALUE(mySQLBefehl)
                                        mySQLBefehl = "update s_articles set laststock=1 where s_articles.id=" & articleID.ToString & ";"
                                        MySQLExecuteSQLNonQuery(mySQLBefehl, False)
                                End Select
                                ' Each article found missing is added once to the list of articles
                                ' to lock.
                                If Not (Statistik_zusperrendeArtikel.Contains(ordernumber)) Then
                                    Statistik_zusperrendeArtikel.Add(ordernumber)
                                End If
                            End If
                        End If

                        i_Counter_Shop += 1

                        h.Art = BGWProgressArt.FORTSCHRITTSANZEIGE
                        h.Counter = i_Counter_Shop
                        h.Rekordanzahl = idx
                        h.Meldung = "Artikel werden im Shop deaktiviert "

                        ' Percentage against the snapshot size: 30 of 120 gives 25. idx is above 0
                        ' here, because the loop only runs when the snapshot has rows.
                        BGW.ReportProgress(CInt(i_Counter_Shop * 100 / idx), h)
                        If BGW.CancellationPending Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    Next
                    Meldung = "Prüfung auf nicht mehr verfügbare Artikel beendet."
                    Protokoll.WriteEntryProcedure(Meldung, 999)
                    h.Art = BGWProgressArt.DGVSTATUSMELDUNG
                    h.DGVStatusmeldung = Meldung
                    BGW.ReportProgress(0, h)
                End If
                'Cache leeren
                If Not shopcache_NIE_leeren Then
                    Shopcache_leeren()
                End If
            End If
        End If
        ' Set only when the method reaches its end. Every early exit leaves e.Result unset and
        ' e.Cancel set.
        e.Result = 100
    End Sub

End Class
