' Declares an interface element type that adds nothing to CObjectBase, so each instance just fills
' its parent and takes the common back color set in that constructor.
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
            Protected Friend Class CInterfaceElementBase
                Inherits CObjectBase

            End Class
        End Class
    End Class
End Class
