Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports System.Web.Mail
Imports System.EventArgs
Imports System.Windows.Forms
Imports System.Security.Cryptography


Partial Public Class CMainImplements
    ''' <summary>
    ''' Stateless shared helpers for IDs, text measuring and fonts. Nothing here keeps state between
    ''' calls.
    ''' </summary>
    Protected Friend Class CCommonImplements


        ''' <summary>
        ''' Returns a new GUID as 32 uppercase hexadecimal characters, with no hyphens and no
        ''' braces. Each call gives a different value.
        ''' </summary>
        Protected Friend Shared Function FGUIDGenerate() As String
            '
            ' Get GUID and return it as a string
            '
            Dim OStrResult As String

            '
            ' get guid string
            '
            OStrResult = UCase(System.Guid.NewGuid.ToString)

            '
            ' replace '-'
            '
            OStrResult = Replace(OStrResult, "-", "")


            '
            ' replace '{' and '}'
            '
            OStrResult = Replace(OStrResult, "{", "")
            OStrResult = Replace(OStrResult, "}", "")

            Return OStrResult
        End Function

        '**********************************************************************
        ' Purpose: To measure size of a required string depending its font
        ' Inputs:  InOStringTomeasure, InOFontOfTheString
        ' Outputs: size if string
        '**********************************************************************
        Protected Friend Shared Function FStringWidthAndHeightMeasure( _
         ByVal InOStringTomeasure As String, _
         ByVal InOFontOfTheString As System.Drawing.Font) As System.Drawing.SizeF
            Dim OObjBitmap As Bitmap
            Dim OObjGraphics As Graphics
            Dim OObjSizeOfTheString As SizeF

            '
            ' create bitmap
            '
            OObjBitmap = New Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

            '
            ' create graphics
            '
            OObjGraphics = Graphics.FromImage(OObjBitmap)

            '
            ' proceed required string
            '
            ' The caller's font is only read here and never disposed. The caller keeps ownership
            ' of it.
            OObjSizeOfTheString = OObjGraphics.MeasureString(InOStringTomeasure, InOFontOfTheString)

            '
            ' release the object
            '
            OObjGraphics.Dispose()

            '
            ' release the object
            '
            OObjBitmap.Dispose()

            ' Adds a fixed 14 pixels to the measured width and leaves the height unchanged. For
            ' example, text measured at 60 wide returns 74.
            OObjSizeOfTheString.Width = OObjSizeOfTheString.Width + 14

            '
            ' result
            '
            Return OObjSizeOfTheString
        End Function


        '****************************************************************************************************
        ' Purpose: To create a modified font (bold from non bold)
        ' Inputs:  InOFontToProceed
        ' Outputs:
        '*****************************************************************************************************
        Protected Friend Shared Function FFontToBold(ByVal InOFontToProceed As System.Drawing.Font) As System.Drawing.Font
            Dim OObjFont As Font

            ' Builds a new bold font from the given one and leaves the source font unchanged. The
            ' caller owns the returned font and should dispose it.
            OObjFont = New Font(InOFontToProceed, FontStyle.Bold)

            Return OObjFont
        End Function
    End Class
End Class
