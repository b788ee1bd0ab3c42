' Builds Windows Forms user controls that serve as page, paragraph, button and text-entry building
' blocks, with sizes, colors and images taken from CConstants and the CSharedObjects image lists.
' The page classes and the vertical splitter paragraph create their inner panels on construction,
' but FInterfaceIni must be called before those panels are docked and shown. The two image buttons
' dock left and size themselves from their image. The 32-pixel button also widens on hover to
' reveal its caption and raises CEventClick on mouse up. The text-box element reports typed
' changes through CEventIsEdited. It switches its indicator image and read-only state whenever the
' enabled/disabled status or the focus changes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class CMainImplements

	Partial Protected Friend Class CGenofond

		Partial Protected Friend Class CInterfaceelements
			Partial Protected Friend Class CInterfaceElementBasePageWithTitul
				Inherits System.Windows.Forms.UserControl

#Region "COPanelTitul"

#End Region

#Region "Attribute CPCaption: setting and getting the main title of the page."
				''' <summary>
				''' Trims on both set and get, so setting "  Home " stores and returns "Home".
				''' </summary>
				Public Property CPCaption() As String
					Get
						CPCaption = VB.Trim(COLabelTitul.Text)
					End Get
					Set(ByVal iNCaption As String)
						COLabelTitul.Text = VB.Trim(iNCaption)
					End Set
				End Property
#End Region

#Region "Attribute CPContent: Setting and getting the controls placed in the container to be setup."

				''' <summary>
				''' Get returns the panel's live collection, so adding to the returned value adds
				''' straight into the panel. Set replaces every current child with the controls of
				''' the given collection.
				''' </summary>
				Public Property CPContent() As Control.ControlCollection
					Get
						CPContent = COPanelContent.Controls()
					End Get
					Set(ByVal INControlCollection As Control.ControlCollection)
						Dim OC_Ctl As Object
						' Controls.Clear only detaches the old children and does not dispose them,
						' so whoever supplied them still owns them.
						COPanelContent.Controls.Clear()
						' A control added here leaves INControlCollection, because a control has
						' only one parent, so the loop runs over a copy of the collection.
						For	Each OC_Ctl In New ArrayList(INControlCollection)
							COPanelContent.Controls.Add(OC_Ctl)
						Next 
					End Set
				End Property

#End Region

			End Class

			''' <summary>
			''' A page with no title, whose content panel fills the whole control.
			''' </summary>
			Protected Friend Class CInterfaceElementBasePageWithoutTitul
				Inherits System.Windows.Forms.UserControl

#Region "COPanelContent"

				''' <summary>
				''' Public so callers can fill or restyle the content panel directly as well as
				''' through CPContent.
				''' </summary>
				Public COPanelContent As New System.Windows.Forms.Panel

#End Region

#Region "Presentation"

				''' <summary>Initializes the control size and contents.</summary>
				Public Function FInterfaceIni() As Boolean

					' Docks this control to fill its parent and adds the content panel, which
					' otherwise is never shown.
					With Me
                        .Dock = DockStyle.Fill
                        .Controls.Add(COPanelContent)
					End With

					With COPanelContent
                        .Dock = DockStyle.Fill
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

				End Function

#End Region

#Region "Attribute CPContent: Setting and getting the controls placed in the container to be setup."

				''' <summary>
				''' Same contract as the titled page: Get exposes the live collection, and Set
				''' replaces the panel's children with the given controls.
				''' </summary>
				Public Property CPContent() As Control.ControlCollection
					Get
						CPContent = COPanelContent.Controls()
					End Get
					Set(ByVal INCControlCollection As Control.ControlCollection)
						Dim OCtl As Object
						COPanelContent.Controls.Clear()
                        ' The copy keeps the loop whole while each control leaves the collection.
                        For Each OCtl In New ArrayList(INCControlCollection)
                            ' The check keeps each control in the panel only once.
                            If Not COPanelContent.Controls.Contains(OCtl) Then
                                COPanelContent.Controls.Add(OCtl)
                            End If
                        Next
                    End Set
				End Property

