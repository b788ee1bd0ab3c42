' Builds a titled frame as a user control from resource images: a top border row, a title row
' holding a bold label, a content row with an inner panel, and a bottom border row. The fields
' only create empty child controls. Nothing is arranged until FInterfaceIni runs, wiring each
' child to its parent and sizing each piece from the image it shows. Layout relies on WinForms
' docking, where the control added last is docked first, so the order of the Add calls sets the
' final position.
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
            Partial Protected Friend Class CInterfaceElementBasePageWithTitul
                Inherits System.Windows.Forms.UserControl

                '
                ' Elements instances at Code window
                '
                Private COLabelTitul As New System.Windows.Forms.Label

                Private COPanelTitulTopLine As New System.Windows.Forms.Panel
                Private COPanelTitulMiddleLine As New System.Windows.Forms.Panel
                Private COPanelTitulContentLine As New System.Windows.Forms.Panel
                Private COPanelTitulBottomLine As New System.Windows.Forms.Panel

                Private COPictureBoxCOPanelTitulTopLineTopLeft As New System.Windows.Forms.PictureBox
                Private COPictureBoxCOPanelTitulTopLineTopRight As New System.Windows.Forms.PictureBox

                Private COPictureBoxCOPanelTitulTopLineMiddleLeft As New System.Windows.Forms.PictureBox
                Private COPictureBoxCOPanelTitulTopLineMiddleRight As New System.Windows.Forms.PictureBox

                Private COPictureBoxCOPanelTitulTopLineContentLeft As New System.Windows.Forms.PictureBox
                Private COPictureBoxCOPanelTitulTopLineContentRight As New System.Windows.Forms.PictureBox

                Private COPanelContent As New System.Windows.Forms.Panel

                Private COPictureBoxCOPanelTitulTopLineBottomLeft As New System.Windows.Forms.PictureBox
                Private COPictureBoxCOPanelTitulTopLineBottomRight As New System.Windows.Forms.PictureBox

                ''' <summary>
                ''' Sizes come from the resource images rather than fixed numbers, so replacing an
                ''' image in resources changes the frame's thickness with no code change.
                ''' </summary>
                Public Function FInterfaceIni() As Boolean
                    '
                    ' Page
                    '
                    With Me
                        .Dock = DockStyle.Fill
                        ' Add order makes the stack: the bottom row, added last, docks first at
                        ' the bottom, then the top row at the top, the title row below it, and the
                        ' content row, added first, fills what is left. Reordering these calls
                        ' reorders the rows.
                        .Controls.Add(COPanelTitulContentLine)
                        .Controls.Add(COPanelTitulMiddleLine)
                        .Controls.Add(COPanelTitulTopLine)
                        .Controls.Add(COPanelTitulBottomLine)
                    End With

                    '
                    'COPanelTitulTopLine
                    '
                    With COPanelTitulTopLine
                        .Dock = DockStyle.Top
                        ' The row is as tall as the left corner image, and its middle image
                        ' repeats across the width because a background image tiles by default.
                        .Height = My.Resources.PannelWithTitulTopLineLeft.Size.Height
                        .BackgroundImage = My.Resources.PannelWithTitulTopLineMiddle
                        .Controls.Add(COPictureBoxCOPanelTitulTopLineTopLeft)
                        .Controls.Add(COPictureBoxCOPanelTitulTopLineTopRight)
                    End With

                    'COPictureBoxCOPanelTitulTopLineTopLeft
                    With COPictureBoxCOPanelTitulTopLineTopLeft
                        .Dock = DockStyle.Left
                        .BackgroundImage = My.Resources.PannelWithTitulTopLineLeft
                        .Size = My.Resources.PannelWithTitulTopLineLeft.Size
                    End With

                    'COPictureBoxCOPanelTitulTopLineTopRight
                    With COPictureBoxCOPanelTitulTopLineTopRight
                        .Dock = DockStyle.Right
                        .BackgroundImage = My.Resources.PannelWithTitulTopLineRight
                        ' The right corner box takes its size from the left corner image, so both
                        ' corner images need the same size for the right one to fit.
                        .Size = My.Resources.PannelWithTitulTopLineLeft.Size
                    End With

                    '
                    'COPanelTitulMiddleLine
                    '
                    With COPanelTitulMiddleLine
                        .Dock = DockStyle.Top
                        ' The title row is as tall as the label's background image, so a larger
                        ' font does not grow the row and taller text is cut off.
                        .Height = My.Resources.PannelWithTitulTopLineTitulLabel.Size.Height
                        ' The label is added first, so it docks last, between the side pieces.
                        .Controls.Add(COLabelTitul)
                        .Controls.Add(COPictureBoxCOPanelTitulTopLineMiddleLeft)
                        .Controls.Add(COPictureBoxCOPanelTitulTopLineMiddleRight)
                    End With

                    'COPictureBoxCOPanelTitulTopLineMiddleLeft
                    With COPictureBoxCOPanelTitulTopLineMiddleLeft
                        .Dock = DockStyle.Left
                        .BackgroundImage = My.Resources.PannelWithTitulMiddleLineLeft
                        .Size = My.Resources.PannelWithTitulMiddleLineLeft.Size
                    End With

                    'COPictureBoxCOPanelTitulTopLineMiddleRight
                    With COPictureBoxCOPanelTitulTopLineMiddleRight
                        .Dock = DockStyle.Right
                        .BackgroundImage = My.Resources.PannelWithTitulMiddleLineRight
                        .Size = My.Resources.PannelWithTitulMiddleLineRight.Size
                    End With

                    '
                    'COLabelTitul
                    '
                    With COLabelTitul
                        .Dock = DockStyle.Fill
                        .BackgroundImage = My.Resources.PannelWithTitulTopLineTitulLabel
                        ' FFontToBold makes a new Font from the label's current font with only the
                        ' style changed to bold; family and size stay as the label has them at
                        ' this call.
                        .Font = CMainImplements.CCommonImplements.FFontToBold(.Font)
                        .TextAlign = ContentAlignment.TopCenter
                    End With

                    '
                    'COPanelTitulContentLine
                    '
                    With COPanelTitulContentLine
                        .Dock = DockStyle.Fill
                        ' The inner panel is added first for the same reason as the title label:
                        ' it docks last and fills the gap between the two side pieces.
                        .Controls.Add(COPanelContent)
                        .Controls.Add(COPictureBoxCOPanelTitulTopLineContentLeft)
                        .Controls.Add(COPictureBoxCOPanelTitulTopLineContentRight)
                    End With

                    'COPictureBoxCOPanelTitulTopLineContentLeft
                    With COPictureBoxCOPanelTitulTopLineContentLeft
                        .Dock = DockStyle.Left
                        ' The content row reuses the title row's side images, so the frame's left
                        ' and right edges run on unbroken from the title down to the bottom row.
                        .BackgroundImage = My.Resources.PannelWithTitulMiddleLineLeft
                        .Size = My.Resources.PannelWithTitulMiddleLineLeft.Size
                    End With

                    'COPictureBoxCOPanelTitulTopLineContentRight
                    With COPictureBoxCOPanelTitulTopLineContentRight
                        .Dock = DockStyle.Right
                        .BackgroundImage = My.Resources.PannelWithTitulMiddleLineRight
                        .Size = My.Resources.PannelWithTitulMiddleLineRight.Size
                    End With

                    'COPanelContent
                    With COPanelContent
                        .Dock = DockStyle.Fill
                        ' The color is read from the shared field once, here; assigning that field
                        ' later does not recolor a frame already built.
                        .BackColor = CMainImplements.CGenofond.CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

                    '
                    'COPanelTitulBottomLine
                    '
                    With COPanelTitulBottomLine
                        .Dock = DockStyle.Bottom
                        ' The bottom row takes its height from the top left corner image, the same
                        ' as the top row, so both border rows are equally thick.
                        .Height = My.Resources.PannelWithTitulTopLineLeft.Size.Height
                        .BackgroundImage = My.Resources.PannelWithTitulBottomLineMiddle
                        .Controls.Add(COPictureBoxCOPanelTitulTopLineBottomLeft)
                        .Controls.Add(COPictureBoxCOPanelTitulTopLineBottomRight)
                    End With

                    'COPictureBoxCOPanelTitulTopLineBottomLeft
                    With COPictureBoxCOPanelTitulTopLineBottomLeft
                        .Dock = DockStyle.Left
                        .BackgroundImage = My.Resources.PannelWithTitulBottomLineLeft
                        .Size = My.Resources.PannelWithTitulBottomLineLeft.Size
                    End With

                    'COPictureBoxCOPanelTitulTopLineBottomRight
                    With COPictureBoxCOPanelTitulTopLineBottomRight
                        .Dock = DockStyle.Right
                        .BackgroundImage = My.Resources.PannelWithTitulBottomLineRight
                        ' As in the top row, both bottom corners are sized from the left image.
                        .Size = My.Resources.PannelWithTitulBottomLineLeft.Size
                    End With

                End Function
            End Class
        End Class
    End Class
End Class
