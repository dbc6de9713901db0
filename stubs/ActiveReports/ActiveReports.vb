' A plain stand-in for the commercial ActiveReports 3 report engine (DataDynamics),
' with only the members PopNv's Report1_Zu and Form3_Print use. It runs DataInitialize
' and Detail.Format, keeps the rendered page, and prints it with System.Drawing.Printing.
' Sizes and positions are in inches.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace DataDynamics.ActiveReports

    Public Class ActiveReport3
        Inherits Component
        Implements ISupportInitialize

        Private Const Dpi As Single = 200   ' resolution of the rendered page

        Public Event DataInitialize As EventHandler
        Public Property MasterReport As Boolean
        Public Property PrintWidth As Single
        Public ReadOnly Property PageSettings As New PageSettings()
        Public ReadOnly Property Sections As New List(Of Section)()
        Public ReadOnly Property StyleSheet As New List(Of DDCssLib.StyleSheetRule)()
        Public ReadOnly Property Document As Document

        Public Sub New()
            Document = New Document(Me)
        End Sub

        ' Raises DataInitialize, formats the Detail once (single record) and renders one page.
        Public Sub Run()
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            For Each d As Detail In Sections.OfType(Of Detail)()
                d.OnFormat()
            Next
            Document.ClearPages()
            Dim ps As PageSettings = PageSettings
            Dim page As New Bitmap(Math.Max(1, CInt(ps.PaperWidth * Dpi)), Math.Max(1, CInt(ps.PaperHeight * Dpi)))
            page.SetResolution(Dpi, Dpi)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                Dim top As Single = ps.Margins.Top
                For Each s As Section In Sections.Where(Function(x) x.Height > 0)
                    ' Controls are clipped only to the paper width and the section height:
                    ' PrintWidth and the right and bottom margins are not used here, while
                    ' ActiveReports lays the report out within PrintWidth inside the margins.
                    Dim area As New RectangleF(0, top, ps.PaperWidth, s.Height)
                    For Each c As ARControl In s.Controls
                        Dim box As New RectangleF(ps.Margins.Left + c.Left, top + c.Top, c.Width, c.Height)
                        Dim clip As RectangleF = RectangleF.Intersect(area, box)
                        If clip.Width > 0 AndAlso clip.Height > 0 Then
                            g.SetClip(ToPixels(clip))
                            c.Render(g, ToPixels(box))
                            g.ResetClip()
                        End If
                    Next
                    top += s.Height
                Next
            End Using
            Document.Pages.Add(page)
        End Sub

        Private Shared Function ToPixels(r As RectangleF) As RectangleF
            Return New RectangleF(r.X * Dpi, r.Y * Dpi, r.Width * Dpi, r.Height * Dpi)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Document.ClearPages()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Document
        Private ReadOnly owner As ActiveReport3

        Public ReadOnly Property Printer As New PrinterSettings()   ' the default printer
        Public ReadOnly Property Pages As New List(Of Image)()

        Friend Sub New(report As ActiveReport3)
            owner = report
        End Sub

        Friend Sub ClearPages()
            For Each p As Image In Pages
                p.Dispose()
            Next
            Pages.Clear()
        End Sub

        ' Prints every page on the default printer, each scaled over the whole sheet, without a dialog.
        Public Sub Print()
            If Pages.Count = 0 Then Return
            Dim w As Integer = CInt(owner.PageSettings.PaperWidth * 100)
            Dim h As Integer = CInt(owner.PageSettings.PaperHeight * 100)
            Using pd As New PrintDocument()
                pd.PrinterSettings = Printer
                pd.PrintController = New StandardPrintController()
                pd.DefaultPageSettings = New System.Drawing.Printing.PageSettings(Printer) With {
                    .Landscape = w > h,
                    .PaperSize = PaperFor(w, h),
                    .Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)}
                Dim index As Integer = 0
                AddHandler pd.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim b As Rectangle = e.PageBounds
                        ' Mono reports PageBounds unrotated when printing landscape.
                        If e.PageSettings.Landscape AndAlso b.Width < b.Height Then b = New Rectangle(b.X, b.Y, b.Height, b.Width)
                        e.Graphics.DrawImage(Pages(index), b)
                        index += 1
                        e.HasMorePages = index < Pages.Count
                    End Sub
                pd.Print()
            End Using
        End Sub

        ' The printer's paper within 5/100 inch of w x h (either orientation), else a custom size.
        Private Function PaperFor(w As Integer, h As Integer) As PaperSize
            For Each p As PaperSize In Printer.PaperSizes
                If (Math.Abs(p.Width - w) <= 5 AndAlso Math.Abs(p.Height - h) <= 5) OrElse
                   (Math.Abs(p.Width - h) <= 5 AndAlso Math.Abs(p.Height - w) <= 5) Then Return p
            Next
            Return New PaperSize("Custom", Math.Min(w, h), Math.Max(w, h))
        End Function
    End Class

    Public Class PageSettings
        Public ReadOnly Property Margins As New Margins()
        Public Property PaperWidth As Single
        Public Property PaperHeight As Single
    End Class

    Public Class Margins
        Public Property Top As Single
        Public Property Bottom As Single
        Public Property Left As Single
        Public Property Right As Single
    End Class

    Public MustInherit Class Section
        Public Property Name As String
        Public Property Height As Single
        Public ReadOnly Property Controls As New List(Of ARControl)()
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section

        Public Event Format As EventHandler
        Public Property ColumnSpacing As Single

        Friend Sub OnFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public MustInherit Class ARControl
        Implements ISupportInitialize

        Public Property Name As String
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public ReadOnly Property Border As New Border()

        ' Draws the control into its box (page pixels); the caller has clipped to it.
        Friend MustOverride Sub Render(g As Graphics, box As RectangleF)

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Picture
        Inherits ARControl

        Public Property Image As Image
        Public Property ImageData As IO.Stream
        Public Property LineWeight As Single
        Public Property PictureAlignment As PictureAlignment

        ' The image at its own physical size (pixels / its resolution), anchored top-left.
        Friend Overrides Sub Render(g As Graphics, box As RectangleF)
            If Image Is Nothing Then Return
            Dim sx As Single = Image.HorizontalResolution / g.DpiX   ' image pixels per page pixel
            Dim sy As Single = Image.VerticalResolution / g.DpiY
            Dim w As Single = Math.Min(box.Width, Image.Width / sx)
            Dim h As Single = Math.Min(box.Height, Image.Height / sy)
            g.DrawImage(Image, New RectangleF(box.X, box.Y, w, h), New RectangleF(0, 0, w * sx, h * sy), GraphicsUnit.Pixel)
        End Sub
    End Class

    Public Class TextBox
        Inherits ARControl

        Public Property DataField As String
        Public Property Style As String
        Public Property SummaryGroup As String
        Public Property SummaryRunning As SummaryRunning
        Public Property Text As String

        ''' <summary>
        ''' Text is always drawn in black 10-point sans serif, and Style, DataField and Border are
        ''' not used, whereas an ActiveReports TextBox takes its font from its style, fills its text
        ''' from the bound DataField and draws its border.
        ''' </summary>
        Friend Overrides Sub Render(g As Graphics, box As RectangleF)
            Using f As New Font(FontFamily.GenericSansSerif, 10)
                g.DrawString(Text, f, Brushes.Black, box)
            End Using
        End Sub
    End Class

    Public Class Border
        Public Property TopColor As Color
        Public Property TopStyle As BorderLineStyle
        Public Property BottomColor As Color
        Public Property BottomStyle As BorderLineStyle
        Public Property LeftColor As Color
        Public Property LeftStyle As BorderLineStyle
        Public Property RightColor As Color
        Public Property RightStyle As BorderLineStyle
    End Class

    Public Enum BorderLineStyle
        None
    End Enum

    Public Enum PictureAlignment
        TopLeft
    End Enum

    Public Enum SummaryRunning
        Group
    End Enum

End Namespace

Namespace DDCssLib

    ' A style rule; the stand-in keeps no styles.
    Public Class StyleSheetRule
        ''' <summary>
        ''' The arguments are dropped, so no named style reaches any TextBox; ActiveReports adds
        ''' such a rule to the report's style sheet.
        ''' </summary>
        Public Sub New(text As String, name As String, Optional basedOn As String = Nothing)
        End Sub
    End Class

End Namespace
