' Holds the shared state and routines of a POP card designer: settings loaded at start, the header
' and body rows of a card read from a database into 1-based arrays, the drawing of those rows onto
' a Graphics, and the saving of a card back to the database. The database is reached through MDBDB
' on DB_File_Name, and NOW_POPNo selects which card is read, saved or deleted. Sw_Preview switches
' between drawing on the screen picture with factor 1 and printing, where Ritu_Set_Rtn scales by
' the chosen paper in PrnTbl. The calls need an order: Init_rtn first, Read_Head_Rtn before
' Read_Body_Rtn (the card name comes from HeadTbl), Read_Printer_Rtn before Ritu_Set_Rtn, and
' Ritu_Set_Rtn before Moji_write_rtn. Many routines share module-level counters and globals
' instead of parameters, so one routine's values stay visible to the next.
Option Explicit On

Imports MDBDB
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Module Module_Pop
    ''' <summary>
    ''' Passes the wait straight to Thread.Sleep. The Long argument is narrowed to Integer, so it
    ''' must fit that range.
    ''' </summary>
    Sub Sleep(ByVal dwMilliseconds As Long)
        System.Threading.Thread.Sleep(dwMilliseconds)
    End Sub
    ''' <summary>
    ''' Moji_Wakuset_Rtn draws on this shared Graphics. Moji_DotSet_rtn and Moji_write_rtn take a
    ''' parameter of the same name, which hides it inside them.
    ''' </summary>
    Public grph As Graphics
    ''' <summary>
    ''' Global Value
    ''' </summary>

    ''Register_KEY
    Public Const REG_KEY As String = "POPn@vi"
    'Program Version
    Public Const C_Version As String = "12.01"
    ''' <summary>
    ''' Init_rtn compares this with the stored "Width" setting. A match sets SW_Otameshi to "No";
    ''' any other value sets "Yes", and Moji_write_rtn then adds the trial banner to printed output.
    ''' </summary>
    Public Const C_Key As String = "605"


    'User File STRUCTURE
#Region "Table_User"

#End Region

    'Constant
#Region "Constant_Dim"

    Public Const intSplit As Integer = 4

    ''' <summary>
    ''' Four connection slots, but the routines here use only slot 0. Each one creates a new MDBDB
    ''' on DB_File_Name, opens it, and closes it when it ends normally.
    ''' </summary>
    Public sqlDb(3) As MDBDB.MDBDB
    ' The default folders: POPn@vi on drive C:, or in the user's home folder where there is no
    ' drive C:. Folder paths end in the platform's path separator, C_PathSep.
    Public ReadOnly C_PathSep As String = System.IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' ReadOnly module fields are evaluated once, when the module is first used, so the drive check
    ''' is not repeated for the rest of the run.
    ''' </summary>
    Public ReadOnly C_PopPath As String = System.IO.Path.Combine(If(System.IO.Directory.Exists("C:\"), "C:\", _
        Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)), "POPn@vi")
    ''' <summary>
    ''' MkDir_rtn creates these folders and copies sample files into them. They are also the
    ''' defaults that Init_rtn stores when no DPath or GPath setting exists.
    ''' </summary>
    Public ReadOnly C_DatPath As String = System.IO.Path.Combine(C_PopPath, "DATA") & C_PathSep
    Public ReadOnly C_GazPath As String = System.IO.Path.Combine(C_PopPath, "PIC") & C_PathSep
    ''' <summary>
    ''' The fallback font wherever a body item's Font is blank. Init_rtn replaces it with the stored
    ''' FONT setting.
    ''' </summary>
    Public C_Font As String = "MS UI Gothic"
    ''' <summary>
    ''' Barcode caption switch: 0 sets PrintChar on the barcode in Moji_write_rtn, any other value
    ''' turns it off.
    ''' </summary>
    Public C_Barchar As Integer = 0
#End Region

    'Work_DATE
#Region "Work_Data_Dim"
    ''Mdb File name
    Public DB_File_Name As String
    Public DB_File_Name_Nm As String

    ''Sql Command
    Public sqlCmd As Mono.Data.Sqlite.SqliteCommand

    ''Data Set
    Public datSet0 As DataSet
    ''' <summary>
    ''' Temporary result set of each read routine. It is set to Nothing after its rows are copied,
    ''' so it holds no data between calls.
    ''' </summary>
    Public datSet1 As DataSet
    Public datSet2 As DataSet
    Public datSet3 As DataSet

    ''SQL Strings
    Public strSQL As String
#End Region
    Public Dir1 As String
    ''' <summary>
    ''' Csv_Henkan fills indexes 1 to 22 with the fields of BUF. Index 0 is only ever blanked.
    ''' </summary>
    Public ON_text(25) As String
