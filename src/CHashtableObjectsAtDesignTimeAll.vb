' Keeps one register of design-time objects, shared by the whole program and keyed by each
' object's A02StrID. FADD stores an object only when its ID is not yet a key and otherwise shows a
' message box. FRemove drops the entry for the object's ID and shows a message when that ID is
' absent. The table is Shared, so every caller reads and writes the same register, and the first
' object stored under an ID stays until it is removed.
Imports BENEFIT.CMainImplements.CGenofond.CObjectsDefinitions.CDesignTime
Partial Public Class CMainImplements
    Partial Protected Friend Class CGenofond
        Partial Protected Friend Class CSessionInfo
            Partial Protected Friend Class CDesignTime
                Partial Protected Friend Class CHashtableObjectsAtDesignTimeAll

#Region "Members"
                    ''' <summary>
                    ''' Maps A02StrID to the object itself, so one ID holds at most one object.
                    ''' </summary>
                    Private Shared COHashtable As New Hashtable

#End Region 'Members        

#Region "Methods"
                    Public Shared Function FADD( _
                             ByVal INOCObjectDesignTimeToProceed As CObjectDesighTimeAbstractionBase _
                                   ) As Boolean

                        ' Checking first keeps Hashtable.Add from throwing ArgumentException on a
                        ' duplicate key, and a second object with the same ID is dropped after the
                        ' message.
                        If COHashtable.Contains(INOCObjectDesignTimeToProceed.A02StrID) = False Then
                            COHashtable.Add(INOCObjectDesignTimeToProceed.A02StrID, INOCObjectDesignTimeToProceed)
                        Else
                            MsgBox("On Global Register ADD - Dublicated Design Time Base Object ID!!!")
                        End If


                    End Function

                    Public Shared Function FRemove( _
                             ByVal INOCObjectDesignTimeToProceed As CObjectDesighTimeAbstractionBase _
                                   ) As Boolean

                        ' The register is keyed by A02StrID, as in FADD. Hashtable.Remove does not
                        ' throw on a missing key, so this check only decides whether the message
                        ' is shown.
                        If COHashtable.Contains(INOCObjectDesignTimeToProceed.A02StrID) Then
                            COHashtable.Remove(INOCObjectDesignTimeToProceed.A02StrID)
                        Else
                            MsgBox("On Global Register REMOVE - Dublicated Design Time Base Object ID!!!")
                        End If

                    End Function
#End Region 'Methods

                End Class 'CHashtableObjectsAtDesignTimeAll
            End Class 'CDesignTime
        End Class 'CSessionInfo
    End Class 'CGenofond
End Class 'CMainImplements
