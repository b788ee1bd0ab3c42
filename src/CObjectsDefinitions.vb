' Defines the design-time record kept for each object, holding its type ID, ID, owner ID,
' Porednost number, caption and content, plus a check on a tree node's type. Records are tied to
' tree nodes only through the string in the node's Tag, which FIsNOdeOfCertainType uses as a key
' into the session's design-time table. FGetPorednostPlusID turns a record into a text key that
' orders by Porednost first.
Imports System.Text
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
        Public Class CObjectsDefinitions
            Public Class CDesignTime
                ''' <summary>
                ''' There is no parameterless constructor, so each record is created with all six
                ''' values at once; the fields stay public and can be changed afterwards.
                ''' </summary>
                Public Class CObjectDesighTimeAbstractionBase
                    '
                    ' when it's an object from DB
                    '
                    '
                    ' Primary key
                    '
                    Public A01StrIDType As String
                    Public A02StrID As String
                    Public A03StrIDOwner As String
                    Public A04LongPorednost As Long = 0
                    Public A05StrCaption As String
                    Public A06StrContent As String


                    '
                    ' Constructor
                    '
                    Sub New(ByVal InOA01StrIDType As String, ByVal InOA02StrID As String, ByVal InOA03StrIDOwner As String, ByVal InOA04LongPorednost As Long, ByVal InOA05StrCaption As String, ByVal InOA06StrContent As String)
                        With Me
                            .A01StrIDType = InOA01StrIDType
                            .A02StrID = InOA02StrID
                            .A03StrIDOwner = InOA03StrIDOwner
                            .A04LongPorednost = InOA04LongPorednost
                            .A05StrCaption = InOA05StrCaption
                            .A06StrContent = InOA06StrContent
                        End With
                    End Sub

                    ''' <summary>
                    ''' Joins the seven-digit Porednost, the shared delimiter and the ID: Porednost
                    ''' 42 with ID ABC gives 0000042&lt;*&gt;ABC. Because of the padding, two such
                    ''' keys compare as text by Porednost first and by ID only on a tie.
                    ''' </summary>
                    Public Function FGetPorednostPlusID() As String
                        Dim OStrBuilder As New System.Text.StringBuilder

                        With OStrBuilder
                            '
                            ' one
                            '
                            .Append(Format(Me.A04LongPorednost, CMainImplements.CGenofond.CConstants.CForInternalUse.CoStrFormatPorednost))

                            '
                            ' two
                            '
                            .Append(CMainImplements.CGenofond.CConstants.CForInternalUse.CoStrDelimiterLevel001)

                            '
                            ' three
                            '
                            .Append(Me.A02StrID)
                        End With

                        Return OStrBuilder.ToString
                    End Function

                    Public Function FGetCaption() As String
                        Return Me.A05StrCaption
                    End Function
                End Class

                Public Class CImplements
                    ''' <summary>
                    ''' Looks up the record stored under the node's Tag and compares its type ID to
                    ''' the given one as strings. If the lookup yields Nothing, reading the type ID
                    ''' throws, so each node passed here needs a Tag that names a stored record.
                    ''' </summary>
                    Public Shared Function FIsNOdeOfCertainType(ByVal InOTreeNode As System.Windows.Forms.TreeNode, ByVal InOStrTypeID As String) As Boolean
                        '
                        ' Collection misjing ID
                        '
                        Dim OObjObjectDesighTimeAbstractionBase As CObjectDesighTimeAbstractionBase = Nothing

                        '
                        ' Search for collection element
                        '
                        OObjObjectDesighTimeAbstractionBase = CMainImplements.CGenofond.CSessionInfo.CDesignTime.CHashtableObjectsAtDesignTimeAll.FGetByKey(CStr(InOTreeNode.Tag))

                        '
                        ' search for ID Type
                        '
                        If OObjObjectDesighTimeAbstractionBase.A01StrIDType = InOStrTypeID Then
                            Return True
                        Else
                            Return False
                        End If
                    End Function
                End Class
            End Class
        End Class
    End Class
End Class