#Region "Table_Data_Dim"
    Public Structure ItemTable
        Public No As Long
        Public Name As String
        Public ImpNo As Long
    End Structure
    Public ItemTbl() As ItemTable
    Public Item_Max As Long
    Public Item_No_Max As Long

    Public Structure MdbREC
        Public Tenpo As String
        Public Uriba As String
        Public FileN As String
    End Structure
    Public MdbTbl() As MdbREC
    Public Mdb_max As Long

    ''' <summary>
    ''' One row of ヘッダファイル, one per card. Read_Head_Rtn fills every field except Kbn. Write_rtn
    ''' stores UpdDate as the yyyyMMdd number of the save day and writes CreateDate back unchanged.
    ''' </summary>
    Public Structure HeadTable
        Public Kbn As Long
        Public POPNo As Long
        Public Name As String
        Public Printer As String
        Public PaperSize As Long
        Public PaperTate As Long
        Public Hopper As Long
        Public Ritu As Long
        Public Col As Long
        Public Row As Long
        Public TyoX As Long
        Public TyoY As Long
        Public CreateDate As Long
        Public UpdDate As Long

    End Structure
    ''' <summary>
    ''' 1-based: entries 1 to Head_Max hold the rows and slot 0 stays unused. Write_rtn reaches the
    ''' open card through NOW_POPIX.
    ''' </summary>
    Public HeadTbl() As HeadTable
    Public Head_Max As Long

    Public PatnTbl() As HeadTable
    Public Patn_Max As Long
    Public WHeadTbl As HeadTable


    ''' <summary>
    ''' One drawable item of a card. Zokusei picks the drawing style (cases 0 to 12 in
    ''' Moji_write_rtn); it is held as a string but compared and written as a number. pos picks the
    ''' alignment, zentai = 1 stretches the text to the frame, barcd 1 to 4 picks a barcode type,
    ''' and a non-blank Pic draws an image instead. Iro and iro1 are Win32 colour values. Left, Top,
    ''' Width and Height are design coordinates, which C_Pix and C_Piy scale.
    ''' </summary>
    Public Structure BodyTable
        Public Kbn As Long
        Public POPNo As Long
        Public ItemNo As Long
        Public Txt As String
        Public Zokusei As String
        Public Iro As Long
        Public iro1 As Long
        Public Font As String
        Public Futo As Boolean
        Public Sya As Boolean
        Public Uchi As Boolean
        Public Sita As Boolean
        Public Left As Long
        Public Top As Long
        Public Width As Long
        Public Height As Long
        Public pos As Long
        Public kakudo As Long
        Public kageX As Long
        Public kageY As Long
        Public futi As Long
        Public zentai As Long
        Public Pic As String
        Public barcd As Long
    End Structure
    ''' <summary>
    ''' 1-based, with Body_Max entries. Read_Body_Rtn leaves at least one entry, so drawing and
    ''' saving loops always have an item.
    ''' </summary>
    Public BodyTbl() As BodyTable
    Public Body_Max As Long

    ''' <summary>
    ''' Every body row of the file, ordered by card number and then item number. It uses the same
    ''' 1-based layout and placeholder rule as BodyTbl.
    ''' </summary>
    Public BodyAllTbl() As BodyTable
    Public BodyAll_Max As Long
#End Region

#Region "ｱｲﾃﾑﾃｰﾌﾞﾙ_Dim"
    ''' <summary>
    ''' One paper size of the current printer. Read_Printer_Rtn stores it with the longer side as
    ''' Height, whatever orientation the driver reports.
    ''' </summary>
    Public Structure PrinterTable
        Public PaperName As String
        Public PaperKind As String
        Public Width As Long
        Public Height As Long

    End Structure
    ''' <summary>
    ''' 1-based, with Prn_Max entries. Ritu_Set_Rtn reads entry Sw_Opt1 + 1.
    ''' </summary>
    Public PrnTbl() As PrinterTable
    Public Prn_Max As Long

#End Region


    Public NOW_FileName As String
    Public NOW_FileNameM As String
    ''' <summary>
    ''' The card number used in the WHERE clauses of Read_Body_Rtn, Del_Pop_Rtn and Write_rtn, and
    ''' stored in the placeholder item.
    ''' </summary>
    Public NOW_POPNo As Integer
    ''' <summary>
    ''' Index into HeadTbl of the open card. Write_rtn writes that entry as the header, so it must
    ''' point at the entry whose POPNo equals NOW_POPNo.
    ''' </summary>
    Public NOW_POPIX As Integer
    Public NOW_POPName As String
    ''' <summary>
    ''' Frame of the item being drawn, in output pixels (design value × C_Pix or C_Piy).
    ''' Moji_DotSet_rtn and Moji_write_rtn both set these fields.
    ''' </summary>
    Public lab_left As Long
    Public lab_top As Long
    Public lab_width As Long
    Public lab_height As Long
    ''' <summary>
    ''' Index of the current BodyTbl item. Moji_write_rtn uses it as its loop variable and
    ''' Moji_DotSet_rtn reads it, so the two always work on the same item.
    ''' </summary>
    Public lab_ix As Long
    Public lab_suu As Long
    ''' <summary>
    ''' Shared between two uses: Ritu_Set_Rtn puts the paper size in pixels into pWidth and pHeight,
    ''' and Moji_write_rtn later overwrites all four with the text origin and frame size of each
    ''' item.
    ''' </summary>
    Public pLeft As Long
    Public pTop As Long
    Public pWidth As Long
    Public pHeight As Long

    'FOR WRITE
    Public ww_tategaki As Long
    ''' <summary>
    ''' Font size in points chosen by Moji_DotSet_rtn: 9 for blank text, and at most 300.
    ''' </summary>
    Public ww_dot As Long
    Public tate_ritu As Single
    Public ww_x As Long
    Public ww_y As Long
    Public ww_BodyIX As Integer
    Public ww_BodyIX_SV As Integer
    Public ww_ItemNo As Integer
    ''' <summary>
    ''' Frame that Moji_Wakuset_Rtn copies out of each body item just before drawing its outline.
    ''' </summary>
    Public ww_Left As Long
    Public ww_Top As Long
    Public ww_Width As Long
    Public ww_Height As Long


    ''' <summary>
    ''' Design canvas sizes, upright (P) and sideways (L); Ritu_Set_Rtn scales the print by them.
    ''' </summary>
    Public Const C_PA_X As Integer = 350
    Public Const C_PA_Y As Integer = 562
    Public Const C_PB_X As Integer = 350
    Public Const C_PB_Y As Integer = 562
    Public Const C_LA_X As Integer = 690
    Public Const C_LA_Y As Integer = 430
    Public Const C_LB_X As Integer = 690
    Public Const C_LB_Y As Integer = 430

    Public PP_Width As Long
    Public PP_Height As Long
    Public PP_Dummy As Long
    Public PP_Size As Long
    Public PP_Tate As Long
    Public PP_Test As Long
    ''' <summary>
    ''' Factors from design coordinates to output pixels, set by Ritu_Set_Rtn: 1 on screen, and
    ''' rounded to one decimal before the Sw_Bairitu scaling when printing.
    ''' </summary>
    Public C_Pix As Single
    Public C_Piy As Single
    ''''''''''''''''''''''''''''''''''''''''
    Public Sw_Opt1 As Integer  'Tensu Prn select
    Public Sw_Ritu As Integer
    ''' <summary>
    ''' 0 keeps the paper upright. Any other value makes Ritu_Set_Rtn swap width and height and
    ''' divide by the sideways canvas, and Write_rtn saves the value as the header's 縦横. Sw_Opt1 is
    ''' the 0-based paper index into PrnTbl and is saved as 用紙サイズ.
    ''' </summary>
    Public Sw_Opt2 As Integer  'TATE YOKO select
    ''' <summary>
    ''' Percentage applied to the print factors. Init_rtn and MkDir_rtn store 100 when no value is
    ''' saved.
    ''' </summary>
    Public Sw_Bairitu As Integer
    ''' <summary>
    ''' End-of-field flag inside Csv_Henkan's inner loop.
    ''' </summary>
    Public sw_Inv As Integer
    ''' <summary>
    ''' Set to 1 once Moji_write_rtn has finished a drawing pass without error.
    ''' </summary>
    Public Sw_Init As Integer
    Public sw_Next_Item As Integer
    Public sw_TableNG As Integer    '印字ボディー幅不足
    Public Sw_Jikai As Integer
    Public Sw_Kidou_Menu As Integer



    'Hanyou Variable for write

    Public ww_Shape As Integer
    Public ww_Step As String
    Public ww_CyoRitu As Integer
    Public flgDown As Boolean

    ''''COMMON KAI_INag_Fnt
    Public Sw_update As Integer
    Public RC As Long
    ''' <summary>
    ''' Routines here use i, j and k as loop counters (Moji_DotSet_rtn also returns its result
    ''' through j), so no routine may count on them keeping a value across a call to another routine
    ''' here.
    ''' </summary>
    Public i As Long
    Public j As Long
    Public k As Long
    Public m As Long
    Public n As Long
    Public Sw_PicPath As String
    '''''''
    Public sw_Button As Integer
    Public ww_MdbTime As Long

    ''' <summary>
    ''' "Yes" or "No", set by the key comparison in Init_rtn. "Yes" together with Sw_Preview = 1
    ''' draws the trial banner.
    ''' </summary>
    Public SW_Otameshi As String
    ''' <summary>
    ''' 0 draws onto Form2_Main.Pic1 with factors of 1. Any other value uses the print factors from
    ''' Ritu_Set_Rtn and widens outlines and shadow offsets by 3.
    ''' </summary>
    Public Sw_Preview As Integer
    ''' <summary>
    ''' 1 outlines every item frame in light steel blue, on screen only. Init_rtn stores 1 when the
    ''' setting is missing.
    ''' </summary>
    Public Sw_Waku As Integer
    ''' <summary>
    ''' Whole days from the stored Date1 to today, set by Init_rtn.
    ''' </summary>
    Public SV_DATE3 As Long
    Public Sw_Detail As Integer
    ''' <summary>
    ''' Data and picture folders, with a trailing separator added by Init_rtn.
    ''' </summary>
    Public Sw_DatPath As String
    Public Sw_GazPath As String
    Public Sw_Color1 As Long
    Public Sw_Color2 As Long
    '''''''
    Public Sw_Next As Integer
    Public Sw_Cansel As Integer
    Public Sw_Read As Integer
    Public Sw_Menu As Integer
    Public Sw_CSV As Integer
    Public Sw_RC As Integer
    Public Sw_Head As Integer
    Public Sw_Head_update As Integer
    Public Sw_Body_update As Integer
    Public Sw_import As Integer
    ''' <summary>
    ''' Input line for Csv_Henkan. It is read one character at a time through Mid and never changed.
    ''' </summary>
    Public BUF As String
    ''' <summary>
    ''' Set to 1 when Read_Printer_Rtn completes without an exception.
    ''' </summary>
    Public Sw_Printer As Integer
    Public Sw_Printer_wait As Integer
    Public sngX As Single
    Public sngY As Single
    Public intDirection As Integer
    Public intCursor As Integer
    Public MyUser As String
    Public MyTop As String
    Public MyLeft As String
    Public MyName As String
    Public MyKey As String

    Public MyPath(5) As String
    Public MyPic As String
    Public My_Ritu As String
    'MSGBOX_RTN
    Public Const MB_OK = 0
    ''' <summary>
    ''' Numeric values of the Win32 MessageBox style flags. They combine by addition; for example
    ''' MB_YESNO + MB_ICONQUESTION is 4 + 32 = 36.
    ''' </summary>
    Public Const MB_OKCANCEL = 1
    Public Const MB_ABORTRETRYIGNORE = 2
    Public Const MB_YESNOCANCEL = 3
    Public Const MB_YESNO = 4
    Public Const MB_RETRYCANCEL = 5

    Public Const MB_ICONSTOP = 16
    Public Const MB_ICONQUESTION = 32
    Public Const MB_ICONEXCLAMATION = 48
    Public Const MB_ICONINFORMATION = 64

    Public Const MB_APPLMODAL = 0
    Public Const MB_DEFBUTTON1 = 0
    Public Const MB_DEFBUTTON2 = 256
    Public Const MB_DEFBUTTON3 = 512
    Public Const MB_SYSTEMMODAL = 4096

    ''' <summary>
    ''' The Win32 MessageBox return codes, so a result can be compared with IDYES (6) or IDNO (7).
    ''' </summary>
    Public Const IDOK = 1
    Public Const IDCANCEL = 2
    Public Const IDABORT = 3
    Public Const IDRETRY = 4
    Public Const IDIGNORE = 5
    Public Const IDYES = 6
    Public Const IDNO = 7


    ''' <summary>
    ''' Loads each setting with GetSetting. A default that cannot be a real value ("0", "", "999" or
    ''' "9") marks a setting that was never stored, and in that case the real default is saved so
    ''' later starts read it back. The loaded values go into the module globals that the drawing and
    ''' print routines read.
    ''' </summary>
    Sub Init_rtn()

        ' GetSetting returns a string, which is converted to Long here. Comparing the Long with
        ' "0" converts again, so any stored value that reads as zero also triggers the default of
        ' 3.
        ww_MdbTime = GetSetting(REG_KEY, "PopMain", "MDBTIME", "0")
        If ww_MdbTime = "0" Then
            SaveSetting(REG_KEY, "PopMain", "MDBTIME", "3")
            ww_MdbTime = 3
        End If

        ' A FONT value of "0" stands for "not stored"; the default font name is saved and used.
        C_Font = GetSetting(REG_KEY, "PopMain", "FONT", "0")
        If C_Font = "0" Then
            SaveSetting(REG_KEY, "PopMain", "FONT", "MS UI Gothic")
            C_Font = "MS UI Gothic"
        End If

        'Main_menu
        Sw_DatPath = GetSetting(REG_KEY, "PopMain", "DPath", "")
        ' An empty DPath is replaced by C_DatPath, which is also saved. The separator check below
        ' then runs on both stored and default paths.
        If Sw_DatPath = "" Then
            SaveSetting(REG_KEY, "PopMain", "DPath", C_DatPath)
            Sw_DatPath = C_DatPath
        End If

        ' Paths always end in the path separator (C_PathSep), so a file name can be appended
        ' directly.
        If Right(Sw_DatPath, 1) <> C_PathSep Then
            Sw_DatPath = Sw_DatPath & C_PathSep
        End If


        ' Same rule as DPath, for the picture folder with C_GazPath as the default.
        Sw_GazPath = GetSetting(REG_KEY, "PopMain", "GPath", "")
        If Sw_GazPath = "" Then
            SaveSetting(REG_KEY, "PopMain", "GPath", C_GazPath)
            Sw_GazPath = C_GazPath
        End If

        If Right(Sw_GazPath, 1) <> C_PathSep Then
            Sw_GazPath = Sw_GazPath & C_PathSep
        End If


        ' "999" means not stored. The value &HFF0000 is saved as the default for both Color1 and
        ' Color2.
        Sw_Color1 = GetSetting(REG_KEY, "PopMain", "Color1", "999")
        If Sw_Color1 = 999 Then
            SaveSetting(REG_KEY, "PopMain", "Color1", &HFF0000)
            Sw_Color1 = &HFF0000
        End If

        Sw_Color2 = GetSetting(REG_KEY, "PopMain", "Color2", "999")
        If Sw_Color2 = 999 Then
            SaveSetting(REG_KEY, "PopMain", "Color2", &HFF0000)
            Sw_Color2 = &HFF0000
        End If

        'Printer
        Sw_Bairitu = GetSetting(REG_KEY, "PopPrint", "Bairitu", "0")
        ' A Bairitu of 0 counts as unset and becomes 100 percent, so the print factors are not
        ' scaled unless the user changes it.
        If Sw_Bairitu = "0" Then
            SaveSetting(REG_KEY, "PopPrint", "Bairitu", "100")
            Sw_Bairitu = 100
        End If

        ' The key is read from the "Width" value. Any mismatch, including the "0" default, leaves
        ' SW_Otameshi at "Yes".
        MyKey = GetSetting(REG_KEY, "PopMain", "Width", "0")
        If MyKey = C_Key Then
            SW_Otameshi = "No"
        Else
            SW_Otameshi = "Yes"
        End If
        ' A single space is the sentinel here. "Sample" is used for this run but, unlike the other
        ' defaults, is not saved.
        MyUser = GetSetting(REG_KEY, "PopMain", "User", " ")
        If MyUser = " " Then
            MyUser = "Sample"
        End If
        ' "9" means not stored; NextDisp defaults to 1 and is saved.
        Sw_Jikai = GetSetting(REG_KEY, "PopMain", "NextDisp", "9")
        If Sw_Jikai = "9" Then
            SaveSetting(REG_KEY, "PopMain", "NextDisp", "1")
            Sw_Jikai = 1
        End If

        ' BARCHAR defaults to 0, so barcodes print their characters unless the setting says
        ' otherwise.
        C_Barchar = GetSetting(REG_KEY, "PopMain", "BARCHAR", "9")
        If C_Barchar = "9" Then
            SaveSetting(REG_KEY, "PopMain", "BARCHAR", "0")
            C_Barchar = 0
        End If
        ' WAKU defaults to 1, so frames are outlined on screen from the first start.
        Sw_Waku = GetSetting(REG_KEY, "PopMain", "WAKU", "9")
        If Sw_Waku = "9" Then
            SaveSetting(REG_KEY, "PopMain", "WAKU", "1")
            Sw_Waku = 1
        End If

        ' Date1 is the trial's start date (yyyyMMdd), stored on the first start. SV_DATE3 is the
        ' number of days since then.
        Dim strDate1 As String = GetSetting(REG_KEY, "PopMain", "Date1", "0")
        ' Only the first start finds "0" and stores today's date, so later starts keep measuring
        ' from that first day.
        If strDate1 = "0" Then
            strDate1 = Format(Now, "yyyyMMdd")
            SaveSetting(REG_KEY, "PopMain", "Date1", strDate1)
        End If
        ' Characters 1 to 4, 5 to 6 and 7 to 8 of the stored yyyyMMdd string are read with Val as
        ' year, month and day, and DateDiff counts whole days from that date to Today.
        SV_DATE3 = DateDiff(DateInterval.Day, DateSerial(Val(Left(strDate1, 4)), Val(Mid(strDate1, 5, 2)), Val(Mid(strDate1, 7, 2))), Today)

    End Sub

    ''' <summary>
    ''' Rebuilds BodyTbl from the body rows of card NOW_POPNo, ordered by item number, converting
    ''' each column through CNull with a default. It then looks up the card name in HeadTbl, puts
    ''' the file and card name in the main window title, and adds one placeholder item when the card
    ''' has no rows.
    ''' </summary>
    Sub Read_Body_Rtn()


        ' Opens a new connection for this read; it is closed again before the placeholder step.
        sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
        sqlDb(0).open(0)

        ' NOW_POPNo is joined in as a bare number, so the WHERE clause compares numerically.
        strSQL = "SELECT * FROM ボディファイル WHERE ＰＯＰ番号 = " _
               & NOW_POPNo _
               & " ORDER BY 項目番号"
        datSet1 = New DataSet("ボディファイル")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "ボディファイル")

        ' ReDim Preserve down to (0) keeps only the unused slot 0, which drops every item of the
        ' previously loaded card.
        ReDim Preserve BodyTbl(0)
        Body_Max = 0
        If datSet1.Tables("ボディファイル").Rows.Count > 0 Then


            For i = 0 To datSet1.Tables("ボディファイル").Rows.Count - 1

                Body_Max = Body_Max + 1
                ' The array grows by one slot per row, so after the loop BodyTbl(n) holds row n −
                ' 1 of the result, for n from 1 to Body_Max.
                ReDim Preserve BodyTbl(Body_Max)
                BodyTbl(Body_Max).POPNo = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("POP番号"), 0)
                BodyTbl(Body_Max).ItemNo = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("項目番号"), 0)
                BodyTbl(Body_Max).Txt = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("テキスト"), "")
                ' An empty or null 属性 gives 0, which is stored in the String field as "0".
                BodyTbl(Body_Max).Zokusei = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("属性"), 0)
                BodyTbl(Body_Max).Iro = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("色"), 0)
                BodyTbl(Body_Max).iro1 = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("色1"), 0)
                BodyTbl(Body_Max).Font = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("フォント"), "")
                ' The four style flags default to 0, which converts to False. Any stored value is
                ' converted to Boolean under VB rules, so a nonzero number becomes True.
                BodyTbl(Body_Max).Futo = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("太字"), 0)
                BodyTbl(Body_Max).Sya = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("斜体"), 0)
                BodyTbl(Body_Max).Uchi = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("打消"), 0)
                BodyTbl(Body_Max).Sita = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("下線"), 0)
                BodyTbl(Body_Max).Left = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("枠左"), 0)
                BodyTbl(Body_Max).Top = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("枠上"), 0)
                BodyTbl(Body_Max).Width = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("枠幅"), 0)
                BodyTbl(Body_Max).Height = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("枠高"), 0)
                BodyTbl(Body_Max).pos = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("位置"), 0)
                BodyTbl(Body_Max).kakudo = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("角度"), 0)
                BodyTbl(Body_Max).kageX = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("影横"), 0)
                BodyTbl(Body_Max).kageY = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("影縦"), 0)
                BodyTbl(Body_Max).futi = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("縁幅"), 0)
                BodyTbl(Body_Max).zentai = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("全体"), 0)
                BodyTbl(Body_Max).Pic = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("画像ファイル"), "")
                BodyTbl(Body_Max).barcd = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("バーコード"), 0)
            Next i

            ' The name is reset and filled only inside the branch that found rows, so a card with
            ' no body rows keeps the previous NOW_POPName. When several HeadTbl entries share the
            ' number, the last one wins.
            NOW_POPName = ""
            For i = 1 To Head_Max
                If HeadTbl(i).POPNo = NOW_POPNo Then
                    NOW_POPName = HeadTbl(i).Name
                End If
            Next
        End If
        ' The title shows the full file path, followed by the card name found above.
        Form2_Main.Text = "ＰＯＰｎ＠ｖｉ  " & DB_File_Name & " - " & NOW_POPName

        datSet1 = Nothing
        sqlDb(0).close(0)

        ' A card without items gets one blank text item at design position 10,10, size 100 × 100,
        ' in C_Font. The editor and Write_rtn therefore always have item 1 to work with.
        If Body_Max = 0 Then
            ReDim Preserve BodyTbl(1)
            BodyTbl(1).POPNo = NOW_POPNo
            BodyTbl(1).ItemNo = 1
            BodyTbl(1).Txt = ""
            BodyTbl(1).Zokusei = 0
            BodyTbl(1).Iro = 0
            BodyTbl(1).iro1 = 0
            BodyTbl(1).Font = C_Font
            BodyTbl(1).Futo = False
            BodyTbl(1).Sya = False
            BodyTbl(1).Uchi = False
            BodyTbl(1).Sita = False
            BodyTbl(1).Left = 10
            BodyTbl(1).Top = 10
            BodyTbl(1).Width = 100
            BodyTbl(1).Height = 100
            BodyTbl(1).pos = 0
            BodyTbl(1).kakudo = 0
            BodyTbl(1).kageX = 0
            BodyTbl(1).kageY = 0
            BodyTbl(1).futi = 0
            BodyTbl(1).zentai = 0
            BodyTbl(1).Pic = ""
            BodyTbl(1).barcd = 0

            Body_Max = 1

        End If
    End Sub

    ''' <summary>
    ''' Loads the body rows of every card into BodyAllTbl, ordered by card number and then item
    ''' number, using the same column mapping and CNull defaults as Read_Body_Rtn. An empty table
    ''' still yields one placeholder entry.
    ''' </summary>
    Sub Read_BodyAll_Rtn()


        sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
        sqlDb(0).open(0)

        ' The SQL ORDER BY gives the sort order, so no later sort is needed for BodyAllTbl.
        strSQL = "SELECT * FROM ボディファイル ORDER BY POP番号,項目番号"
        datSet1 = New DataSet("ボディファイル")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "ボディファイル")

        ' Shrinking to slot 0 discards the previous contents before the rows are appended from
        ' index 1.
        ReDim Preserve BodyAllTbl(0)
        BodyAll_Max = 0

        For i = 0 To datSet1.Tables("ボディファイル").Rows.Count - 1

            BodyAll_Max = BodyAll_Max + 1
            ReDim Preserve BodyAllTbl(BodyAll_Max)
            BodyAllTbl(BodyAll_Max).POPNo = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("POP番号"), 0)
            BodyAllTbl(BodyAll_Max).ItemNo = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("項目番号"), 0)
            BodyAllTbl(BodyAll_Max).Txt = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("テキスト"), "")
            BodyAllTbl(BodyAll_Max).Zokusei = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("属性"), 0)
            BodyAllTbl(BodyAll_Max).Iro = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("色"), 0)
            BodyAllTbl(BodyAll_Max).iro1 = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("色1"), 0)
            BodyAllTbl(BodyAll_Max).Font = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("フォント"), "")
            BodyAllTbl(BodyAll_Max).Futo = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("太字"), 0)
            BodyAllTbl(BodyAll_Max).Sya = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("斜体"), 0)
            BodyAllTbl(BodyAll_Max).Uchi = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("打消"), 0)
            BodyAllTbl(BodyAll_Max).Sita = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("下線"), 0)
            BodyAllTbl(BodyAll_Max).Left = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("枠左"), 0)
            BodyAllTbl(BodyAll_Max).Top = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("枠上"), 0)
            BodyAllTbl(BodyAll_Max).Width = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("枠幅"), 0)
            BodyAllTbl(BodyAll_Max).Height = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("枠高"), 0)
            BodyAllTbl(BodyAll_Max).pos = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("位置"), 0)
            BodyAllTbl(BodyAll_Max).kakudo = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("角度"), 0)
            BodyAllTbl(BodyAll_Max).kageX = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("影横"), 0)
            BodyAllTbl(BodyAll_Max).kageY = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("影縦"), 0)
            BodyAllTbl(BodyAll_Max).futi = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("縁幅"), 0)
            BodyAllTbl(BodyAll_Max).zentai = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("全体"), 0)
            BodyAllTbl(BodyAll_Max).Pic = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("画像ファイル"), "")
            BodyAllTbl(BodyAll_Max).barcd = CNull(datSet1.Tables("ボディファイル").Rows(i).Item("バーコード"), 0)
        Next i


        datSet1 = Nothing
        sqlDb(0).close(0)

        ' The placeholder takes NOW_POPNo as its card number even though the read covered every
        ' card.
        If BodyAll_Max = 0 Then
            ReDim Preserve BodyAllTbl(1)
            BodyAllTbl(1).POPNo = NOW_POPNo
            BodyAllTbl(1).ItemNo = 1
            BodyAllTbl(1).Txt = ""
            BodyAllTbl(1).Zokusei = 0
            BodyAllTbl(1).Iro = 0
            BodyAllTbl(1).iro1 = 0
            BodyAllTbl(1).Font = C_Font
            BodyAllTbl(1).Futo = False
            BodyAllTbl(1).Sya = False
            BodyAllTbl(1).Uchi = False
            BodyAllTbl(1).Sita = False
            BodyAllTbl(1).Left = 10
            BodyAllTbl(1).Top = 10
            BodyAllTbl(1).Width = 100
            BodyAllTbl(1).Height = 100
            BodyAllTbl(1).pos = 0
            BodyAllTbl(1).kakudo = 0
            BodyAllTbl(1).kageX = 0
            BodyAllTbl(1).kageY = 0
            BodyAllTbl(1).futi = 0
            BodyAllTbl(1).zentai = 0
            BodyAllTbl(1).Pic = ""
            BodyAllTbl(1).barcd = 0

            BodyAll_Max = 1

        End If
    End Sub

    ''' <summary>
    ''' Reloads HeadTbl from every row of ヘッダファイル, ordered by card number. Any exception is caught
    ''' and ignored, so callers get whatever entries were copied before it, and the connection is
    ''' not closed on that path.
    ''' </summary>
    Sub Read_Head_Rtn()
        Try


            sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
            sqlDb(0).open(0)

            strSQL = "SELECT * FROM ヘッダファイル ORDER BY POP番号"
            datSet1 = New DataSet("ヘッダファイル")
            datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "ヘッダファイル")

            ' Reset to the unused slot 0 before the rows are appended from index 1.
            ReDim Preserve HeadTbl(0)
            Head_Max = 0

            For i = 0 To datSet1.Tables("ヘッダファイル").Rows.Count - 1

                Head_Max = Head_Max + 1
                ReDim Preserve HeadTbl(Head_Max)
                ' Kbn is not read from the table and stays 0 in every entry.
                HeadTbl(Head_Max).POPNo = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("POP番号"), 0)
                HeadTbl(Head_Max).Name = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("POP名"), "")
                HeadTbl(Head_Max).Printer = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("プリンタ"), "")
                HeadTbl(Head_Max).PaperSize = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("用紙サイズ"), 0)
                HeadTbl(Head_Max).Hopper = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("ホッパー"), 0)
                HeadTbl(Head_Max).Ritu = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("倍率"), 0)
                HeadTbl(Head_Max).PaperTate = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("縦横"), 0)
                HeadTbl(Head_Max).Col = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("列数"), 0)
                HeadTbl(Head_Max).Row = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("行数"), 0)
                HeadTbl(Head_Max).TyoX = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("調整横"), 0)
                HeadTbl(Head_Max).TyoY = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("調整縦"), 0)
                HeadTbl(Head_Max).CreateDate = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("作成日"), 0)
                HeadTbl(Head_Max).UpdDate = CNull(datSet1.Tables("ヘッダファイル").Rows(i).Item("更新日"), 0)
            Next i


            datSet1 = Nothing
            sqlDb(0).close(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sorts BodyTbl(1 .. Body_Max) by ItemNo in ascending order and then renumbers the items 1, 2,
    ''' 3 and so on. For example, item numbers 5, 2, 9 become 2, 5, 9 and are then rewritten as 1,
    ''' 2, 3. The exchange copies one field at a time, so any field added to BodyTable must be added
    ''' to all three copy blocks below, or it will stay behind in its old slot.
    ''' </summary>
    Sub Sort_Body_Rtn()
        Try
            Dim work_Kbn As Long
            Dim work_POPNo As Long
            Dim work_ItemNo As Long
            Dim Work_Txt As String
            Dim work_Zokusei As String
            Dim work_Iro As Long
            Dim work_iro1 As Long
            Dim work_Font As String
            Dim work_Futo As Boolean
            Dim work_Sya As Boolean
            Dim work_Uchi As Boolean
            Dim work_Sita As Boolean
            Dim work_Left As Long
            Dim work_Top As Long
            Dim work_Width As Long
            Dim work_Height As Long
            Dim work_pos As Long
            Dim work_kakudo As Long
            Dim work_kageX As Long
            Dim work_kageY As Long
            Dim work_futi As Long
            Dim work_zentai As Long
            Dim work_Pic As String
            Dim work_barcd As Long
            Dim work_No_MAX As Long

            ' After each pass of j, slot j holds the smallest ItemNo among slots j to Body_Max.
            ' Equal item numbers are never exchanged, because the test is strict.
            For j = 1 To Body_Max
                For i = j + 1 To Body_Max
                    If BodyTbl(i).ItemNo < BodyTbl(j).ItemNo Then

                        work_Kbn = BodyTbl(j).Kbn
                        work_POPNo = BodyTbl(j).POPNo
                        work_ItemNo = BodyTbl(j).ItemNo
                        Work_Txt = BodyTbl(j).Txt
                        work_Zokusei = BodyTbl(j).Zokusei
                        work_Iro = BodyTbl(j).Iro
                        work_iro1 = BodyTbl(j).iro1
                        work_Font = BodyTbl(j).Font
                        work_Futo = BodyTbl(j).Futo
                        work_Sya = BodyTbl(j).Sya
                        work_Uchi = BodyTbl(j).Uchi
                        work_Sita = BodyTbl(j).Sita
                        work_Left = BodyTbl(j).Left
                        work_Top = BodyTbl(j).Top
                        work_Width = BodyTbl(j).Width
                        work_Height = BodyTbl(j).Height
                        work_pos = BodyTbl(j).pos
                        work_kakudo = BodyTbl(j).kakudo
                        work_kageX = BodyTbl(j).kageX
                        work_kageY = BodyTbl(j).kageY
                        work_futi = BodyTbl(j).futi
                        work_zentai = BodyTbl(j).zentai
                        work_Pic = BodyTbl(j).Pic
                        work_barcd = BodyTbl(j).barcd

                        BodyTbl(j).Kbn = BodyTbl(i).Kbn
                        BodyTbl(j).POPNo = BodyTbl(i).POPNo
                        BodyTbl(j).ItemNo = BodyTbl(i).ItemNo
                        BodyTbl(j).Txt = BodyTbl(i).Txt
                        BodyTbl(j).Zokusei = BodyTbl(i).Zokusei
                        BodyTbl(j).Iro = BodyTbl(i).Iro
                        BodyTbl(j).iro1 = BodyTbl(i).iro1
                        BodyTbl(j).Font = BodyTbl(i).Font
                        BodyTbl(j).Futo = BodyTbl(i).Futo
                        BodyTbl(j).Sya = BodyTbl(i).Sya
                        BodyTbl(j).Uchi = BodyTbl(i).Uchi
                        BodyTbl(j).Sita = BodyTbl(i).Sita
                        BodyTbl(j).Left = BodyTbl(i).Left
                        BodyTbl(j).Top = BodyTbl(i).Top
                        BodyTbl(j).Width = BodyTbl(i).Width
                        BodyTbl(j).Height = BodyTbl(i).Height
                        BodyTbl(j).pos = BodyTbl(i).pos
                        BodyTbl(j).kakudo = BodyTbl(i).kakudo
                        BodyTbl(j).kageX = BodyTbl(i).kageX
                        BodyTbl(j).kageY = BodyTbl(i).kageY
                        BodyTbl(j).futi = BodyTbl(i).futi
                        BodyTbl(j).zentai = BodyTbl(i).zentai
                        BodyTbl(j).Pic = BodyTbl(i).Pic
                        BodyTbl(j).barcd = BodyTbl(i).barcd


                        BodyTbl(i).Kbn = work_Kbn
                        BodyTbl(i).POPNo = work_POPNo
                        BodyTbl(i).ItemNo = work_ItemNo
                        BodyTbl(i).Txt = Work_Txt
                        BodyTbl(i).Zokusei = work_Zokusei
                        BodyTbl(i).Iro = work_Iro
                        BodyTbl(i).iro1 = work_iro1
                        BodyTbl(i).Font = work_Font
                        BodyTbl(i).Futo = work_Futo
                        BodyTbl(i).Sya = work_Sya
                        BodyTbl(i).Uchi = work_Uchi
                        BodyTbl(i).Sita = work_Sita
                        BodyTbl(i).Left = work_Left
                        BodyTbl(i).Top = work_Top
                        BodyTbl(i).Width = work_Width
                        BodyTbl(i).Height = work_Height
                        BodyTbl(i).pos = work_pos
                        BodyTbl(i).kakudo = work_kakudo
                        BodyTbl(i).kageX = work_kageX
                        BodyTbl(i).kageY = work_kageY
                        BodyTbl(i).futi = work_futi
                        BodyTbl(i).zentai = work_zentai
                        BodyTbl(i).Pic = work_Pic
                        BodyTbl(i).barcd = work_barcd

                    End If
                Next i
            Next j
            ' The renumbering closes gaps and removes duplicates, so the saved item numbers run
            ' from 1 to Body_Max with no holes.
            work_No_MAX = 0
            For i = 1 To Body_Max
                work_No_MAX = work_No_MAX + 1
                BodyTbl(i).ItemNo = work_No_MAX
            Next i
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the body rows and then the header row of card NOW_POPNo. Each delete commits in its
    ''' own transaction, so if the second fails the body rows are already gone. There is no Try, so
    ''' errors go to the caller.
    ''' </summary>
    Sub Del_Pop_Rtn()

        sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
        sqlDb(0).open(0)

        ' The body rows go first, so the header is removed last.
        sqlDb(0).BeginTransaction(0)
        strSQL = "DELETE FROM ボディファイル " _
               & " WHERE ＰＯＰ番号 = " & NOW_POPNo

        sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
        sqlCmd.ExecuteNonQuery()
        sqlDb(0).CommitTransaction(0)

        sqlDb(0).BeginTransaction(0)
        strSQL = "DELETE FROM ヘッダファイル " _
               & " WHERE ＰＯＰ番号 = " & NOW_POPNo
        sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
        sqlCmd.ExecuteNonQuery()
        sqlDb(0).CommitTransaction(0)

        ' Closed only after both commits. An exception from either statement skips this close.
        sqlDb(0).close(0)
    End Sub

    ''' <summary>
    ''' Fills PrnTbl with the printer's paper sizes that lie within 1654 × 2339 and have a positive
    ''' height. It reaches them through the document printer of a new Report1_Zu. Custom sizes are
    ''' marked "Custom" in PaperKind; others repeat their paper name there. Sw_Printer becomes 1 on
    ''' success, and exceptions are ignored.
    ''' </summary>
    Sub Read_Printer_Rtn()
        Dim Psize_IX As Integer
        Dim rpt As New Report1_Zu
        Try
            ' Resets the count only. Stale entries past the new count stay in PrnTbl until ReDim
            ' Preserve trims it.
            Prn_Max = 0
            ' PaperSizes is 0-based while PrnTbl is 1-based, so paper Psize_IX can end up at a
            ' different PrnTbl index whenever a size is filtered out.
            For Psize_IX = 0 To rpt.Document.Printer.PaperSizes.Count - 1
                If (rpt.Document.Printer.PaperSizes(Psize_IX).Height > 0) And _
                 rpt.Document.Printer.PaperSizes(Psize_IX).Width And _
                 (rpt.Document.Printer.PaperSizes(Psize_IX).Height <= 2339) And _
                 (rpt.Document.Printer.PaperSizes(Psize_IX).Width <= 1654) And _
                 Prn_Max <= 100 Then

                    ' Prn_Max is tested before it is incremented, so up to 101 sizes are stored:
                    ' the test passes at 100, and the count becomes 101.
                    Prn_Max = Prn_Max + 1
                    ReDim Preserve PrnTbl(Prn_Max)
                    ' Kind.ToString() gives the PaperKind enum name, so comparing the upper-case
                    ' form with "CUSTOM" picks out user-defined sizes.
                    If UCase(rpt.Document.Printer.PaperSizes(Psize_IX).Kind.ToString()) = "CUSTOM" Then
                        PrnTbl(Prn_Max).PaperName = rpt.Document.Printer.PaperSizes(Psize_IX).PaperName.ToString()
                        PrnTbl(Prn_Max).PaperKind = "Custom"
                    Else
                        PrnTbl(Prn_Max).PaperName = rpt.Document.Printer.PaperSizes(Psize_IX).PaperName.ToString()
                        PrnTbl(Prn_Max).PaperKind = rpt.Document.Printer.PaperSizes(Psize_IX).PaperName.ToString()
                    End If

                    ' Normalizes orientation. A size reported as 1169 wide by 827 high is stored
                    ' as Width 827 and Height 1169, and Ritu_Set_Rtn applies the real orientation
                    ' from Sw_Opt2.
                    If rpt.Document.Printer.PaperSizes(Psize_IX).Height > rpt.Document.Printer.PaperSizes(Psize_IX).Width Then
                        PrnTbl(Prn_Max).Height = rpt.Document.Printer.PaperSizes(Psize_IX).Height
                        PrnTbl(Prn_Max).Width = rpt.Document.Printer.PaperSizes(Psize_IX).Width
                    Else
                        PrnTbl(Prn_Max).Height = rpt.Document.Printer.PaperSizes(Psize_IX).Width
                        PrnTbl(Prn_Max).Width = rpt.Document.Printer.PaperSizes(Psize_IX).Height
                    End If
                End If
            Next


            ' Reached only if every paper size was read without an exception.
            Sw_Printer = 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns strDef when the value is Nothing, DBNull, or text that is empty after trimming;
    ''' otherwise it returns the value unchanged, as an Object. This lets the read routines give
    ''' every column a default, and lets Write_rtn turn blank text into a single space.
    ''' </summary>
    Function CNull(ByVal objHenkan As Object, _
                      ByVal strDef As Object) As Object

        If IsNothing(objHenkan) Then
            Return strDef
        ElseIf IsDBNull(objHenkan) Then
            Return strDef
        ElseIf Trim(objHenkan) = "" Then
            ' Trim converts the object to a string first, so a value made only of spaces also
            ' falls back to the default. Numbers convert to their digits and pass through.
            Return strDef
        Else
            Return objHenkan
        End If
    End Function
    ''' <summary>
    ''' Creates the POPn@vi folder and its DATA and PIC subfolders, copies the sample database and
    ''' background picture from the program's own folder, and then makes sure the Bairitu setting
    ''' has a value.
    ''' </summary>
    Sub MkDir_rtn()
        Dim folder As String

        ' Each MkDir has its own Try, so a folder that already exists (MkDir then throws) does not
        ' stop the others from being created.
        Try
            MkDir(C_PopPath)
        Catch ex As Exception

        End Try
        Try
            MkDir(C_DatPath)
        Catch ex As Exception

        End Try
        Try
            MkDir(C_GazPath)
        Catch ex As Exception

        End Try
        ' The folder of the running assembly, where the two sample files are expected.
        folder = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

        ' Both copies share one Try, so if the database copy fails the picture is not copied
        ' either.
        Try
            ''ファイルを複写する
            FileCopy(folder & C_PathSep & "POP見本.mdb", C_DatPath & "POP見本.mdb")
            FileCopy(folder & C_PathSep & "hanbg.jpg", C_GazPath & "hanbg.jpg")

        Catch ex As Exception
        End Try

        ' The same Bairitu default as in Init_rtn, so the setting exists even if this runs first.
        Sw_Bairitu = GetSetting(REG_KEY, "PopPrint", "Bairitu", "0")
        If Sw_Bairitu = "0" Then
            SaveSetting(REG_KEY, "PopPrint", "Bairitu", "100")
            Sw_Bairitu = 100
        End If
    End Sub
    ''' <summary>
    ''' Sets C_Pix/C_Piy, the factors from design coordinates to output pixels, and both are 1 when
    ''' Sw_Preview = 0. Otherwise the PrnTbl entry for Sw_Opt1 is used; PrnTbl is 1-based, hence the
    ''' +1. Its size is multiplied by 1.88 and swapped when Sw_Opt2 is not 0. It is then divided by
    ''' the design canvas, C_PA_X × C_PA_Y upright or C_LA_X × C_LA_Y sideways, and scaled by
    ''' Sw_Bairitu percent.
    ''' </summary>
    Sub Ritu_Set_Rtn()
        ' Any exception, such as Sw_Opt1 + 1 beyond Prn_Max, is ignored and leaves the factors as
        ' they were.
        Try

            ' On screen the design coordinates are already pixels, so no paper lookup happens.
            If Sw_Preview = 0 Then
                C_Pix = 1
                C_Piy = 1
                Exit Sub
            End If

            'mm-->pixel
            If Sw_Opt2 = 0 Then
                ' The product is stored in a Long and rounded. A Height of 1169 gives 1169 × 1.88
                ' = 2197.72, stored as 2198.
                pHeight = PrnTbl(Sw_Opt1 + 1).Height * 1.88
                pWidth = PrnTbl(Sw_Opt1 + 1).Width * 1.88
            Else
                pHeight = PrnTbl(Sw_Opt1 + 1).Width * 1.88
                pWidth = PrnTbl(Sw_Opt1 + 1).Height * 1.88
            End If


            If Sw_Opt2 = 0 Then
                ' Format "##.#" rounds to one decimal, and the string converts back to Single. A
                ' width of 827 gives pWidth 1555, and 1555 / 350 = 4.44 becomes 4.4. A height of
                ' 2198 gives 2198 / 562 = 3.91, which becomes 3.9.
                C_Pix = Format(pWidth / C_PA_X, "##.#")
                C_Piy = Format(pHeight / C_PA_Y, "##.#")
            Else
                C_Pix = Format(pWidth / C_LA_X, "##.#")
                C_Piy = Format(pHeight / C_LA_Y, "##.#")
            End If
            ' The percentage is applied after rounding. At 100 the factors stay 4.4 and 3.9; at 50
            ' they become 2.2 and 1.95.
            C_Pix = C_Pix * Sw_Bairitu / 100
            C_Piy = C_Piy * Sw_Bairitu / 100
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Outlines every body item's frame with a 1-pixel gray pen on the module-level grph, using
    ''' design coordinates without C_Pix or C_Piy. Errors, such as grph not being set, are ignored.
    ''' </summary>
    Sub Moji_Wakuset_Rtn()
        Dim pene As New Pen(Color.Gray, 1)
        Try

            For i = 1 To Body_Max

                ww_Left = BodyTbl(i).Left
                ww_Top = BodyTbl(i).Top
                ww_Width = BodyTbl(i).Width
                ww_Height = BodyTbl(i).Height
                ' Frames are outlines only, so text drawn earlier stays visible inside them.
                grph.DrawRectangle(pene, ww_Left, ww_Top, ww_Width, ww_Height)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Finds the largest font size, in points, at which item lab_ix's text fits inside its frame
    ''' scaled to output pixels, and returns it in ww_dot. Probes at 30, 60, 115 and 300 choose a
    ''' band. The band is then scanned in steps of 1 (4 to 30), 2 (31 to 59), 4 (61 to 113) or 2
    ''' (116 to 300), and j keeps the last size before the first overflow.
    ''' </summary>
    Sub Moji_DotSet_rtn(ByVal grph As Graphics, ByVal fontsty As FontStyle)
        Try
            ' Blank text cannot be measured in a useful way, so it gets a fixed size of 9.
            If Trim(BodyTbl(lab_ix).Txt) = "" Then
                ww_dot = 9
                Exit Sub
            End If
            Dim strFont As String
            Dim strTxt As String = BodyTbl(lab_ix).Txt
            ' These frame values overwrite the shared lab fields. Moji_write_rtn computes the same
            ' values again right after this call.
            lab_left = BodyTbl(lab_ix).Left * C_Pix
            lab_top = BodyTbl(lab_ix).Top * C_Piy
            lab_width = BodyTbl(lab_ix).Width * C_Pix
            lab_height = BodyTbl(lab_ix).Height * C_Piy
            Dim sngHeight As Single
            Dim sngWidth As Single = BodyTbl(lab_ix).Width * C_Pix
            sngHeight = BodyTbl(lab_ix).Height * C_Piy
            ' j is the shared module counter and doubles as the result. 0 means "no overflow found
            ' yet", which lets the next band run.
            j = 0
            strFont = BodyTbl(lab_ix).Font
            If strFont = "" Then
                strFont = C_Font
            End If
            ' MeasureString is given a layout width of 30000, so text does not wrap and only its
            ' natural width and height are compared with the frame.
            Dim fnt As New Font(strFont, 30, fontsty)
            Dim sf As New StringFormat
            Dim sz As SizeF = grph.MeasureString(strTxt, fnt, 30000, sf)
            Dim intStart As Integer

            ' The probes use >= but the band scans use >. Text that exactly fills the frame at a
            ' probe size therefore runs through its whole band without an overflow, and j = 0
            ' carries the search into the next band.
            If sz.Width >= sngWidth Or sz.Height >= sngHeight Then
                intStart = 1
            Else
                fnt = New Font(strFont, 60, fontsty)
                sz = grph.MeasureString(strTxt, fnt, 30000, sf)
                If sz.Width >= sngWidth Or sz.Height >= sngHeight Then
                    intStart = 2
                Else
                    fnt = New Font(strFont, 115, fontsty)
                    sz = grph.MeasureString(strTxt, fnt, 30000, sf)
                    If sz.Width >= sngWidth Or sz.Height >= sngHeight Then
                        intStart = 3
                    Else
                        fnt = New Font(strFont, 300, fontsty)
                        sz = grph.MeasureString(strTxt, fnt, 30000, sf)
                        If sz.Width >= sngWidth Or sz.Height >= sngHeight Then
                            intStart = 4
                        Else
                            intStart = 5
                        End If
                    End If
                End If
            End If

            ' Example: a 200-pixel-wide frame where the text measures 190 at 30 but 210 at 60
            ' gives intStart = 2, so this band is skipped. The band from 31 in steps of 2 runs,
            ' and an overflow at 37 sets j = 35.
            If intStart <= 1 Then
                For i = 4 To 30
                    fnt = New Font(strFont, i, fontsty)
                    sz = grph.MeasureString(strTxt, fnt, 30000, sf)
                    If sz.Width > sngWidth Then
                        j = i - 1
                        Exit For
                    End If
                    If sz.Height > sngHeight Then
                        j = i - 1
                        Exit For
                    End If
                Next
            End If

            ' Runs either as the band chosen by the probes, or as a follow-on when a lower band
            ' found no overflow.
            If intStart <= 2 And j = 0 Then
                For i = 31 To 60 Step 2
                    fnt = New Font(strFont, i, fontsty)
                    sz = grph.MeasureString(strTxt, fnt, 30000, sf)
                    If sz.Width > sngWidth Then
                        j = i - 2
                        Exit For
                    End If
                    If sz.Height > sngHeight Then
                        j = i - 2
                        Exit For
                    End If
                Next
            End If

            ' Steps of 4, so the result here is 4 below the first overflowing size, for example 85
            ' when 89 overflows.
            If intStart <= 3 And j = 0 Then
                For i = 61 To 115 Step 4
                    fnt = New Font(strFont, i, fontsty)
                    sz = grph.MeasureString(strTxt, fnt, 30000, sf)
                    If sz.Width > sngWidth Then
                        j = i - 4
                        Exit For
                    End If
                    If sz.Height > sngHeight Then
                        j = i - 4
                        Exit For
                    End If
                Next
            End If

            ' Overflow at 116, the first size tried, gives 114, which lies between the last size
            ' of the previous band and this one.
            If intStart <= 4 And j = 0 Then
                For i = 116 To 300 Step 2
                    fnt = New Font(strFont, i, fontsty)
                    sz = grph.MeasureString(strTxt, fnt, 30000, sf)
                    If sz.Width > sngWidth Then
                        j = i - 2
                        Exit For
                    End If
                    If sz.Height > sngHeight Then
                        j = i - 2
                        Exit For
                    End If
                Next
            End If

            ' No overflow anywhere up to 300 caps the size at 300.
            If j = 0 Then
                j = 300
            End If
            ww_dot = j
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws every body item onto one surface. With Sw_Preview = 0 this is the background image of
    ''' Form2_Main.Pic1, built from bmp; otherwise it is the passed grph, such as a print page. Each
    ''' item gets its font size from Moji_DotSet_rtn, is aligned by pos and optionally stretched
    ''' (zentai), and is then drawn as styled text, a barcode or an image. Any exception stops the
    ''' pass silently.
    ''' </summary>
    Sub Moji_write_rtn(ByVal grph As Object, ByVal bmp As Object)
        Dim fontsty As FontStyle
        Dim bmpWork1 As Bitmap
        Dim bmpWork2 As Bitmap
        Dim brs1 As SolidBrush
        Dim brs2 As SolidBrush
        Dim col1 As Color
        Dim col2 As Color
        Dim fnt As Font
        Dim fnt2 As Font
        Dim strFont As String
        Dim strPic As String
        Dim pen1 As Pen
        Dim pen2 As Pen
        Dim penWaku As Pen
        Dim intX As Integer
        Dim intY As Integer
        Dim sngRituX As Single
        Dim sngRituY As Single
        Dim sf As New StringFormat
        bmpWork1 = New Bitmap(700, 700)
        bmpWork2 = New Bitmap(3500, 3500)
        Dim sz As SizeF
        Dim lngH As Long
        Dim lngW As Long
        Dim intDot As Integer
        Dim sngDpi As Single
        Dim lngFuti As Long
        Dim lngKageX As Long
        Dim lngKageY As Long
        Dim lngKakudo As Long
        Dim strTxt As String
        Dim path0 As GraphicsPath
        Dim path1 As GraphicsPath
        Dim lgb3 As LinearGradientBrush
        Dim lgb4 As LinearGradientBrush
        Dim path5a As GraphicsPath
        Dim path5b As GraphicsPath
        Dim hb5 As HatchBrush
        Dim hs5 As HatchStyle
        Dim path6 As GraphicsPath
        Dim hb6 As HatchBrush
        Dim hs6 As HatchStyle
        Dim path10 As GraphicsPath
        Dim path11 As GraphicsPath
        Dim objBrush As Object
        Dim path12a As GraphicsPath
        Dim path12b As GraphicsPath
        Dim pen12a As Pen
        Dim pen12b As Pen
        Dim pen12c As Pen
        Dim intW3 As Integer
        Dim intW2 As Integer
        Dim intW1 As Integer
        Dim bar As DotNetBarcode
        Dim img As Image
        Dim sngRitu1 As Single
        Dim sngRitu2 As Single
        Dim pathTrial As GraphicsPath
        Try
            ' On screen, bmp becomes the picture's background and is cleared to white; when
            ' printing, the caller's surface is cleared instead.
            If Sw_Preview = 0 Then
                Form2_Main.Pic1.BackgroundImage = bmp
                ' The Graphics is rebound to the background image, so on this path the grph the
                ' caller passed is not used; the one made here is disposed at the end.
                grph = Graphics.FromImage(Form2_Main.Pic1.BackgroundImage)
                grph.Clear(Color.White)
            Else
                grph.Clear(Color.White)
            End If
            ' Points to pixels: at 96 dpi the factor is 96 / 72 = 1.333, so a 30-point size
            ' becomes intDot 40. GraphicsPath.AddString takes its size in pixels, while the Font
            ' objects below stay in points.
            sngDpi = grph.DpiY / 72
            penWaku = New Pen(Color.LightSteelBlue, 1)

            ' lab_ix is the module field, so Moji_DotSet_rtn measures the same item this loop
            ' draws.
            For lab_ix = 1 To Body_Max
                ' Clears the scale left by the previous item, so each item starts from an identity
                ' transform (Mono measures text through the transform).
                grph.ResetTransform()
                strTxt = BodyTbl(lab_ix).Txt
                If Trim(BodyTbl(lab_ix).Font) = "" Then
                    strFont = C_Font
                Else
                    strFont = BodyTbl(lab_ix).Font
                End If
                ' The four Boolean fields combine into one FontStyle. Bold and italic give Bold Or
                ' Italic.
                fontsty = FontStyle.Regular
                If BodyTbl(lab_ix).Futo Then
                    fontsty = fontsty Or FontStyle.Bold
                End If
                If BodyTbl(lab_ix).Sya Then
                    fontsty = fontsty Or FontStyle.Italic
                End If
                If BodyTbl(lab_ix).Sita Then
                    fontsty = fontsty Or FontStyle.Underline
                End If
                If BodyTbl(lab_ix).Uchi Then
                    fontsty = fontsty Or FontStyle.Strikeout
                End If
                ' Measuring on the same surface with the same style makes the fitted size match
                ' what is drawn here.
                Moji_DotSet_rtn(grph, fontsty)
                ' Rounded to an Integer pixel size for the path-based styles.
                intDot = ww_dot * sngDpi
                fnt = New Font(strFont, ww_dot, fontsty)
                fnt2 = New Font(strFont, intDot, fontsty)
                lab_left = BodyTbl(lab_ix).Left * C_Pix
                lab_top = BodyTbl(lab_ix).Top * C_Piy
                lab_width = BodyTbl(lab_ix).Width * C_Pix
                lab_height = BodyTbl(lab_ix).Height * C_Piy
                ' The text size at the fitted font drives alignment and the stretch ratios.
                sz = grph.MeasureString(strTxt, fnt, 30000, sf)
                lngW = sz.Width
                lngH = sz.Height

                ' Barcodes are never stretched, and zentai is cleared in BodyTbl itself, so the
                ' change is saved by the next Write_rtn.
                If BodyTbl(lab_ix).barcd > 0 Then
                    BodyTbl(lab_ix).zentai = 0
                End If
                If BodyTbl(lab_ix).zentai <> 1 Then
                    ' Column from pos: 1, 4 and 7 centre, 2, 5 and 8 right, and anything else
                    ' left. Centring text 120 wide in a frame 200 wide sets pLeft to lab_left + 40
                    ' and intX to 40, which is the offset case 9 uses inside its rotated frame.
                    Select Case BodyTbl(lab_ix).pos
                        Case 1, 4, 7
                            pLeft = lab_left + (lab_width - lngW) / 2
                            intX = (lab_width - lngW) / 2
                        Case 2, 5, 8
                            pLeft = lab_left + lab_width - lngW
                            intX = lab_width - lngW
                        Case Else
                            pLeft = lab_left
                            intX = 0
                    End Select
                    ' Row from pos: 3, 4 and 5 middle, 6, 7 and 8 bottom, and anything else top.
                    ' pos 4 is therefore centred both ways.
                    Select Case BodyTbl(lab_ix).pos
                        Case 3, 4, 5
                            pTop = lab_top + (lab_height - lngH) / 2
                            intY = (lab_height - lngH) / 2
                        Case 6, 7, 8
                            pTop = lab_top + lab_height - lngH
                            intY = lab_height - lngH
                        Case Else
                            pTop = lab_top
                            intY = 0
                    End Select
                Else
                    pLeft = lab_left
                    intX = 0
                    pTop = lab_top
                    intY = 0
                End If
                pWidth = lab_width
                pHeight = lab_height
                ' Stretch ratios. A frame 300 wide holding text 150 wide gives sngRituX = 2, and a
                ' zero measured size falls back to 1 instead of dividing by zero.
                If BodyTbl(lab_ix).zentai = 1 And Not (Len(Trim(strTxt)) = 0) Then
                    If lngW <> 0 Then
                        sngRituX = lab_width / lngW
                    Else
                        sngRituX = 1
                    End If
                    If lngH <> 0 Then
                        sngRituY = lab_height / lngH
                    Else
                        sngRituY = 1
                    End If
                Else
                    sngRituX = 1
                    sngRituY = 1
                End If

                lngKakudo = 0
                lngKageX = 0
                lngKageY = 0
                ' Clamps: the angle to −180 to 180, the shadow offsets to −10 to 10, and the
                ' outline width to 1 to 10, so a stored 0 outline still draws 1 pixel wide.
                If BodyTbl(lab_ix).kakudo < -180 Then
                    lngKakudo = -180
                ElseIf BodyTbl(lab_ix).kakudo > 180 Then
                    lngKakudo = 180
                Else
                    lngKakudo = BodyTbl(lab_ix).kakudo
                End If
                If BodyTbl(lab_ix).kageX < -10 Then
                    lngKageX = -10
                ElseIf BodyTbl(lab_ix).kageX > 10 Then
                    lngKageX = 10
                Else
                    lngKageX = BodyTbl(lab_ix).kageX
                End If
                If BodyTbl(lab_ix).kageY < -10 Then
                    lngKageY = -10
                ElseIf BodyTbl(lab_ix).kageY > 10 Then
                    lngKageY = 10
                Else
                    lngKageY = BodyTbl(lab_ix).kageY
                End If
                If BodyTbl(lab_ix).futi < 1 Then
                    lngFuti = 1
                ElseIf BodyTbl(lab_ix).futi > 10 Then
                    lngFuti = 10
                Else
                    lngFuti = BodyTbl(lab_ix).futi
                End If

                ' Iro and iro1 are Win32 COLORREF values (0x00BBGGRR). FromArgb(255, …) makes the
                ' brushes fully opaque.
                col1 = ColorTranslator.FromWin32(BodyTbl(lab_ix).Iro)
                col2 = ColorTranslator.FromWin32(BodyTbl(lab_ix).iro1)
                brs1 = New SolidBrush(Color.FromArgb(255, col1))
                brs2 = New SolidBrush(Color.FromArgb(255, col2))
                grph.SmoothingMode = SmoothingMode.HighQuality
                grph.CompositingQuality = CompositingQuality.HighQuality
                strPic = CNull(BodyTbl(lab_ix).Pic, "")
                ' Stretching uses a scale transform. Every coordinate is divided by the ratio so
                ' that it maps back to the same place: lab_left 100 with a ratio of 2 is drawn at
                ' 50 and lands at 100. The ResetTransform at the top of the loop clears the scale
                ' before the next item.
                If strPic = "" AndAlso BodyTbl(lab_ix).zentai = 1 Then
                    grph.ScaleTransform(sngRituX, sngRituY, MatrixOrder.Append)
                    pLeft = pLeft / sngRituX
                    pTop = pTop / sngRituY
                    pWidth = pWidth / sngRituX
                    pHeight = pHeight / sngRituY
                    lab_left = lab_left / sngRituX
                    lab_top = lab_top / sngRituY
                    lab_width = lab_width / sngRituX
                    lab_height = lab_height / sngRituY
                    lngW = lngW / sngRituX
                    lngH = lngH / sngRituY
                End If

                ' Text styles, picked by Zokusei. They apply only when there is no picture and no
                ' barcode.
                If strPic = "" And BodyTbl(lab_ix).barcd = 0 Then
                    Select Case BodyTbl(lab_ix).Zokusei
                        ' Filled glyph outlines with a 1-pixel edge in the same colour, which
                        ' looks slightly heavier than plain DrawString.
                        Case 0
                            path0 = New GraphicsPath
                            pen1 = New Pen(Color.FromArgb(255, col1), 1)
                            path0.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft, pTop), StringFormat.GenericDefault)
                            grph.FillPath(brs1, path0)
                            grph.DrawPath(pen1, path0)
                            path0.Dispose()
                        ' Filled in colour 1 with an outline in colour 2 of width futi, tripled
                        ' for print to suit the higher resolution.
                        Case 1
                            path1 = New GraphicsPath
                            path1.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft, pTop), StringFormat.GenericDefault)
                            grph.FillPath(brs1, path1)
                            If Sw_Preview = 0 Then
                                pen1 = New Pen(Color.FromArgb(255, col2), lngFuti)
                            Else
                                pen1 = New Pen(Color.FromArgb(255, col2), lngFuti * 3)
                            End If
                            grph.DrawPath(pen1, path1)
                            path1.Dispose()
                        ' Reversed text: the frame is filled with colour 1 and white text is drawn
                        ' on it.
                        Case 2
                            brs1 = New SolidBrush(Color.FromArgb(255, col1))
                            grph.FillRectangle(brs1, lab_left, lab_top, lab_width, lab_height)
                            brs1 = New SolidBrush(Color.White)
                            grph.DrawString(strTxt, fnt, brs1, pLeft, pTop)
                        ' Horizontal gradient from colour 1 at the text's left edge to colour 2
                        ' one frame width to the right.
                        Case 3
                            lgb3 = New LinearGradientBrush(New Point(pLeft, 0), New Point(pLeft + lab_width, 0), col1, col2)
                            grph.DrawString(strTxt, fnt, lgb3, pLeft, pTop)
                            lgb3.Dispose()
                        ' Vertical gradient from colour 1 at the text's top to colour 2 one frame
                        ' height below it.
                        Case 4
                            lgb4 = New LinearGradientBrush(New Point(0, pTop), New Point(0, pTop + lab_height), col1, col2)
                            grph.DrawString(strTxt, fnt, lgb4, pLeft, pTop)
                            lgb4.Dispose()
                        ' Drop shadow: a black 30% hatch is drawn first at the kageX and kageY
                        ' offset (tripled for print), and the solid text in colour 1 is drawn over
                        ' it.
                        Case 5
                            path5a = New GraphicsPath
                            hs5 = HatchStyle.Percent30
                            hb5 = New HatchBrush(hs5, Color.Black, Color.White)
                            If Sw_Preview = 0 Then
                                path5a.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft + lngKageX, pTop + lngKageY), sf)
                            Else
                                path5a.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft + lngKageX * 3, pTop + lngKageY * 3), sf)
                            End If
                            grph.FillPath(hb5, path5a)
                            path5a.Dispose()
                            path5b = New GraphicsPath
                            path5b.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft, pTop), sf)
                            grph.FillPath(brs1, path5b)
                            path5b.Dispose()
                        ' Colour 1 in a 50% hatch inside a colour 2 outline of width futi.
                        Case 6
                            hs6 = HatchStyle.Percent50
                            hb6 = New HatchBrush(hs6, col1, Color.White)
                            path6 = New GraphicsPath
                            path6.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft, pTop), StringFormat.GenericDefault)
                            grph.FillPath(hb6, path6)
                            If Sw_Preview = 0 Then
                                pen1 = New Pen(Color.FromArgb(255, col2), lngFuti)
                            Else
                                pen1 = New Pen(Color.FromArgb(255, col2), lngFuti * 3)
                            End If
                            grph.DrawPath(pen1, path6)
                        ' Embossed look: colour 1 is drawn 3 pixels down and right, then the text
                        ' in the system light colour is drawn on top. Reversing the order would
                        ' hide the light text.
                        Case 7
                            grph.DrawString(strTxt, fnt, brs1, pLeft + 3, pTop + 3)
                            grph.DrawString(strTxt, fnt, New SolidBrush(SystemColors.ControlLightLight), pLeft, pTop)
                        ' Rotates about the text origin by the clamped angle. ResetTransform also
                        ' drops any stretch scale set above.
                        Case 8
                            grph.TranslateTransform(pLeft, pTop)
                            grph.RotateTransform(lngKakudo)
                            grph.DrawString(strTxt, fnt, brs1, 0, 0)
                            grph.ResetTransform()
                        ' Rotates the whole frame about its top-left corner: colour 1 fill with
                        ' white text at the intX, intY offset inside the frame.
                        Case 9
                            grph.TranslateTransform(lab_left, lab_top)
                            grph.RotateTransform(lngKakudo)
                            brs1 = New SolidBrush(Color.FromArgb(255, col1))
                            grph.FillRectangle(brs1, 0, 0, lab_width, lab_height)
                            brs1 = New SolidBrush(Color.White)
                            grph.DrawString(strTxt, fnt, brs1, intX, intY)
                            grph.ResetTransform()
                        ' Hollow text: white fill with a colour 1 outline of width futi.
                        Case 10
                            path10 = New GraphicsPath
                            path10.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft, pTop), StringFormat.GenericDefault)
                            brs2 = New SolidBrush(Color.FromArgb(255, Color.White))
                            grph.FillPath(brs2, path10)
                            If Sw_Preview = 0 Then
                                pen1 = New Pen(Color.FromArgb(255, col1), lngFuti)
                            Else
                                pen1 = New Pen(Color.FromArgb(255, col1), lngFuti * 3)
                            End If
                            grph.DrawPath(pen1, path10)
                            path10.Dispose()
                        ' A wide white stroke under a narrow colour 1 stroke gives a white halo
                        ' around filled text: 3 and 1 pixels on screen, 12 and 3 for print.
                        Case 11
                            path11 = New GraphicsPath
                            path11.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft, pTop), StringFormat.GenericDefault)
                            grph.FillPath(brs1, path11)
                            If Sw_Preview = 0 Then
                                pen2 = New Pen(Color.White, 3)
                                pen1 = New Pen(Color.FromArgb(255, col1), 1)
                            Else
                                pen2 = New Pen(Color.White, 12)
                                pen1 = New Pen(Color.FromArgb(255, col1), 3)
                            End If
                            grph.DrawPath(pen2, path11)
                            grph.DrawPath(pen1, path11)
                            path11.Dispose()
                        ' Three nested strokes: colour 2 widest, white next, colour 1 narrowest,
                        ' and then a white fill of the glyphs. At intDot 40 on screen with futi 2
                        ' the widths are 40 / 40 + 2 = 3, then 5 and 7, giving rings of colour 2,
                        ' white and colour 1 around white letters.
                        Case 12
                            path12a = New GraphicsPath
                            If Sw_Preview = 0 Then
                                intW1 = intDot / 40 + lngFuti
                            Else
                                intW1 = intDot / 40 + lngFuti * 3
                            End If
                            intW2 = intW1 + lngFuti
                            intW3 = intW2 + lngFuti
                            path12a.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft, pTop), StringFormat.GenericDefault)
                            pen12a = New Pen(Color.FromArgb(255, col2), intW3)
                            grph.DrawPath(pen12a, path12a)
                            pen12b = New Pen(Color.White, intW2)
                            grph.DrawPath(pen12b, path12a)
                            pen12c = New Pen(Color.FromArgb(255, col1), intW1)
                            grph.DrawPath(pen12c, path12a)
                            path12b = New GraphicsPath
                            path12b.AddString(strTxt, New FontFamily(strFont), fontsty, intDot, New Point(pLeft, pTop), StringFormat.GenericDefault)
                            objBrush = New SolidBrush(Color.White)
                            grph.FillPath(objBrush, path12a)
                            path12a.Dispose()
                            path12b.Dispose()
                        ' Any other Zokusei value draws plain text in colour 1.
                        Case Else
                            grph.DrawString(strTxt, fnt, brs1, pLeft, pTop)
                    End Select
                ElseIf strPic = "" And BodyTbl(lab_ix).barcd > 0 Then
                    ' A barcode is drawn with no transform at the frame position, so rotation and
                    ' stretch never apply to it.
                    If BodyTbl(lab_ix).barcd > 0 Then
                        grph.ResetTransform()
                        ' The initial type is replaced below according to barcd and the text
                        ' length.
                        bar = New DotNetBarcode(DotNetBarcode.Types.Jan8)
                        bar.PrintCheckDigitChar = True
                        bar.AddChechDigit = True
                        bar.FontName = "ＭＳ Ｐゴシック"
                        bar.FontSize = 9
                        ' C_Barchar = 0 prints the digits with the bars.
                        If C_Barchar = 0 Then
                            bar.PrintChar = True
                        Else
                            bar.PrintChar = False
                        End If
                        ' Accepted combinations: 1 needs exactly 8 characters (Jan8), 2 exactly 13
                        ' (Jan13), and 3 (Code128) or 4 (QRCode) need 2 to 127.
                        If BodyTbl(lab_ix).barcd = 1 And Len(strTxt) = 8 Then
                            bar.Type = DotNetBarcode.Types.Jan8
                            bar.WriteBar(strTxt, lab_left, lab_top, lab_width, lab_height, grph)
                        ElseIf BodyTbl(lab_ix).barcd = 2 And Len(strTxt) = 13 Then
                            bar.Type = DotNetBarcode.Types.Jan13
                            bar.WriteBar(strTxt, lab_left, lab_top, lab_width, lab_height, grph)
                        ElseIf BodyTbl(lab_ix).barcd = 3 And Len(strTxt) >= 2 And Len(strTxt) <= 127 Then
                            bar.Type = DotNetBarcode.Types.Code128
                            bar.WriteBar(strTxt, lab_left, lab_top, lab_width, lab_height, grph)
                        ElseIf BodyTbl(lab_ix).barcd = 4 And Len(strTxt) >= 2 And Len(strTxt) <= 127 Then
                            bar.Type = DotNetBarcode.Types.QRCode
                            bar.PrintCheckDigitChar = True
                            bar.QRQuitZone = 0
                            bar.WriteBar(strTxt, lab_left, lab_top, lab_width, lab_height, grph)
                        Else
                            ' Exit For ends the whole item loop, so items after a barcode that
                            ' fails these length rules are not drawn, and their frames are not
                            ' outlined.
                            Exit For
                        End If
                        bar = Nothing
                    End If
                ElseIf strPic <> "" AndAlso Dir(strPic, FileAttribute.Normal) <> "" Then
                    ' Only reached when Dir finds the file. A stored path that does not exist
                    ' draws nothing for the item.
                    img = Image.FromFile(strPic)
                    sngRitu1 = lab_height / lab_width
                    sngRitu2 = img.Height / img.Width
                    ' Fits the image inside the frame, keeping its aspect ratio, anchored at the
                    ' top-left corner. A frame of 200 × 100 (ratio 0.5) with a 400 × 400 image
                    ' (ratio 1) takes the second branch: height 100 and width 100 / 1 = 100.
                    If sngRitu1 > sngRitu2 Then
                        lngW = lab_width
                        lngH = lab_width * sngRitu2
                    ElseIf sngRitu2 > 0 Then
                        lngW = lab_height / sngRitu2
                        lngH = lab_height
                    Else
                        ' Used only when the image height is 0. The width is then set to ten times
                        ' the frame height.
                        lngW = lab_height / 0.1
                        lngH = lab_height
                    End If
                    grph.DrawImage(img, lab_left, lab_top, lngW, lngH)
                    img.Dispose()
                End If

                ' Frame outlines are a screen aid and are never printed.
                If Sw_Preview = 0 AndAlso Sw_Waku = 1 Then
                    grph.DrawRectangle(penWaku, lab_left, lab_top, lab_width, lab_height)
                End If
            Next

            ' The trial banner is stroked in black at the top-left of printed pages when the key
            ' did not match.
            If SW_Otameshi = "Yes" And Sw_Preview = 1 Then
                pathTrial = New GraphicsPath
                pen1 = New Pen(Color.Black, 2)
                pathTrial.AddString("=== 試用版 === === 試用版 === === 試用版 ===", New FontFamily("MS UI Gothic"), fontsty, 50, New Point(0, 0), StringFormat.GenericDefault)
                grph.DrawPath(pen1, pathTrial)
                pathTrial.Dispose()
            End If
            Form2_Main.Pic1.Refresh()
            Sw_Init = 1
            bmpWork1.Dispose()
            bmpWork2.Dispose()
            ' Disposes only the Graphics this routine created for the screen. The print surface
            ' belongs to the caller.
            If Sw_Preview = 0 Then grph.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the open card by replacing its body rows and its header row. A path ending in
    ''' \POPDB.MDB, in any case, is refused. The deletes and inserts commit together: if one fails,
    ''' closing the connection rolls them all back and the error is shown.
    ''' </summary>
    Sub Write_rtn()
        ' Today as a number, such as yyyyMMdd read as eight digits, which fits in an Integer.
        Dim lngToday As Long
        Try
            ' CInt of the formatted date gives the numeric form that is stored in 更新日.
            lngToday = CInt(Format(Now, "yyyyMMdd"))
            ' Right(…, 10) takes the separator and the nine characters of POPDB.MDB. The separator
            ' compared is C_PathSep, so on a platform whose separator is / the refused ending is
            ' /POPDB.MDB.
            If UCase(Right(DB_File_Name, 10)) = C_PathSep & "POPDB.MDB" Then
                MsgBox("このファイルには書込み禁止です！(PopDB.Mdb)", MsgBoxStyle.Exclamation, "保存")
                Exit Sub
            End If

            sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
            sqlDb(0).open(0)

            ' One transaction covers both deletes and all inserts. The card is replaced as a
            ' whole, never merged row by row.
            sqlDb(0).BeginTransaction(0)
            strSQL = "DELETE FROM ボディファイル " _
                   & " WHERE ＰＯＰ番号 = " & NOW_POPNo
            sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
            sqlCmd.ExecuteNonQuery()

            ' Rows are inserted in array order with their current ItemNo. Running Sort_Body_Rtn
            ' first saves them renumbered 1 to Body_Max.
            For i = 1 To Body_Max
                strSQL = "INSERT INTO ボディファイル ("
                strSQL &= "ＰＯＰ番号,"
                strSQL &= "項目番号,"
                strSQL &= "テキスト,"
                strSQL &= "属性,"
                strSQL &= "色,"
                strSQL &= "色1,"
                strSQL &= "フォント,"
                strSQL &= "太字,"
                strSQL &= "斜体,"
                strSQL &= "打消,"
                strSQL &= "下線,"
                strSQL &= "枠左,"
                strSQL &= "枠上,"
                strSQL &= "枠幅,"
                strSQL &= "枠高,"
                strSQL &= "位置,"
                strSQL &= "角度,"
                strSQL &= "影横,"
                strSQL &= "影縦,"
                strSQL &= "縁幅,"
                strSQL &= "全体,"
                strSQL &= "画像ファイル,"
                strSQL &= "バーコード"
                strSQL &= ") VALUES ("
                ' Numeric fields are joined in as literals. Zokusei is a string joined without
                ' quotes, so it must hold a number for the SQL to be valid.
                strSQL &= BodyTbl(i).POPNo & ","
                strSQL &= BodyTbl(i).ItemNo & ","
                ' Text, font and picture path are passed as ? parameters. They bind by position,
                ' not by name, so the AddWithValue calls below must keep the same order as the ?
                ' marks.
                strSQL &= "?,"
                ' Zokusei is not quoted, so a non-numeric value would break the statement.
                strSQL &= BodyTbl(i).Zokusei & ","
                strSQL &= BodyTbl(i).Iro & ","
                strSQL &= BodyTbl(i).iro1 & ","
                strSQL &= "?,"
                ' Boolean fields concatenate as True or False, which the SQL reads as literals.
                strSQL &= BodyTbl(i).Futo & ","
                strSQL &= BodyTbl(i).Sya & ","
                strSQL &= BodyTbl(i).Uchi & ","
                strSQL &= BodyTbl(i).Sita & ","
                strSQL &= BodyTbl(i).Left & ","
                strSQL &= BodyTbl(i).Top & ","
                strSQL &= BodyTbl(i).Width & ","
                strSQL &= BodyTbl(i).Height & ","
                strSQL &= BodyTbl(i).pos & ","
                strSQL &= BodyTbl(i).kakudo & ","
                strSQL &= BodyTbl(i).kageX & ","
                strSQL &= BodyTbl(i).kageY & ","
                strSQL &= BodyTbl(i).futi & ","
                strSQL &= BodyTbl(i).zentai & ","
                strSQL &= "?,"
                strSQL &= BodyTbl(i).barcd
                strSQL &= ")"
                sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                ' Blank text is saved as a single space through CNull, while a Nothing font or
                ' picture becomes an empty string through & "".
                sqlCmd.Parameters.AddWithValue("@Txt", CNull(BodyTbl(i).Txt, " "))
                sqlCmd.Parameters.AddWithValue("@Font", BodyTbl(i).Font & "")
                sqlCmd.Parameters.AddWithValue("@Pic", BodyTbl(i).Pic & "")
                sqlCmd.ExecuteNonQuery()
            Next

            ' The header is replaced in the same transaction as the body rows.
            strSQL = "DELETE FROM ヘッダファイル " _
                   & " WHERE ＰＯＰ番号 = " & NOW_POPNo
            sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
            sqlCmd.ExecuteNonQuery()

            ' i is reused as the HeadTbl index, so it must equal the entry of NOW_POPNo or another
            ' card's name and settings are written under this number.
            i = NOW_POPIX
            HeadTbl(i).PaperSize = Sw_Opt1
            HeadTbl(i).PaperTate = Sw_Opt2
            ' A blank printer is saved as one space, and the change is also kept in HeadTbl.
            If HeadTbl(i).Printer = "" Then
                HeadTbl(i).Printer = " "
            End If
            strSQL = "INSERT INTO ヘッダファイル ("
            strSQL &= "ＰＯＰ番号,"
            strSQL &= "POP名,"
            strSQL &= "プリンタ,"
            strSQL &= "用紙サイズ,"
            strSQL &= "縦横,"
            strSQL &= "ホッパー,"
            strSQL &= "倍率,"
            strSQL &= "列数,"
            strSQL &= "行数,"
            strSQL &= "調整横,"
            strSQL &= "調整縦,"
            strSQL &= "作成日,"
            strSQL &= "更新日"
            strSQL &= ") VALUES ("
            strSQL &= HeadTbl(i).POPNo & ","
            strSQL &= "?,"
            strSQL &= "?,"
            strSQL &= HeadTbl(i).PaperSize & ","
            strSQL &= HeadTbl(i).PaperTate & ","
            strSQL &= HeadTbl(i).Hopper & ","
            strSQL &= HeadTbl(i).Ritu & ","
            strSQL &= HeadTbl(i).Col & ","
            strSQL &= HeadTbl(i).Row & ","
            strSQL &= HeadTbl(i).TyoX & ","
            strSQL &= HeadTbl(i).TyoY & ","
            strSQL &= HeadTbl(i).CreateDate & ","
            ' 作成日 is written back unchanged and 更新日 becomes today.
            strSQL &= lngToday
            strSQL &= ")"
            sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
            sqlCmd.Parameters.AddWithValue("@Name", CNull(HeadTbl(i).Name, " "))
            sqlCmd.Parameters.AddWithValue("@Printer", CNull(HeadTbl(i).Printer, " "))
            sqlCmd.ExecuteNonQuery()
            ' Commits only when every statement succeeded.
            sqlDb(0).CommitTransaction(0)

            sqlDb(0).close(0)
        Catch ex As Exception
            sqlDb(0).close(0)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "保存")
        End Try
    End Sub

    ''' <summary>
    ''' Splits BUF into fields ON_text(1) to ON_text(22). ASCII or full-width commas outside double
    ''' quotes end a field, quotes only toggle quoting and are dropped, and leading spaces are
    ''' trimmed. For example, 12,"a,b",x gives 12, then a,b, then x, and the remaining fields come
    ''' out empty.
    ''' </summary>
    Sub Csv_Henkan()
        ' Errors are skipped and the next statement runs, so a failure leaves the fields that were
        ' already filled.
        On Error Resume Next
        ' Blanks indexes 0 to 22 first, but the loop below overwrites 1 to 22, and a field past
        ' the end of BUF becomes an empty string, not a space.
        For i = 0 To 22
            ON_text(i) = " "
        Next
        i = 0
        j = 0
        k = 0
        sw_Inv = 0
        Dim strWork As String
        ' Quote state is declared outside both loops, so an open quote carries over into the
        ' following fields.
        Dim intQuote As Integer = 0
        ' Exactly 22 fields are produced, however many BUF holds. Anything after the 22nd
        ' separator is ignored.
        Do While j < 22
            strWork = ""
            j = j + 1
            i = 0
            sw_Inv = 0
            ' A field reads at most 100 characters. A longer run without a separator continues in
            ' the next field, and past the end of BUF each field spins 100 times on empty Mid
            ' results.
            Do Until sw_Inv = 1 Or i >= 100
                i = i + 1
                k = k + 1
                ' k is the position in BUF and is never reset between fields, so parsing resumes
                ' just after the previous separator.
                If (Mid(BUF, k, 1) = "," Or Mid(BUF, k, 1) = "，") And intQuote = 0 Then
                    sw_Inv = 1
                ElseIf Mid(BUF, k, 1) = """" Then
                    ' A doubled quote, "", toggles off and on again and contributes no character,
                    ' so a"" inside quotes yields just a.
                    If intQuote = 1 Then
                        intQuote = 0
                    Else
                        intQuote = 1
                    End If
                Else
                    strWork = strWork & Mid(BUF, k, 1)
                End If
            Loop
            ' LTrim removes leading spaces only. Trailing spaces inside the field are kept.
            ON_text(j) = LTrim(strWork)
        Loop
    End Sub

    ''' <summary>
    ''' Returns a new bitmap in which the region from (srcLeft, srcTop) up to but not including
    ''' (srcRight, srcBottom) is Gaussian-blurred with standard deviation zone and radius 3 × zone.
    ''' A horizontal pass writes into a temporary copy, and a vertical pass reads that copy and
    ''' writes the result; pixels outside the region keep their source values. src_bmp is locked and
    ''' written back unchanged, and the caller owns the returned bitmap.
    ''' </summary>
    Function GaussianBlurXY(ByVal src_bmp As Bitmap, ByVal zone As Integer, ByVal srcLeft As Integer, ByVal srcTop As Integer, ByVal srcRight As Integer, ByVal srcBottom As Integer) As Bitmap
        Dim intBytes As Integer
        Dim dstBytes() As Byte
        Dim dst_bmp As Bitmap
        Dim dstData As BitmapData
        Dim dstPtr As IntPtr
        Dim dblWeight As Double
        Dim weights() As Double
        ' The kernel reaches 3 × zone pixels on each side. zone must be at least 1, because the
        ' weight formula divides by 2 × zone².
        Dim intRange As Integer = zone * 3
        Dim rect As Rectangle
        Dim pixelSize As Integer
        Dim yEnd As Integer
        Dim imgHeight As Integer
        Dim xStart As Integer = srcLeft
        Dim xEnd As Integer
        Dim yStart As Integer = srcTop
        xEnd = srcRight
        yEnd = srcBottom
        Dim imgWidth As Integer = src_bmp.Width
        imgHeight = src_bmp.Height
        ReDim weights(intRange)
        Dim sumA As Double
        Dim sumB As Double
        Dim sumG As Double
        Dim sumR As Double
        Dim srcBytes() As Byte
        Dim srcData As BitmapData
        Dim srcPtr As IntPtr
        Dim intStride As Integer
        Dim sumWeight As Double
        Dim tmpBytes() As Byte
        Dim tmp_bmp As Bitmap
        Dim tmpData As BitmapData
        Dim tmpPtr As IntPtr
        Dim ix As Integer
        Dim y1 As Integer
        Dim pos1 As Integer
        Dim x1 As Integer
        Dim x2 As Integer
        Dim y2 As Integer
        Dim pos2 As Integer
        Dim x3 As Integer
        Dim y3 As Integer

        ' Weights for distances 0 to intRange. With zone 2: 1 at distance 0, exp(−4 / 8) ≈ 0.61 at
        ' distance 2, and exp(−36 / 8) ≈ 0.011 at distance 6.
        For ix = 0 To intRange
            weights(ix) = Math.Exp(-ix * ix / (2 * zone * zone))
        Next

        ' Both copies start equal to the source, so the parts of tmp and dst outside the region
        ' already hold the original pixels.
        tmp_bmp = New Bitmap(src_bmp)
        dst_bmp = New Bitmap(src_bmp)
        rect = New Rectangle(0, 0, imgWidth, imgHeight)
        ' Locking as Format32bppArgb gives four bytes per pixel in memory order B, G, R, A, which
        ' is why offsets 0 to 3 are read as blue, green, red and alpha.
        srcData = src_bmp.LockBits(rect, ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        srcPtr = srcData.Scan0
        tmpData = tmp_bmp.LockBits(rect, ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        tmpPtr = tmpData.Scan0
        dstData = dst_bmp.LockBits(rect, ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        dstPtr = dstData.Scan0
        intStride = dstData.Stride
        ' Stride divided by width gives 4 bytes per pixel for this format.
        pixelSize = intStride / dstData.Width
        intBytes = intStride * imgHeight
        ReDim dstBytes(intBytes - 1)
        ReDim tmpBytes(intBytes - 1)
        ReDim srcBytes(intBytes - 1)
        Marshal.Copy(dstPtr, dstBytes, 0, intBytes)
        Marshal.Copy(tmpPtr, tmpBytes, 0, intBytes)
        Marshal.Copy(srcPtr, srcBytes, 0, intBytes)

        Try
            ' Horizontal pass. Any exception, such as a region reaching past the image, ends this
            ' pass silently and leaves the remaining rows of tmp as copies of the source.
            For y1 = yStart To yEnd - 1
                For x1 = xStart To xEnd - 1
                    sumWeight = 0
                    sumA = 0
                    sumR = 0
                    sumG = 0
                    sumB = 0
                    ' Neighbours outside columns 0 to xEnd − 1 are skipped, and sumWeight counts
                    ' only the weights used. The average is therefore renormalized near the edges
                    ' instead of fading.
                    For x2 = x1 - intRange To x1 + intRange
                        If x2 < 0 Or x2 >= xEnd Then
                            Continue For
                        End If
                        pos1 = intStride * y1 + x2 * pixelSize
                        dblWeight = weights(Math.Abs(x2 - x1))
                        ' Colour is weighted by alpha and divided by sumA, so transparent pixels
                        ' do not darken it. An opaque red (A 255, R 255) next to a fully
                        ' transparent pixel with equal weight gives alpha 127.5, which rounds to
                        ' 128, and red 255 × 255 / 255 = 255.
                        sumA += srcBytes(pos1 + 3) * dblWeight
                        sumR += srcBytes(pos1 + 2) * dblWeight * srcBytes(pos1 + 3)
                        sumG += srcBytes(pos1 + 1) * dblWeight * srcBytes(pos1 + 3)
                        sumB += srcBytes(pos1 + 0) * dblWeight * srcBytes(pos1 + 3)
                        sumWeight += dblWeight
                    Next
                    pos1 = intStride * y1 + x1 * pixelSize
                    ' If every neighbour is fully transparent the colour is undefined, so the
                    ' pixel is written as transparent black.
                    If sumA > 0 Then
                        tmpBytes(pos1 + 3) = AdjustByte(sumA / sumWeight)
                        tmpBytes(pos1 + 2) = AdjustByte(sumR / sumA)
                        tmpBytes(pos1 + 1) = AdjustByte(sumG / sumA)
                        tmpBytes(pos1 + 0) = AdjustByte(sumB / sumA)
                    Else
                        tmpBytes(pos1 + 3) = 0
                        tmpBytes(pos1 + 2) = 0
                        tmpBytes(pos1 + 1) = 0
                        tmpBytes(pos1 + 0) = 0
                    End If
                Next
            Next
        Catch ex As Exception

        End Try

        Try
            ' Vertical pass over the horizontal result in tmpBytes. Together the two 1-D passes
            ' equal a 2-D Gaussian blur.
            For y2 = yStart To yEnd - 1
                For x3 = xStart To xEnd - 1
                    sumWeight = 0
                    sumA = 0
                    sumR = 0
                    sumG = 0
                    sumB = 0
                    ' Rows outside 0 to yEnd − 1 are skipped, the same renormalizing rule as in
                    ' the horizontal pass.
                    For y3 = y2 - intRange To y2 + intRange
                        If y3 < 0 Or y3 >= yEnd Then
                            Continue For
                        End If
                        pos2 = intStride * y3 + x3 * pixelSize
                        dblWeight = weights(Math.Abs(y3 - y2))
                        sumA += tmpBytes(pos2 + 3) * dblWeight
                        sumR += tmpBytes(pos2 + 2) * dblWeight * tmpBytes(pos2 + 3)
                        sumG += tmpBytes(pos2 + 1) * dblWeight * tmpBytes(pos2 + 3)
                        sumB += tmpBytes(pos2 + 0) * dblWeight * tmpBytes(pos2 + 3)
                        sumWeight += dblWeight
                    Next
                    pos2 = intStride * y2 + x3 * pixelSize
                    If sumA > 0 Then
                        dstBytes(pos2 + 3) = AdjustByte(sumA / sumWeight)
                        dstBytes(pos2 + 2) = AdjustByte(sumR / sumA)
                        dstBytes(pos2 + 1) = AdjustByte(sumG / sumA)
                        dstBytes(pos2 + 0) = AdjustByte(sumB / sumA)
                    Else
                        dstBytes(pos2 + 3) = 0
                        dstBytes(pos2 + 2) = 0
                        dstBytes(pos2 + 1) = 0
                        dstBytes(pos2 + 0) = 0
                    End If
                Next
            Next
        Catch ex As Exception

        End Try

        ' Copies the buffers back before UnlockBits. Only dst carries the result; tmp is disposed
        ' and src gets its own bytes back.
        Marshal.Copy(dstBytes, 0, dstPtr, intBytes)
        Marshal.Copy(tmpBytes, 0, tmpPtr, intBytes)
        Marshal.Copy(srcBytes, 0, srcPtr, intBytes)
        dst_bmp.UnlockBits(dstData)
        tmp_bmp.UnlockBits(tmpData)
        src_bmp.UnlockBits(srcData)
        tmp_bmp.Dispose()
        tmp_bmp = Nothing
        ' The source is not disposed here; the caller keeps ownership of both bitmaps.
        Return dst_bmp
    End Function

    ''' <summary>
    ''' Clamps an integer to the byte range: −3 gives 0, 300 gives 255, and 128 is returned as is.
    ''' </summary>
    Function AdjustByte(ByVal value As Integer) As Byte
        If value < 0 Then
            Return 0
        End If
        If value > 255 Then
            Return 255
        End If
        Return CByte(value)
    End Function

    ''' <summary>
    ''' Clamps first, then CByte rounds to the nearest whole number with halves to even: 254.6 gives
    ''' 255, 127.5 gives 128, and −0.2 gives 0 through the clamp.
    ''' </summary>
    Function AdjustByte(ByVal value As Double) As Byte
        If value < 0 Then
            Return 0
        End If
        If value > 255 Then
            Return 255
        End If
        Return CByte(value)
    End Function
End Module
