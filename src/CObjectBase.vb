' Base user control for the program's objects. On creation it fills its parent and paints with the
' common back color, keeping that color in a field subclasses can read. The message hooks pass
' straight to the base.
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
        Protected Friend Class CObjectBase
            Inherits System.Windows.Forms.UserControl

            '
            ' Object's default background color 
            '
            Protected Friend OCObjectBaseColorBackColor As Color

            Public Sub New()
                MyBase.New()
                ' The color is copied at construction, so later assignments to the shared color
                ' leave existing objects unchanged.
                Me.OCObjectBaseColorBackColor = CMainImplements.CGenofond.CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                Me.Dock = DockStyle.Fill
                Me.BackColor = Me.OCObjectBaseColorBackColor
            End Sub

            ''' <summary>
            ''' Declared without Overrides, so it shadows the base method; a call through a Control
            ''' or UserControl reference skips it.
            ''' </summary>
            Public Function PreProcessControlMessage(ByRef msg As System.Windows.Forms.Message) As System.Windows.Forms.PreProcessControlState

                '
                ' Chages process in order to chage the pre process order
                '
                Return MyBase.PreProcessControlMessage(msg)

            End Function

            Public Overrides Function PreProcessMessage(ByRef msg As System.Windows.Forms.Message) As Boolean
                Return MyBase.PreProcessMessage(msg)
            End Function

            Private Sub CObjectBase_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseCaptureChanged

            End Sub
        End Class
    End Class
End Class
