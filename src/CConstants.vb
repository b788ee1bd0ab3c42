' Holds the program's shared settings: default interface colors, sizes and paddings, image keys, a
' delimiter and number format for building keys, a storage file name and two fixed type
' signatures. Each value is a Public Shared field, not a Const, so code that assigns one changes
' it for every later reader in the process. Other classes read these values by full path:
' CObjectBase and the titled page's content panel take their back color from here, and the
' design-time record builds its sort key from the delimiter and the format.
Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports System.Web.Mail
Imports System.EventArgs
Imports System.Windows.Forms
Imports System.Security.Cryptography


Partial Public Class CMainImplements
    Partial Protected Friend Class CGenofond
        Protected Friend Class CConstants
            Protected Friend Class CInterface
                Protected Friend Class CColors
                    '
                    ' interface default colors
                    '
                    Public Shared COColorInterfaceElementCommonForeColor As Color = Color.Black
                    Public Shared COColorInterfaceElementCommonForeColorInverted As Color = Color.White
                    Public Shared COColorInterfaceElementCommonBackColor As Color = Color.White
                    Public Shared COColorSplitter As Color = Color.LightSteelBlue
                    Public Shared COColorInterfaceElementLabelToShowBackColorGreen As Color = Color.RoyalBlue
                    Public Shared COColorInterfaceElementLabelToShowBackColorBlue As Color = Color.LightSteelBlue
                End Class

                Protected Friend Class SizesAndMargins
                    '
                    ' Width, Height, padding, margin
                    '
                    Public Shared COIntHeightTBStandart24 As Integer = 24
                    Public Shared COIntPaddingStandart As Integer = 5

                    Public Shared COIntSplitterWidth As Integer = 7
                    Public Shared COIntSplitterDistance As Integer = 277

                    Public Shared COIntButton32X32WIDTH As Integer = 32
                    Public Shared COIntButton24X24WIDTH As Integer = 24

                    Public Shared COIntTreeViewItemHeight24 As Integer = 26
                    Public Shared COIntTreeViewItemHeight32 As Integer = 33

                    Public Shared COIntLabelStandartPercentageWidth As Integer = 17
                End Class

                ''' <summary>
                ''' These keys equal keys that CImageListImageList24X24 adds to its list, so
                ''' renaming one side without the other leaves a key that finds no image there.
                ''' </summary>
                Protected Friend Class Images
                    '
                    ' Images id
                    '
                    Public Shared OstrIconIDDesignTimeProjectNotSelected As String = "_3401"
                    Public Shared OstrIconIDDesignTimeProjectSelected As String = "_3402"

                    Public Shared OstrIconIDDesignTimeClasifikatorNotSelected As String = "_3901"
                    Public Shared OstrIconIDDesignTimeClasifikatorSelected As String = "_3902"
                End Class
            End Class

            Protected Friend Class CForInternalUse
                Public Shared CoStrDelimiterLevel001 As String = "<*>"
                ''' <summary>
                ''' Pads Porednost to seven digits, so 42 becomes 0000042; numbers up to 9999999
                ''' then sort as text in numeric order, and longer ones print in full.
                ''' </summary>
                Public Shared CoStrFormatPorednost As String = "0000000"
                Public Shared CoStrStorageFileNameForDesignTimeStorage As String = "StorageFileForDesignTimeStorage.txt"
            End Class

            Protected Friend Class CDesignTypesSignatures
                ''' <summary>
                ''' Both signatures are 32-character uppercase hex strings, the same shape
                ''' FGUIDGenerate returns.
                ''' </summary>
                Public Shared A01StrProject As String = "776C8766BFEB46B2B95F6DD90BE2FAC5"
                Public Shared A02StrClasificator As String = "4FC1BD0BC655402B85A8EEE35AE9D3CB"
            End Class
        End Class
    End Class
End Class
