''' <summary>
''' Page settings, and printing through Form3_Print and Report1_Zu.
''' </summary>
Public Class PageTests
    <Fact>
    Public Sub Paper_orientation_and_scale_go_into_the_card()
        Dim main As Form2_Main = OpenWithNext(CopySample("page.mdb"))
        Assert.Equal(Prn_Max, main.Cbo_Paper.Items.Count)
        Assert.StartsWith("A4 8.26 x 11.69", main.Cbo_Paper.Items(8).ToString())
        Assert.Equal(8, main.Cbo_Paper.SelectedIndex)
        main.Cbo_Paper.SelectedIndex = 7
        main.Opt2_1.Checked = True
        ' Fires the scroll bar's OnScroll with an EndScroll at 150, and the next check expects
        ' Sw_Opt1, Sw_Opt2 and Sw_Bairitu to hold paper 7, orientation 1 and scale 150.
        Raise(main.Vsc_Bairitu, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, 150))
        Assert.Equal({7, 1, 150}, {Sw_Opt1, Sw_Opt2, Sw_Bairitu})
        Redraw(main)
        ' After a redraw the picture box stays C_LA_X by C_LA_Y whatever paper, orientation and
        ' scale are chosen.
        Assert.Equal(New Size(C_LA_X, C_LA_Y), main.Pic1.Size)
        main.Menu_Hozon.PerformClick()
        ' Saving writes the three values into the header table's first row. Each is read back
        ' through CLng, so the check does not depend on the column types.
        Dim t As DataTable = Query(DB_File_Name, "SELECT 用紙サイズ, 縦横, 倍率 FROM ヘッダファイル")
        Assert.Equal({7L, 1L, 150L}, t.Rows(0).ItemArray.Select(Function(x) CLng(x)).ToArray())
    End Sub

    <Fact>
    Public Sub Print_waits_for_the_paper_sizes_and_shows_the_card_on_its_paper()
        Dim main As Form2_Main = OpenWithNext(CopySample("print.mdb"))
        ' With Sw_Printer at 0 the print menu only arms Timer_Print and opens no print window.
        ' Once it is 1, one tick stops the timer and opens exactly one Form3_Print.
        Sw_Printer = 0
        main.Menu_Insatu1.PerformClick()
        Assert.True(main.Timer_Print.Enabled)
        Assert.Empty(Application.OpenForms.OfType(Of Form3_Print)())
        Sw_Printer = 1
        Raise(main.Timer_Print, "OnTick", EventArgs.Empty)
        Assert.False(main.Timer_Print.Enabled)
        Dim print As Form3_Print = Application.OpenForms.OfType(Of Form3_Print)().Single()
        Dim page As Bitmap = CType(print.Pic_Page.Image, Bitmap)
        ' A4 upright at the report's 200 dpi; the card fills the paper and the trial banner crosses its top.
        Assert.Equal(New Size(1652, 2338), page.Size)
        Assert.True(Pixels(page, New Rectangle(100, 100, 1400, 450), Color.Red) > 100000)
        Assert.True(Inked(page, New Rectangle(0, 0, page.Width, 60)) > 2000)
        ' Closing the window frees the report's drawing canvas too.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' Both fields are private instance fields, so they are read by reflection with NonPublic
        ' and Instance.
        Dim report As Object = GetType(Form3_Print).GetField("rpt", flags).GetValue(print)
        Dim canvas As Bitmap = CType(GetType(Report1_Zu).GetField("bmp_prt", flags).GetValue(report), Bitmap)
        print.Close()
        ' A disposed System.Drawing Bitmap throws ArgumentException on Width, so this shows that
        ' Close disposed bmp_prt.
        Assert.Throws(Of ArgumentException)(Function() canvas.Width)
        Assert.Equal(0, Sw_Preview)

        main.Opt2_1.Checked = True
        main.Menu_Insatu.PerformClick()
        print = Application.OpenForms.OfType(Of Form3_Print)().Single()
        ' Checking Opt2_1 turns the page on its side: the same 200 dpi A4 page comes out 2338 by
        ' 1652, width and height swapped.
        Assert.Equal(New Size(2338, 1652), print.Pic_Page.Image.Size)
        print.Close()
    End Sub
End Class
