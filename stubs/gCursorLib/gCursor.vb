' Stand-in for the third-party drag-cursor component gCursorLib (gCursor, TextShadower), used by
' frmexam when a DT2/DT3 answer label is dragged. MakeCursor draws gText in its box (box and border
' colours, text colour, font, wrapping, a text shadow at the shadower's offset) and makes a cursor of
' it with the hotspot at gHotSpot; gEffect Copy adds a small copy mark. The cursor is built from a .cur
' image written in memory, the way that works under Mono (Mono takes Bitmap.GetHicon's handle for an X
' cursor and fails). X11 cursors under Mono have two colours, so each pixel becomes black or white
' by its lightness.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Forms

Namespace gCursorLib
    Public Class gCursor
        Inherits Component

        Public Enum eEffect
            None
            Copy
        End Enum
        Public Enum eTextAutoFit
            None
            Stretch
        End Enum
        Public Enum eType
            Label
            Image
        End Enum
        Public Enum eTextFade
            None
        End Enum
        Public Enum eScrolling
            None
        End Enum

        Private madeCursor As Cursor
        Private effect As eEffect
        Private withEffect As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property gBlackBitBack As Boolean
        Public Property gBoxShadow As Boolean
        Public Property gCursorImage As Bitmap
        Public Property gFont As Font = New Font("Arial", 10.0!, FontStyle.Bold)
        Public Property gHotSpot As ContentAlignment
        Public Property gIBTransp As Integer
        Public Property gImage As Bitmap
        Public Property gImageBorderColor As Color
        Public Property gImageBox As Size
        Public Property gImageBoxColor As Color
        Public Property gITransp As Integer
        Public Property gScrolling As eScrolling
        Public Property gShowImageBox As Boolean
        Public Property gShowTextBox As Boolean
        Public Property gTBTransp As Integer
        Public Property gText As String = ""
        Public Property gTextAlignment As ContentAlignment
        Public Property gTextAutoFit As eTextAutoFit
        Public Property gTextBorderColor As Color
        Public Property gTextBox As Size = New Size(100, 30)
        Public Property gTextBoxColor As Color
        Public Property gTextColor As Color
        Public Property gTextFade As eTextFade
        Public Property gTextMultiline As Boolean
        Public Property gTextShadow As Boolean
        Public Property gTextShadowColor As Color
        Public Property gTextShadower As TextShadower
        Public Property gTTransp As Integer
        Public Property gType As eType

        Public Property gEffect As eEffect
            Get
                Return effect
            End Get
            Set(ByVal value As eEffect)
                ' GiveFeedback sets this on every mouse move: only a change rebuilds a made cursor.
                If value = effect Then Return
                effect = value
                If madeCursor IsNot Nothing AndAlso withEffect Then MakeCursor(True)
            End Set
        End Property

        Public ReadOnly Property gCursor As Cursor
            Get
                If madeCursor Is Nothing Then Return Cursors.Default
                Return madeCursor
            End Get
        End Property

        Public Sub MakeCursor(Optional ByVal addEffect As Boolean = True)
            withEffect = addEffect
            ' Mono reads a .cur correctly only when its rows fill whole 32-bit words, so the
            ' width is padded with transparent pixels.
            Dim w As Integer = ((gTextBox.Width + 31) \ 32) * 32
            Dim h As Integer = gTextBox.Height
            Dim col, row As Integer
            Using bmp As New Bitmap(w, h, PixelFormat.Format32bppArgb), g As Graphics = Graphics.FromImage(bmp), sf As New StringFormat()
                Dim box As New Rectangle(0, 0, gTextBox.Width - 1, h - 1)
                If gShowTextBox Then
                    Using b As New SolidBrush(gTextBoxColor), p As New Pen(gTextBorderColor)
                        g.FillRectangle(b, box)
                        g.DrawRectangle(p, box)
                    End Using
                End If
                Place(gTextAlignment, col, row)
                sf.Alignment = CType(col, StringAlignment)
                sf.LineAlignment = CType(row, StringAlignment)
                If Not gTextMultiline Then sf.FormatFlags = StringFormatFlags.NoWrap
                Dim area As New RectangleF(2, 2, box.Width - 3, box.Height - 3)
                If gTextShadow Then
                    Using b As New SolidBrush(gTextShadowColor)
                        g.DrawString(gText, gFont, b, New RectangleF(area.X + gTextShadower.Offset.X, area.Y + gTextShadower.Offset.Y, area.Width, area.Height), sf)
                    End Using
                End If
                Using b As New SolidBrush(gTextColor)
                    g.DrawString(gText, gFont, b, area, sf)
                End Using
                If addEffect AndAlso effect = eEffect.Copy Then
                    ' A plus in a small square at the bottom right, as the usual copy cursor has.
                    Dim m As New Rectangle(box.Right - 10, box.Bottom - 10, 10, 10)
                    g.FillRectangle(Brushes.White, m)
                    g.DrawRectangle(Pens.Black, m)
                    g.DrawLine(Pens.Black, m.X + 2, m.Y + 5, m.Right - 2, m.Y + 5)
                    g.DrawLine(Pens.Black, m.X + 5, m.Y + 2, m.X + 5, m.Bottom - 2)
                End If
                Place(gHotSpot, col, row)
                Using ms As MemoryStream = CursorFile(bmp, col * box.Width \ 2, row * box.Height \ 2)
                    madeCursor = New Cursor(ms)
                End Using
            End Using
        End Sub

        ' Column and row of a ContentAlignment as 0 (left/top), 1 (centre/middle) or 2 (right/bottom).
        Private Shared Sub Place(ByVal a As ContentAlignment, ByRef col As Integer, ByRef row As Integer)
            col = If((a And &H111) <> 0, 0, If((a And &H222) <> 0, 1, 2))
            row = If((a And &H7) <> 0, 0, If((a And &H70) <> 0, 1, 2))
        End Sub

        ' A one-image .cur file: 32-bit pixels, black or white by lightness, then the transparency mask.
        Private Shared Function CursorFile(ByVal bmp As Bitmap, ByVal hotX As Integer, ByVal hotY As Integer) As MemoryStream
            Dim ms As New MemoryStream()
            Dim wr As New BinaryWriter(ms)
            Dim maskStride As Integer = ((bmp.Width + 31) \ 32) * 4
            wr.Write(CShort(0)) : wr.Write(CShort(2)) : wr.Write(CShort(1))
            wr.Write(CByte(bmp.Width Mod 256)) : wr.Write(CByte(bmp.Height Mod 256)) : wr.Write(CShort(0))
            wr.Write(CShort(hotX)) : wr.Write(CShort(hotY))
            wr.Write(40 + (bmp.Width * 4 + maskStride) * bmp.Height) : wr.Write(22)
            wr.Write(40) : wr.Write(bmp.Width) : wr.Write(bmp.Height * 2) : wr.Write(CShort(1)) : wr.Write(CShort(32))
            wr.Write(New Byte(23) {})
            Dim mask(maskStride * bmp.Height - 1) As Byte
            For y As Integer = bmp.Height - 1 To 0 Step -1
                For x As Integer = 0 To bmp.Width - 1
                    Dim c As Color = bmp.GetPixel(x, y)
                    If c.A < 128 Then
                        wr.Write(0)
                        Dim i As Integer = (bmp.Height - 1 - y) * maskStride + x \ 8
                        mask(i) = mask(i) Or CByte(&H80 >> (x Mod 8))
                    ElseIf c.R * 299 + c.G * 587 + c.B * 114 >= 128000 Then
                        wr.Write(Color.White.ToArgb())
                    Else
                        wr.Write(Color.Black.ToArgb())
                    End If
                Next
            Next
            wr.Write(mask)
            ms.Position = 0
            Return ms
        End Function
    End Class

    Public Class TextShadower
        Public Property Alignment As ContentAlignment
        Public Property Blur As Single
        Public Property Font As Font
        Public Property Offset As PointF
        Public Property Padding As Padding
        Public Property ShadowColor As Color
        Public Property ShadowTransp As Integer
        Public Property Text As String
        Public Property TextColor As Color

        Public Sub OffsetXY(ByVal ptXY As Single)
            Offset = New PointF(ptXY, ptXY)
        End Sub
    End Class
End Namespace
