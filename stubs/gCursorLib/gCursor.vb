' Stand-in for the third-party drag-cursor component gCursorLib (gCursor, TextShadower), used by
' frmexam when a DT2/DT3 answer label is dragged.
Imports System.ComponentModel
Imports System.Drawing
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

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property gBlackBitBack As Boolean
        Public Property gBoxShadow As Boolean
        Public Property gCursorImage As Bitmap
        Public Property gEffect As eEffect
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
        Public Property gTextBox As Size
        Public Property gTextBoxColor As Color
        Public Property gTextColor As Color
        Public Property gTextFade As eTextFade
        Public Property gTextMultiline As Boolean
        Public Property gTextShadow As Boolean
        Public Property gTextShadowColor As Color
        Public Property gTextShadower As TextShadower
        Public Property gTTransp As Integer
        Public Property gType As eType
        Public ReadOnly Property gCursor As Cursor = Cursors.Default

        Public Sub MakeCursor(Optional ByVal addEffect As Boolean = True)
        End Sub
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