#End Region


			End Class

			''' <summary>
			''' Declares no members of its own. Paragraph elements such as the vertical splitter
			''' derive from it.
			''' </summary>
			Protected Friend Class CInterfaceElementBaseParagraph
				Inherits CInterfaceElementBase

			End Class

			''' <summary>
			''' A paragraph split into left and right bordered panels by a SplitContainer. Callers
			''' place their content in COPanelLeft and COPanelRight after FInterfaceIni has run.
			''' </summary>
			Protected Friend Class CInterfaceElementBaseParagraphSplitterVertical
				Inherits CInterfaceElementBaseParagraph

#Region "COSplitter"

				Private WithEvents COSplitter As New SplitContainer
				''' <summary>
				''' The two side panels are public so callers can fill them.
				''' </summary>
				Public WithEvents COPanelLeft As New Panel
				Public WithEvents COPanelRight As New Panel
				Private CoBooleanIsExpanded As Boolean = False

#End Region

#Region "Presentation"

				''' <summary>Initializes the control size and contents.</summary>
				Public Function FInterfaceIni() As Boolean

					' Must run once before the side panels are visible, because it is the only
					' place that adds the splitter and the panels to the control tree.
					Me.Controls.Add(COSplitter)

					With COSplitter
						.Dock = DockStyle.Fill
						' SplitContainer orientation defaults to vertical, so this distance is
						' measured in pixels from the left edge and sets the width of the left
						' side.
						.SplitterDistance = CConstants.CInterface.SizesAndMargins.COIntSplitterDistance
						.BackColor = CConstants.CInterface.CColors.COColorSplitter
						.SplitterWidth = CConstants.CInterface.SizesAndMargins.COIntSplitterWidth
						' Panel1 is the left side and Panel2 the right side of a vertical
						' SplitContainer.
						.Panel2.Controls.Add(COPanelRight)
						.Panel1.Controls.Add(COPanelLeft)
					End With

					With COPanelLeft
						.BorderStyle = BorderStyle.FixedSingle
						.Dock = DockStyle.Fill
                        .Padding = New Padding(CConstants.CInterface.SizesAndMargins.COIntPaddingStandart)
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

					With COPanelRight
						.BorderStyle = BorderStyle.FixedSingle
						.Dock = DockStyle.Fill
                        .Padding = New Padding(CConstants.CInterface.SizesAndMargins.COIntPaddingStandart)
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

				End Function

