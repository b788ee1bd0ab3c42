Imports BENEFIT.CMainImplements
Imports BENEFIT.CMainImplements.CGenofond.CObjectsDefinitions.CDesignTime
Imports CRegister = BENEFIT.CMainImplements.CGenofond.CSessionInfo.CDesignTime.CHashtableObjectsAtDesignTimeAll

''' <summary>The shared design-time register and the design object's order-plus-ID key.</summary>
Public Class CRegisterTests

    ''' <summary>
    ''' The constructor arguments are type, ID, owner, order, caption and content, in that order, as
    ''' the assertion on A01 to A06 shows. NewObject fixes a project type, an empty owner and order
    ''' 1.
    ''' </summary>
    Private Shared Function NewObject(ByVal StrID As String, ByVal StrCaption As String) As CObjectDesighTimeAbstractionBase
        Return New CObjectDesighTimeAbstractionBase(BENEFIT.CMainImplements.CGenofond.CConstants.CDesignTypesSignatures.A01StrProject, StrID, "", 1, StrCaption, "")
    End Function

    <Fact>
    Public Sub RegisterAddsFindsAltersAndRemovesByID()
        ' The register is Shared across all tests, so each test uses a fresh GUID and measures
        ' counts relative to LngCount.
        Dim StrID As String = CCommonImplements.FGUIDGenerate
        Dim OObject As CObjectDesighTimeAbstractionBase = NewObject(StrID, "Проект")
        Dim LngCount As Long = CRegister.FGetCount

        ' RunClosingMessageBox returns Nothing when no message box appeared. A Null result
        ' therefore means the call raised no message.
        Assert.Null(RunClosingMessageBox(Sub() CRegister.FADD(OObject)))
        Assert.Equal(LngCount + 1, CRegister.FGetCount)
        Assert.Same(OObject, CRegister.FGetByKey(StrID))

        ' The object passed to FAlter is new and carries an empty type. The assertions read the
        ' originally registered instance, whose type is still A01StrProject while its owner,
        ' order, caption and content take the new values.
        Assert.Null(RunClosingMessageBox(Sub() CRegister.FAlter(New CObjectDesighTimeAbstractionBase("", StrID, "Собственик", 7, "Ново", "New"))))
        Assert.Equal(New Object() {BENEFIT.CMainImplements.CGenofond.CConstants.CDesignTypesSignatures.A01StrProject, "Собственик", 7L, "Ново", "New"},
                     New Object() {OObject.A01StrIDType, OObject.A03StrIDOwner, OObject.A04LongPorednost, OObject.A05StrCaption, OObject.A06StrContent})

        Assert.Null(RunClosingMessageBox(Sub() CRegister.FRemove(OObject)))
        Assert.Equal(LngCount, CRegister.FGetCount)
        Assert.Null(CRegister.FGetByKey(StrID))
    End Sub

    <Fact>
    Public Sub RegisterKeepsTheFirstOfTwoEqualIDsAndAltersNoUnknownID()
        Dim StrID As String = CCommonImplements.FGUIDGenerate
        Dim OFirst As CObjectDesighTimeAbstractionBase = NewObject(StrID, "Първи")
        CRegister.FADD(OFirst)
        Dim LngCount As Long = CRegister.FGetCount

        ' Adding a second object with a registered ID is expected to show a message containing
        ' "Dublicated" and to keep the first object under that key.
        Assert.Contains("Dublicated", RunClosingMessageBox(Sub() CRegister.FADD(NewObject(StrID, "Втори"))))
        Assert.Same(OFirst, CRegister.FGetByKey(StrID))

        Dim OUnknown As CObjectDesighTimeAbstractionBase = NewObject(CCommonImplements.FGUIDGenerate, "Непознат")
        ' Altering an ID that is not registered is expected to show a message containing "Missing"
        ' and neither add the object nor change the count.
        Assert.Contains("Missing", RunClosingMessageBox(Sub() CRegister.FAlter(OUnknown)))
        Assert.Null(CRegister.FGetByKey(OUnknown.A02StrID))
        Assert.Equal(LngCount, CRegister.FGetCount)
        Assert.Equal("Първи", OFirst.A05StrCaption)
    End Sub

    <Fact>
    Public Sub OrderPlusIDKeyFormatsTheOrderAsANumber()
        ' The order is padded to seven digits and followed by "<*>" and the ID. So order 5 with ID
        ' "X" gives "0000005<*>X", which lets these keys sort by order as text.
        Assert.Equal("0000005<*>X", New CObjectDesighTimeAbstractionBase("", "X", "", 5, "", "").FGetPorednostPlusID)
    End Sub

End Class
