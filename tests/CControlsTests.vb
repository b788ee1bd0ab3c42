Imports BENEFIT.CMainImplements.CGenofond.CInterfaceelements

''' <summary>The toolkit's text box, info label and page without a title.</summary>
Public Class CControlsTests

    ''' <summary>
    ''' Setting Text directly raises no edit event. Only the key-up of a character key reports one,
    ''' and the Right arrow key does not, so exactly one entry holding the current text is expected.
    ''' </summary>
    <Fact>
    Public Sub TextBoxReportsTypedChangesOnly()
        Run(Sub()
                Dim OBox As CInterfaceelementBaseTextBox = Shown(New CInterfaceelementBaseTextBox("", "ПОЛЕ"))
                Dim StrEdits As New List(Of String)
                AddHandler OBox.CEventIsEdited, Sub(OPresentation) StrEdits.Add(OPresentation.A01StrText)
                Dim OText As TextBox = Find(Of TextBox)(OBox)

                OText.Text = "абв"
                Raise(OText, "OnKeyUp", New KeyEventArgs(Keys.B))
                Raise(OText, "OnKeyUp", New KeyEventArgs(Keys.Right))
                Assert.Equal(New String() {"абв"}, StrEdits)
            End Sub)
    End Sub

    ''' <summary>
    ''' Disabling is expected to make the inner TextBox read-only rather than disable it, so its
    ''' text can still be selected and copied; enabling clears the flag again.
    ''' </summary>
    <Fact>
    Public Sub TextBoxStatusSetsReadOnly()
        Run(Sub()
                Dim OBox As CInterfaceelementBaseTextBox = Shown(New CInterfaceelementBaseTextBox("", "ПОЛЕ"))
                OBox.FStatusSetDisabled()
                Assert.True(Find(Of TextBox)(OBox).ReadOnly)
                OBox.FStatusSetEnabled()
                Assert.False(Find(Of TextBox)(OBox).ReadOnly)
            End Sub)
    End Sub

    <Fact>
    Public Sub InfoLabelShowsThePresentedText()
        Run(Sub()
                Dim OLabel As CInterfaceelementBaseInfoLabel = Shown(New CInterfaceelementBaseInfoLabel("", "ИНФО"))
                OLabel.FSetPresentation(New CInterfaceelementBaseInfoLabel.CPresentationStructure With {.A01StrText = "Показан текст"})
                ' The expected order puts the presented text before the caption given to the
                ' constructor, so the order in which the labels sit in the control matters.
                Assert.Equal(New String() {"Показан текст", "ИНФО"}, FindAll(Of Label)(OLabel).Select(Function(O) O.Text).ToArray)
            End Sub)
    End Sub

    <Fact>
    Public Sub PagesWithAndWithoutTitleTakeTheGivenControls()
        Run(Sub()
                Dim OPage As CInterfaceElementBasePageWithoutTitul = Shown(New CInterfaceElementBasePageWithoutTitul)
                OPage.FInterfaceIni()
                Dim OTitled As CInterfaceElementBasePageWithTitul = Shown(New CInterfaceElementBasePageWithTitul)
                OTitled.FInterfaceIni()
                Dim OGiven As New Panel
                Dim OControls As Control() = {New Label, New TextBox, New Button}
                OGiven.Controls.AddRange(OControls)
                ' Handing over another panel's collection is expected to move the controls into
                ' the page's content panel and keep their order, Label, TextBox, Button.
                OPage.CPContent = OGiven.Controls
                Assert.Equal(OControls, OPage.COPanelContent.Controls.Cast(Of Control).ToArray)
                ' The titled page receives the first page's content collection, so the same three
                ' controls move a second time and must still keep their order.
                OTitled.CPContent = OPage.CPContent
                Assert.Equal(OControls, OTitled.CPContent.Cast(Of Control).ToArray)
            End Sub)
    End Sub

    <Fact>
    Public Sub BaseControlHandsKeysOnToTheBasePreprocessing()
        Dim BlnTabProcessed As Boolean
        Dim OKeyState As PreProcessControlState
        Dim ONext As New TextBox
        Assert.Null(RunClosingMessageBox(
            Sub()
                Dim OBase As CInterfaceElementBase = Shown(New CInterfaceElementBase)
                OBase.Parent.Controls.Add(ONext)
                OBase.Focus()
                ' &H100 is the Win32 WM_KEYDOWN message, so Tab is expected to be consumed by
                ' preprocessing and move focus to the TextBox added next to the base control.
                Dim OTab As Message = Message.Create(OBase.Handle, &H100, New IntPtr(Keys.Tab), IntPtr.Zero)
                BlnTabProcessed = OBase.PreProcessMessage(OTab)
                Dim OKey As Message = Message.Create(OBase.Handle, &H100, New IntPtr(Keys.A), IntPtr.Zero)
                ' A plain letter key is expected to need no preprocessing and go on to the control
                ' unchanged.
                OKeyState = OBase.PreProcessControlMessage(OKey)
            End Sub))
        Assert.True(BlnTabProcessed)
        Assert.True(ONext.Focused)
        Assert.Equal(PreProcessControlState.MessageNotNeeded, OKeyState)
    End Sub

End Class
