Option Explicit On
Option Strict On
Option Infer Off

Imports System
Imports System.Collections
Imports System.Windows.Forms

Partial Public Class CMainImplements


    Partial Protected Friend Class CGenofond

        Partial Protected Friend Class CSessionInfo

            Partial Protected Friend Class CDesignTime

                Partial Protected Friend Class CHashtableObjectsAtDesignTimeAll
                    Public Shared Function FAlter(ByVal INOCObjectDesignTimeToProceed As CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase) As Boolean
                        ' Hashtable.Contains throws on a Nothing key, so A02StrID must be set.
                        ' An unknown ID only shows a message and changes nothing.
                        If COHashtable.Contains(INOCObjectDesignTimeToProceed.A02StrID) = False Then
                            MsgBox("On Global Register Alter - Missing Design Time Base Object ID!!!")
                        Else
                            ' The registered instance is changed in place, so every holder of
                            ' that object sees the new owner, order, caption and content. The
                            ' ID itself is never changed.
                            Dim LoNOCObjectToPrepareForAdd As CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase = CType(COHashtable.Item(INOCObjectDesignTimeToProceed.A02StrID), CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase)

                            LoNOCObjectToPrepareForAdd.A03StrIDOwner = INOCObjectDesignTimeToProceed.A03StrIDOwner

                            LoNOCObjectToPrepareForAdd.A04LongPorednost = INOCObjectDesignTimeToProceed.A04LongPorednost
                            LoNOCObjectToPrepareForAdd.A05StrCaption = INOCObjectDesignTimeToProceed.A05StrCaption
                            LoNOCObjectToPrepareForAdd.A06StrContent = INOCObjectDesignTimeToProceed.A06StrContent
                        End If
                    End Function
                    ''' <summary>
                    ''' Returns the live register, so changes made by callers change it for
                    ''' everyone.
                    ''' </summary>
                    Public Shared Function FGetAll() As Hashtable
                        Return COHashtable
                    End Function
                    ''' <summary>
                    ''' An unknown key gives Nothing, and a Nothing key throws.
                    ''' </summary>
                    Public Shared Function FGetByKey(ByVal InOStrKey As String) As CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase
                        Return CType(COHashtable.Item(InOStrKey), CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase)
                    End Function
                    ''' <summary>
                    ''' The Integer count is widened to Long.
                    ''' </summary>
                    Public Shared Function FGetCount() As Long
                        Return COHashtable.Count
                    End Function
                End Class

            End Class

            Protected Friend Class CRunTime

                Protected Friend Class CScreen
                    ''' <summary>
                    ''' Both stay 0 until FSet has run.
                    ''' </summary>
                    Private Shared OIntWidth As Integer = 0
                    Private Shared OIntHeight As Integer = 0

                    ''' <summary>
                    ''' This stores a snapshot of Form1's outer size, including its borders. It
                    ''' is not updated on resize, so call it again after the form changes size.
                    ''' </summary>
                    Public Shared Function FSet() As Boolean
                        OIntWidth = My.Forms.Form1.Width
                        OIntHeight = My.Forms.Form1.Height
                    End Function
                    Public Shared Function FGetWidth() As Integer
                        Return OIntWidth
                    End Function
                    Public Shared Function FGetHeight() As Integer
                        Return OIntHeight
                    End Function
                End Class

            End Class

        End Class

    End Class


    Protected Friend Class CPainter
        Inherits UserControl

        ''' <summary>
        ''' These controls are Shared, so every CPainter uses the same tree, splitter, panel and
        ''' pages. A control can have only one parent, so a second CPainter that runs
        ''' FInterfaceIni takes them away from the first.
        ''' </summary>
        Private Shared WithEvents COTreeView As New TreeView

        Private Shared COSplitContainer As New CGenofond.CInterfaceelements.CInterfaceElementBaseParagraphSplitterVertical
        Private Shared COCPanelWithTitul As New CGenofond.CInterfaceelements.CInterfaceElementBasePageWithTitul
        Private CControlsForSplitter() As Control


        Private Shared COCDesignerCSCGM As New CDesigner.CSCGM
        Private Shared COProjectHomePage As New CDesigner.CProjectHomePage
        Private Shared COCMobilePackets As New CDesigner.CMobilePackets
        Private Shared COCContacts As New CDesigner.CContacts


        ''' <summary>
        ''' Meant to run once per process, because it adds the shared controls and fills the
        ''' tree.
        ''' </summary>
        Public Function FInterfaceIni() As Boolean
            Me.Dock = DockStyle.Fill
            Me.Controls.Add(COCPanelWithTitul)

            COCPanelWithTitul.FInterfaceIni()
            COCPanelWithTitul.CPCaption = "БЕНЕФИТ - ПРОЕКТ ЗА ПОДОБРЯВАНЕ НА ГРАДСКАТА МОБИЛНОСТ"
            COCPanelWithTitul.CPContent.Add(COSplitContainer)

            With COSplitContainer
                .FInterfaceIni()
                .COPanelLeft.Controls.Add(COTreeView)
            End With

            With COTreeView
                .BorderStyle = BorderStyle.None
                .Dock = DockStyle.Fill
                .BackColor = CGenofond.CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                .ImageList = CGenofond.CSharedObjects.CImageListImageList48X48.CPExpose
                .ShowRootLines = False
                .ItemHeight = 33
            End With

            FTVPaint()

        End Function


        ''' <summary>
        ''' Nodes are appended on every call, so a second run adds duplicate menu entries. Image
        ''' keys point into the 48x48 image list assigned in FInterfaceIni.
        ''' </summary>
        Private Shared Function FTVPaint() As Boolean
            With COTreeView
                .Nodes.Add("02", "Официален сайт на проекта", "_4301", "_4302").Tag = "01"
                .Nodes.Add("04", "ЦГМ - разписания и маршрути", "_4501", "_4502").Tag = "02"
                .Nodes.Add("06", "Предложения и контакти", "_4701", "_4702").Tag = "04"
                .SelectedNode = .Nodes.Item("01")
            End With
        End Function

        ''' <summary>
        ''' Dispatch reads each node's Tag, not its key, so the keys "02", "04" and "06" never
        ''' pick a page. Tag "01" opens the project site, "02" the timetables and "04" the
        ''' contacts.
        ''' </summary>
        Private Shared Sub COTreeView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles COTreeView.DoubleClick
            ' Double-clicking empty space or a node without a Tag does nothing.
            If COTreeView.SelectedNode Is Nothing OrElse COTreeView.SelectedNode.Tag Is Nothing Then : Exit Sub
            End If


            Select Case COTreeView.SelectedNode.Tag.ToString
                Case "01"
                    ' Each page is added to the right panel and initialised only on its first
                    ' opening. Later openings just bring the existing instance to the front,
                    ' so the browser keeps its page and does not navigate again.
                    If COSplitContainer.COPanelRight.Controls.Contains(COProjectHomePage) = False Then
                        COSplitContainer.COPanelRight.Controls.Add(COProjectHomePage)
                        COProjectHomePage.FInterfaceIni()
                    End If
                    COProjectHomePage.BringToFront()
                Case "02"
                    If COSplitContainer.COPanelRight.Controls.Contains(COCDesignerCSCGM) = False Then
                        COSplitContainer.COPanelRight.Controls.Add(COCDesignerCSCGM)
                        COCDesignerCSCGM.FInterfaceIni()
                    End If
                    COCDesignerCSCGM.BringToFront()
                Case "03"
                    If COSplitContainer.COPanelRight.Controls.Contains(COCMobilePackets) = False Then
                        COSplitContainer.COPanelRight.Controls.Add(COCMobilePackets)
                        COCMobilePackets.FIntefaceIni()
                    End If
                    COCMobilePackets.BringToFront()
                Case "04"
                    If COSplitContainer.COPanelRight.Controls.Contains(COCContacts) = False Then
                        COSplitContainer.COPanelRight.Controls.Add(COCContacts)
                        COCContacts.FInterfaceIni()
                    End If
                    COCContacts.BringToFront()
            End Select

        End Sub


    End Class


    Partial Protected Friend Class CDesigner

        Protected Friend Class CSCGM
            Inherits UserControl


            Private CoWebBrowser As New WebBrowser

            Public Sub New()

            End Sub

            Public Function FInterfaceIni() As Boolean
                With Me
                    .Dock = DockStyle.Fill
                    .Controls.Add(CoWebBrowser)
                End With

                With CoWebBrowser
                    .Dock = DockStyle.Fill
                    ' Navigation starts once, when the page is first opened from the menu.
                    .Navigate("http://sched.transit.example/test/wwwroot/")
                End With

            End Function
        End Class


        Protected Friend Class CProjectHomePage
            Inherits UserControl


            Private CoWebBrowser As New WebBrowser

            Public Sub New()

            End Sub

            Public Function FInterfaceIni() As Boolean
                With Me
                    .Dock = DockStyle.Fill
                    .Controls.Add(CoWebBrowser)
                End With

                With CoWebBrowser
                    .Dock = DockStyle.Fill
                    .Navigate("http://www.mobility-project.example/")
                End With

            End Function
        End Class


        Partial Protected Friend Class CMobilePackets
            Inherits UserControl

            Private WithEvents CODataGridViewMobilePcketsGroups As New DataGridView
            Private WithEvents CODataGridViewMobilePckets As New DataGridView
            Private CORazpisanieExtracorDelnik As CRazpisanieExtracor
            Private CORazpisanieExtracorPraznik As CRazpisanieExtracor


            Private WithEvents CODataTableMobilePcketsGroups As New DataTable
            Private CODataTableMobilePcketsGroupsMladost As New DataTable
            Private CODataTableMobilePcketsGroupsLulin As New DataTable
            Private CODataTableMobilePcketsGroupsDianabad As New DataTable
            Private CODataTableMobilePcketsGroupsOvchaKupel As New DataTable
            Private CODataTableRazpisania As New DataTable
            Private COTabControlRazpisania As New TabControl
            Private COTabControlRazpisaniaTabPageDelnik As New TabPage
            Private COTabControlRazpisaniaTabPagePredpraznik As New TabPage
            Private COTabControlRazpisaniaTabPagePraznik As New TabPage
            Private COTabControlRazpisaniaGenerator As New TabPage
            Private COPanel01 As New Panel
            Private COPanel02 As New Panel
            Private COCTimeTablegenerator As New CTimeTablegenerator

            Public Sub New()

            End Sub

        End Class

    End Class
End Class
