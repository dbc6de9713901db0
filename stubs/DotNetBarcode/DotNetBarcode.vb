' Stand-in for the commercial "DotNetBarcode" barcode library, which is not available here.
' It has only the members PopNv calls, and it draws real symbols through ZXing.Net.
Imports System.Collections.Generic
Imports ZXing
Imports ZXing.Common

Public Class DotNetBarcode

    Public Enum Types
        Jan8
        Jan13
        Code128
        QRCode
    End Enum

    Public Sub New(type As Types)
        Me.Type = type
    End Sub

    Public Property Type As Types
    Public Property PrintCheckDigitChar As Boolean = True
    Public Property AddChechDigit As Boolean = True
    Public Property FontName As String = "Arial"
    Public Property FontSize As Single = 9
    Public Property PrintChar As Boolean = True
    Public Property QRQuitZone As Integer = 4

    ' Draws the symbol for text into the rectangle (left, top, width, height) of g.
    Public Sub WriteBar(text As String, left As Single, top As Single, width As Single, height As Single, g As Graphics)
        Dim data As String = text
        Dim caption As String = text
        Dim format As BarcodeFormat
        Dim hints As New Dictionary(Of EncodeHintType, Object)
        hints(EncodeHintType.MARGIN) = 0

        Select Case Type
            Case Types.Jan8, Types.Jan13
                format = If(Type = Types.Jan8, BarcodeFormat.EAN_8, BarcodeFormat.EAN_13)
                Dim n As Integer = If(Type = Types.Jan8, 8, 13)
                ' The last place holds the check digit: compute it from the digits before it.
                If AddChechDigit Then
                    Dim body As String = If(text.Length >= n, text.Substring(0, n - 1), text)
                    data = body & CheckDigit(body)
                End If
                caption = If(PrintCheckDigitChar, data, data.Substring(0, data.Length - 1))
            Case Types.Code128
                format = BarcodeFormat.CODE_128
            Case Else
                format = BarcodeFormat.QR_CODE
                hints(EncodeHintType.MARGIN) = QRQuitZone
                hints(EncodeHintType.CHARACTER_SET) = "UTF-8"
        End Select

        Dim matrix As BitMatrix = New MultiFormatWriter().encode(data, format, 0, 0, hints)

        If format = BarcodeFormat.QR_CODE Then
            ' Keep the symbol square, centred in the rectangle.
            Dim side As Single = Math.Min(width, height)
            Dim x0 As Single = left + (width - side) / 2
            Dim y0 As Single = top + (height - side) / 2
            Dim m As Single = side / matrix.Height
            g.FillRectangle(Brushes.White, x0, y0, side, side)
            For y As Integer = 0 To matrix.Height - 1
                DrawRow(g, matrix, y, x0, y0 + y * m, side / matrix.Width, m)
            Next
            Return
        End If

        g.FillRectangle(Brushes.White, left, top, width, height)
        Dim barHeight As Single = height
        If PrintChar Then
            Using f As New Font(FontName, FontSize), sf As New StringFormat()
                Dim textHeight As Single = f.GetHeight(g)
                barHeight = Math.Max(height - textHeight, 0)
                sf.Alignment = StringAlignment.Center
                g.DrawString(caption, f, Brushes.Black, New RectangleF(left, top + barHeight, width, textHeight), sf)
            End Using
        End If
        DrawRow(g, matrix, 0, left, top, width / matrix.Width, barHeight)
    End Sub

    ' Fills each run of black modules in row y as one rectangle.
    Private Shared Sub DrawRow(g As Graphics, matrix As BitMatrix, y As Integer, x0 As Single, top As Single, moduleWidth As Single, rowHeight As Single)
        Dim x As Integer = 0
        While x < matrix.Width
            If matrix(x, y) Then
                Dim start As Integer = x
                While x < matrix.Width AndAlso matrix(x, y)
                    x += 1
                End While
                g.FillRectangle(Brushes.Black, x0 + start * moduleWidth, top, (x - start) * moduleWidth, rowHeight)
            Else
                x += 1
            End If
        End While
    End Sub

    ' EAN check digit: weights 3 and 1 from the rightmost digit.
    Private Shared Function CheckDigit(digits As String) As String
        Dim sum As Integer = 0
        For i As Integer = 0 To digits.Length - 1
            Dim d As Integer = AscW(digits(digits.Length - 1 - i)) - AscW("0"c)
            If d < 0 OrElse d > 9 Then Throw New ArgumentException("EAN takes digits only: " & digits)
            sum += If(i Mod 2 = 0, 3 * d, d)
        Next
        Return CStr((10 - sum Mod 10) Mod 10)
    End Function

End Class

Namespace System.DotNetBarcode
    ' The name Module_Pop imports (Imports System.DotNetBarcode).
    Public Class DotNetBarcode
        Inherits Global.DotNetBarcode

        Public Sub New(type As Global.DotNetBarcode.Types)
            MyBase.New(type)
        End Sub
    End Class
End Namespace
