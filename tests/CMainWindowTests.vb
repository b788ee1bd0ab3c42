Imports BENEFIT.CMainImplements

''' <summary>The main window and the menu items that open the web and contact pages.</summary>
Public Class CMainWindowTests

    <Fact>
    Public Sub MainWindowShowsTitledFrameAndMenu()
        ' Run passes the lambda to the window's UI thread through Control.Invoke and waits for it
        ' to finish. Any assertion that fails on that thread is rethrown to the test.
        Run(Sub()
                Dim OPainter As CPainter = Find(Of CPainter)(MainForm)
                Assert.Same(MainForm, OPainter.Parent)
                Assert.Equal("БЕНЕФИТ - ПРОЕКТ ЗА ПОДОБРЯВАНЕ НА ГРАДСКАТА МОБИЛНОСТ", Find(Of CGenofond.CInterfaceelements.CInterfaceElementBasePageWithTitul)(OPainter).CPCaption)
                Dim OTree As TreeView = Find(Of TreeView)(OPainter)
                Assert.Equal(New String() {"Официален сайт на проекта", "ЦГМ - разписания и маршрути", "Мобилни пакети и разписания", "Предложения и контакти"},
                             OTree.Nodes.Cast(Of TreeNode).Select(Function(ONode) ONode.Text).ToArray)
                ' StartSelectedNode is captured in the form's Shown handler before any test acts.
                ' Earlier tests that changed the selection therefore cannot affect this check of
                ' the first node.
                Assert.Same(OTree.Nodes(0), StartSelectedNode)
            End Sub)
    End Sub

    ''' <summary>
    ''' OpenMenuItem matches each node by its Tag, not by its text. "01" and "02" are expected to be
    ''' the Tags of the first two menu nodes.
    ''' </summary>
    <Theory>
    <InlineData("01", GetType(CDesigner.CProjectHomePage))>
    <InlineData("02", GetType(CDesigner.CSCGM))>
    Public Sub WebItemOpensItsBrowserPage(ByVal StrTag As String, ByVal OPageType As Type)
        Run(Sub()
                Dim OPage As Control = OpenMenuItem(StrTag)
                Assert.IsType(OPageType, OPage)
                Assert.IsType(Of WebBrowser)(OPage.Controls(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub ContactsItemShowsBothContacts()
        Run(Sub()
                Dim OPage As Control = OpenMenuItem("04")
                Assert.IsType(Of CDesigner.CContacts)(OPage)
                ' FindAll walks nested controls depth-first, so labels at any depth count. Exactly
                ' two labels are expected, each ending with one contact address.
                Dim StrTexts As String() = FindAll(Of Label)(OPage).Select(Function(OLabel) OLabel.Text).ToArray
                Assert.Equal(2, StrTexts.Length)
                Assert.Contains(StrTexts, Function(StrText) StrText.EndsWith("mail@coordinator.example"))
                Assert.Contains(StrTexts, Function(StrText) StrText.EndsWith("mail@support.example"))
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenItemDoubleClickedAgainBringsTheSamePageToFront()
        Run(Sub()
                Dim OFirst As Control = OpenMenuItem("01")
                OpenMenuItem("02")
                ' Reopening "01" after "02" must return the same instance at the front of the
                ' right panel. Exactly one page of that type may remain there, so the page is
                ' reused rather than created again.
                Assert.Same(OFirst, OpenMenuItem("01"))
                Assert.Single(OFirst.Parent.Controls.OfType(Of CDesigner.CProjectHomePage))
            End Sub)
    End Sub

End Class