#End Region


			End Class

			''' <summary>
			''' A 32-pixel image button that stays as wide as its image plus a 1-pixel margin. While
			''' the pointer is over the picture, it widens to show its caption beside the image.
			''' </summary>
			Protected Friend Class CInterfaceelementBaseButton32
				Inherits CInterfaceElementBase


				Private WithEvents COPictureBox As PictureBox
				Private COStrCaptionText As String
				Private COLabel As Label
				Private CoPanelRightMargin As Panel
				''' <summary>
				''' Cached expanded width. Zero means not yet measured, and FExpand fills it on the
				''' first hover.
				''' </summary>
				Private COIntWidthExpanded As Integer

				Public Event CEventClick()


                ''' <summary>
                ''' INOPictureID is a key into the 32x32 image list. INOTextID is used directly as
                ''' the caption text.
                ''' </summary>
                Public Sub New(ByVal INOPictureID As String, ByVal INOTextID As String)
                    MyBase.New()

                    COPictureBox = New System.Windows.Forms.PictureBox
                    COLabel = New System.Windows.Forms.Label
                    CoPanelRightMargin = New System.Windows.Forms.Panel
                    COIntWidthExpanded = 0

                    COStrCaptionText = INOTextID

                    With Me
                        .Dock = DockStyle.Left
                        ' The extra pixel is the width of the right margin panel.
                        .Width = CConstants.CInterface.SizesAndMargins.COIntButton32X32WIDTH + 1
                        ' WinForms docks children starting from the last one added, so the picture
                        ' takes the left edge first, the margin panel the right edge, and the
                        ' label fills what is left.
                        .Controls.Add(COLabel)
                        .Controls.Add(CoPanelRightMargin)
                        .Controls.Add(COPictureBox)
                    End With

                    With COPictureBox
                        .Dock = DockStyle.Left
                        .Image = CSharedObjects.CImageListImageList32X32.CPExpose.Images(INOPictureID)
                        ' If the key is not in the image list, Images returns Nothing and reading
                        ' its Width throws.
                        .Width = .Image.Width
                    End With

                    With COLabel
                        .Dock = DockStyle.Fill
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementLabelToShowBackColorBlue
                        .ForeColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonForeColorInverted
                        .TextAlign = ContentAlignment.MiddleCenter
                        .Text = COStrCaptionText
                        .Visible = False
                    End With

                    With CoPanelRightMargin
                        .Dock = DockStyle.Right
                        .Width = 1
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

                End Sub

				''' <summary>
				''' Only the picture's MouseEnter and MouseLeave drive expanding and collapsing.
				''' </summary>
				Private Sub COPictureBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles COPictureBox.MouseEnter
					FExpand()
				End Sub

				Private Sub COPictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles COPictureBox.MouseLeave
					FColapse()
				End Sub

				''' <summary>
				''' Measures the caption once with the control's font and caches the result. For
				''' example, a button constant of 32 and a caption measuring 60 give a width of 92.
				''' A later font change is not picked up because the value is cached.
				''' </summary>
				Private Function FExpand() As Boolean


					'Find the width
					If COIntWidthExpanded = 0 Then
						COIntWidthExpanded = CConstants.CInterface.SizesAndMargins.COIntButton32X32WIDTH + CMainImplements.CCommonImplements.FStringWidthAndHeightMeasure(COStrCaptionText, Me.Font).Width
					End If
					Me.Width = COIntWidthExpanded

					'Display text
					COLabel.Visible = True

				End Function


				Private Function FColapse() As Boolean

                    ' Returns to the same collapsed width that the constructor sets. This width is
                    ' not cached.
                    Me.Width = CConstants.CInterface.SizesAndMargins.COIntButton32X32WIDTH + 1

                        'Display text
					COLabel.Visible = False


				End Function

				''' <summary>
				''' MouseUp fires for any mouse button, so every button release over the picture
				''' raises CEventClick.
				''' </summary>
				Private Sub COPictureBox_MouseUp(ByVal sender As Object, ByVal E As System.Windows.Forms.MouseEventArgs) Handles COPictureBox.MouseUp

					RaiseEvent CEventClick()
				End Sub


            End Class

            ''' <summary>
            ''' An image-only 24-pixel button with no hover behaviour. Its image can be replaced
            ''' afterwards with FImageChange.
            ''' </summary>
            Protected Friend Class CInterfaceelementBaseButton24NoCaption
                Inherits CInterfaceElementBase


                Private WithEvents COPictureBox As PictureBox
                Private COStrCaptionText As String
                Private CoPanelRightMargin As Panel
                Private COIntWidthExpanded As Integer

                Public Sub New(ByVal INOImageID As String)
                    MyBase.New()

                    COPictureBox = New System.Windows.Forms.PictureBox
                    CoPanelRightMargin = New System.Windows.Forms.Panel
                    COIntWidthExpanded = 0

                    With Me
                        .Dock = DockStyle.Left
                        .Width = CConstants.CInterface.SizesAndMargins.COIntButton24X24WIDTH + 1
                        ' Added in reverse docking order, as in the 32-pixel button: the picture
                        ' docks left first and the margin panel right.
                        .Controls.Add(CoPanelRightMargin)
                        .Controls.Add(COPictureBox)
                    End With

                    With COPictureBox
                        .Dock = DockStyle.Left
                        .Image = CSharedObjects.CImageListImageList24X24.CPExpose.Images(INOImageID)
                        .Width = .Image.Width
                    End With

                    With CoPanelRightMargin
                        .Dock = DockStyle.Right
                        .Width = 1
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

                End Sub

                ''' <summary>
                ''' Replaces only the image and leaves the picture width unchanged, so a replacement
                ''' image should match the original size. A key missing from the list sets Image to
                ''' Nothing.
                ''' </summary>
                Public Function FImageChange(ByVal INOImageID As String) As Boolean

                    COPictureBox.Image = CSharedObjects.CImageListImageList24X24.CPExpose.Images(INOImageID)

                End Function

            End Class

            ''' <summary>
            ''' A single text-entry row docked to the top. A left label area holds the indicator
            ''' button, the help button and the caption, and a bordered text box fills the rest.
            ''' </summary>
            Protected Friend Class CInterfaceelementBaseTextBox
                Inherits CInterfaceElementBase

                ''' <summary>
                ''' Snapshot of the text-box content that the edit event and the get/set methods
                ''' exchange. FGetPresentation fills only the first two fields.
                ''' </summary>
                Public Class CPresentationStructure
                    Public A01StrText As String = ""
                    Public A02StrTextTrimmed As String = ""
                    Public A03BooleanIsValid As Boolean = False
                End Class

                Private COStrCaptionText As String

                Private COLabel As New System.Windows.Forms.Label
                Private CoPanelBottomMargin As New System.Windows.Forms.Panel
                Private CoPanelVerticalMargin As New System.Windows.Forms.Panel

                ''' <summary>
                ''' Indicator button whose image FStatusActuate swaps according to the status and
                ''' focus combination.
                ''' </summary>
                Private COCInterfaceelementBaseButton24 As New CInterfaceelementBaseButton24NoCaption("_4101")
                Private COCInterfaceelementBaseButton24Disabled As New CInterfaceelementBaseButton24NoCaption("_4001")

                Private COCInterfaceelementBaseButton24Help As New CInterfaceelementBaseButton24NoCaption("_3001")

                Private WithEvents COTB As New System.Windows.Forms.TextBox
                ''' <summary>
                ''' Starts as Nothing. In VB string comparison Nothing equals "", so a key release
                ''' on an empty box raises no event. Typing "a" compares "a" with Nothing and raises
                ''' one.
                ''' </summary>
                Private CoStrOldTextValue As String
                Private COPanelForTB As New Panel
                Private COPanelForLabelPart As New Panel
                Private CoIntStatus As Integer = 0 '0: Enabled, 1: Disabled 
                ''' <summary>
                ''' Combined with CoIntStatus in FStatusActuate to choose the indicator image.
                ''' </summary>
                Private CoBooleanGotTheFocus As Boolean = False

                Public Event CEventIsEdited(ByVal OutCPresentationStructure As CPresentationStructure)

                Public Sub New(ByVal InOStrObjectID As String, ByVal INOTextID As String)
                    MyBase.new()

                    COStrCaptionText = INOTextID

                    With Me
                        .Dock = DockStyle.Top
                        ' The extra pixel is for the 1-pixel bottom margin panel.
                        .Height = CConstants.CInterface.SizesAndMargins.COIntHeightTBStandart24 + 1
                        ' Docking runs from the last added control: the bottom margin first, then
                        ' the label part on the left, then the 1-pixel vertical margin beside it,
                        ' and finally the text-box panel filling the remainder.
                        .Controls.Add(COPanelForTB)
                        .Controls.Add(CoPanelVerticalMargin)
                        .Controls.Add(COPanelForLabelPart)
                        .Controls.Add(CoPanelBottomMargin)

                    End With


                    With COLabel
                        .Dock = DockStyle.Fill
                        .Padding = New Padding(0, 0, CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, 0)

                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementLabelToShowBackColorBlue
                        .ForeColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonForeColorInverted
                        .TextAlign = ContentAlignment.MiddleRight
                        .Text = COStrCaptionText
                        .Width = CMainImplements.CCommonImplements.FStringWidthAndHeightMeasure(COStrCaptionText, .Font).Width
                    End With

                    With CoPanelBottomMargin
                        .Dock = DockStyle.Bottom
                        .Height = 1
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor

                    End With


                    With CoPanelVerticalMargin
                        .Dock = DockStyle.Left
                        .Width = 1
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

                    With COPanelForLabelPart
                        .Dock = DockStyle.Left
                        .BorderStyle = BorderStyle.None
                        ' The label area is a percentage of the screen width reported by
                        ' FGetWidth. For example, 1920 pixels at 20 percent gives Int(384.0) =
                        ' 384.
                        .Width = Int(CSessionInfo.CRunTime.CScreen.FGetWidth * CConstants.CInterface.SizesAndMargins.COIntLabelStandartPercentageWidth / 100)
                        .Controls.Add(COLabel)
                        .Controls.Add(COCInterfaceelementBaseButton24Help)
                        ' Added last, so it docks leftmost, the help button docks next to it, and
                        ' the label fills the rest.
                        .Controls.Add(COCInterfaceelementBaseButton24)
                    End With

                    With COPanelForTB
                        .Dock = DockStyle.Fill
                        ' The 4-pixel top padding moves the borderless text box down inside the
                        ' bordered panel.
                        .Padding = New System.Windows.Forms.Padding(CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, 4, CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, 0)
                        .BorderStyle = BorderStyle.FixedSingle
                        .Controls.Add(COTB)
                    End With

                    With COTB
                        .Dock = DockStyle.Fill
                        ' With AutoSize off, the text box can take the full docked height instead
                        ' of a height fixed by its font.
                        .AutoSize = False
                        .BorderStyle = BorderStyle.None
                    End With

                End Sub

                ''' <summary>
                ''' Sets the text in code, which raises no KeyUp and so no CEventIsEdited.
                ''' CoStrOldTextValue keeps its previous value.
                ''' </summary>
                Public Function FClear() As Boolean
                    COTB.Text = ""
                End Function
                Public Function FGetPresentation() As CPresentationStructure

                    Dim vOcPresentationStructure As New CPresentationStructure

                    With vOcPresentationStructure
                        .A01StrText = COTB.Text
                        ' Trim removes leading and trailing spaces, so "  ab " gives "ab", while
                        ' A01StrText keeps the raw text.
                        .A02StrTextTrimmed = Trim(.A01StrText)
                    End With

                    Return vOcPresentationStructure

                End Function

                ''' <summary>
                ''' Copies only A01StrText into the box and ignores the other fields. Because no key
                ''' is released, no edit event is raised.
                ''' </summary>
                Public Function FSetPresentation(ByVal InOCPresentationStructure As CPresentationStructure) As Boolean

                    With InOCPresentationStructure
                        COTB.Text = .A01StrText
                    End With
                End Function

                ''' <summary>
                ''' Both status setters store the code first and then reapply the indicator image
                ''' and read-only state through FStatusActuate.
                ''' </summary>
                Public Function FStatusSetDisabled() As Boolean
                    CoIntStatus = 1
                    FStatusActuate()
                End Function

                Public Function FStatusSetEnabled() As Boolean
                    CoIntStatus = 0
                    FStatusActuate()
                End Function


                ''' <summary>
                ''' Focus changes reapply the status so that the indicator image reflects whether
                ''' the box is focused.
                ''' </summary>
                Private Sub COTB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles COTB.GotFocus
                    CoBooleanGotTheFocus = True
                    FStatusActuate()
                End Sub
                Private Sub COTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles COTB.LostFocus
                    CoBooleanGotTheFocus = False
                    FStatusActuate()
                End Sub

                ''' <summary>
                ''' Reports an edit only when the text differs from the last reported value, so keys
                ''' that do not change the text, such as the arrows, raise nothing. After FClear or
                ''' FSetPresentation, the next key release reports the new text, because the stored
                ''' old value has not changed.
                ''' </summary>
                Private Sub COTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles COTB.KeyUp

                    Dim vStrNewTextValue As String

                    vStrNewTextValue = COTB.Text

                    Dim vCPresentationStructure As New CPresentationStructure

                    If vStrNewTextValue <> CoStrOldTextValue Then
                        CoStrOldTextValue = vStrNewTextValue
                        vCPresentationStructure = Me.FGetPresentation
                        RaiseEvent CEventIsEdited(vCPresentationStructure)
                    End If
                End Sub

                ''' <summary>
                ''' Chooses one of four image keys from the focus flag and the status code, and sets
                ''' ReadOnly from the status alone. For example, disabled and focused gives "_4002"
                ''' and ReadOnly True. Only codes 0 and 1 are handled, which are the only values the
                ''' setters store.
                ''' </summary>
                Private Function FStatusActuate() As Boolean

                    Select Case CoBooleanGotTheFocus
                        Case False
                            Select Case CoIntStatus
                                Case 0
                                    COCInterfaceelementBaseButton24.FImageChange("_4101")
                                    COTB.ReadOnly = False
                                Case 1
                                    COCInterfaceelementBaseButton24.FImageChange("_4001")
                                    COTB.ReadOnly = True
                            End Select
                        Case True
                            Select Case CoIntStatus
                                Case 0
                                    COCInterfaceelementBaseButton24.FImageChange("_4102")
                                    COTB.ReadOnly = False
                                Case 1
                                    COCInterfaceelementBaseButton24.FImageChange("_4002")
                                    COTB.ReadOnly = True
                            End Select
                    End Select

                End Function

            End Class

            Partial Protected Friend Class CInterfaceelementBaseInfoLabel
                Inherits CInterfaceElementBase

                ''' <summary>
                ''' Declared here, with no other members in this part of the class.
                ''' </summary>
                Private COStrCaptionText As String

            End Class

        End Class

    End Class

End Class
