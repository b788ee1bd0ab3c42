' Declares a page type that extends CInterfaceElementBase without new members, so a page behaves
' like CObjectBase: it docks to fill its parent with the common back color.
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
        Partial Protected Friend Class CInterfaceelements
            Protected Friend Class CInterfaceElementBasePage
                Inherits CInterfaceElementBase

            End Class
        End Class
    End Class
End Class
