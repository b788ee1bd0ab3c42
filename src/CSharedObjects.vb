' Keeps three shared image lists, each filled from resource images the first time its CPExpose
' property is read. Every list starts empty when its class is first used. CPExpose checks the
' image count and, while it is zero, runs the private FInterfaceIni, which sets color depth and
' size and then adds each image under a string key. Later reads return the same list object, so
' all controls using it share one set of images.
Imports System.ComponentModel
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
        ''' <summary>
        ''' The three nested classes share no state; each owns one list and its own private loader,
        ''' so changing one list leaves the others alone.
        ''' </summary>
        Protected Friend Class CSharedObjects
            Protected Friend Class CImageListImageList32X32
                ''' <summary>
                ''' Stays the same list object for the whole process; callers that add or remove
                ''' images change it for everyone.
                ''' </summary>
                Private Shared ImageList32X32 As New ImageList

                Public Shared ReadOnly Property CPExpose() As ImageList
                    Get
                        ' An empty list is the only sign of a first read. If loading stops partway
                        ' with an exception, the count is no longer zero, so later reads return
                        ' the partial list without retrying.
                        If ImageList32X32.Images.Count = 0 Then
                            FInterfaceIni()
                        End If

                        Return ImageList32X32
                    End Get
                End Property

                '************************************************************************************************************************************
                ' Purpose: Ini of the current object - it's interface
                ' Inputs: 
                ' Outputs: 
                '*************************************************************************************************************************************
                Private Shared Function FInterfaceIni() As Boolean
                    ' Loads 54 images in all, so valid indexes run from 0 to 53.
                    With ImageList32X32
                        ' Depth and size are set before any image is added; the list keeps each
                        ' added image at this size, 32 by 32 here, whatever the source resource's
                        ' size.
                        .ColorDepth = ColorDepth.Depth32Bit
                        .ImageSize = New Size(32, 32)
                        ' Images can be fetched by key or by index. Indexes follow add order, so
                        ' TekstOFF is 0 and TekstON is 1, and inserting a line shifts every later
                        ' index. ImageList key lookup ignores case.
                        .Images.Add("TekstOFF", My.Resources._0301)
                        .Images.Add("TekstON", My.Resources._0302)
                        ' This resource is added twice, here and again under key _0601, so it
                        ' takes two slots and is reachable by either key; the same holds for
                        ' ButtonOnlyImageON and _0602.
                        .Images.Add("ButtonOnlyImageOFF", My.Resources._0601)
                        .Images.Add("ButtonOnlyImageON", My.Resources._0602)
                        .Images.Add("_0401", My.Resources._0401)
                        .Images.Add("_0402", My.Resources._0402)
                        .Images.Add("_0501", My.Resources._0501)
                        .Images.Add("_0502", My.Resources._0502)
                        .Images.Add("_0601", My.Resources._0601)
                        .Images.Add("_0602", My.Resources._0602)
                        .Images.Add("_0701", My.Resources._0701)
                        .Images.Add("_0702", My.Resources._0702)
                        .Images.Add("_0801", My.Resources._0801)
                        .Images.Add("_0802", My.Resources._0802)
                        .Images.Add("_0901", My.Resources._0901)
                        .Images.Add("_0902", My.Resources._0902)
                        .Images.Add("_1001", My.Resources._1001)
                        .Images.Add("_1002", My.Resources._1002)
                        .Images.Add("_1101", My.Resources._1101)
                        .Images.Add("_1102", My.Resources._1102)
                        .Images.Add("_1201", My.Resources._1201)
                        .Images.Add("_1202", My.Resources._1202)
                        .Images.Add("_1301", My.Resources._1301)
                        .Images.Add("_1302", My.Resources._1302)
                        .Images.Add("_1401", My.Resources._1401)
                        .Images.Add("_1402", My.Resources._1402)
                        .Images.Add("_1501", My.Resources._1501)
                        .Images.Add("_1502", My.Resources._1502)
                        .Images.Add("_1601", My.Resources._1601)
                        .Images.Add("_1602", My.Resources._1602)
                        .Images.Add("_1701", My.Resources._1701)
                        .Images.Add("_1702", My.Resources._1702)
                        .Images.Add("_1801", My.Resources._1801)
                        .Images.Add("_1802", My.Resources._1802)
                        .Images.Add("_1901", My.Resources._1901)
                        .Images.Add("_1902", My.Resources._1902)
                        .Images.Add("_2001", My.Resources._2001)
                        .Images.Add("_2002", My.Resources._2002)
                        .Images.Add("_2101", My.Resources._2101)
                        .Images.Add("_2102", My.Resources._2102)
                        .Images.Add("_2201", My.Resources._2201)
                        .Images.Add("_2202", My.Resources._2202)
                        .Images.Add("_2301", My.Resources._2301)
                        .Images.Add("_2302", My.Resources._2302)
                        .Images.Add("_2401", My.Resources._2401)
                        .Images.Add("_2402", My.Resources._2402)
                        ' _2801 and _2802 are also added to the 24 by 24 list, and each list holds
                        ' them at its own size.
                        .Images.Add("_2801", My.Resources._2801)
                        .Images.Add("_2802", My.Resources._2802)
                        .Images.Add("_3501", My.Resources._3501)
                        .Images.Add("_3502", My.Resources._3502)
                        .Images.Add("_3701", My.Resources._3701)
                        .Images.Add("_3702", My.Resources._3702)
                        .Images.Add("_3801", My.Resources._3801)
                        .Images.Add("_3802", My.Resources._3802)

                    End With
                End Function
            End Class


            Protected Friend Class CImageListImageList24X24
                ''' <summary>
                ''' Named like the ImageList type; the lowercase imageList below is the same shared
                ''' field, since VB names ignore case.
                ''' </summary>
                Private Shared ImageList As New ImageList

                ''' <summary>
                ''' Reading this property is the only path into loading. FInterfaceIni is private,
                ''' so no caller can fill the list out of order.
                ''' </summary>
                Public Shared ReadOnly Property CPExpose() As ImageList
                    Get
                        ' Same first-read check as the 32 by 32 list: an empty list triggers
                        ' loading, and a partial one does not.
                        If imageList.Images.Count = 0 Then
                            FInterfaceIni()
                        End If

                        Return imageList
                    End Get
                End Property

                '************************************************************************************************************************************
                ' Purpose: Ini of the current object - it's interface
                ' Inputs: 
                ' Outputs: 
                '*************************************************************************************************************************************
                Private Shared Function FInterfaceIni() As Boolean
                    ' Loads 22 images at 24 by 24 pixels, with indexes 0 to 21 in add order.
                    With imageList
                        .ColorDepth = ColorDepth.Depth32Bit
                        .ImageSize = New Size(24, 24)
                        .Images.Add("_2801", My.Resources._2801)
                        .Images.Add("_2802", My.Resources._2802)
                        .Images.Add("_2901", My.Resources._2901)
                        .Images.Add("_2902", My.Resources._2902)
                        .Images.Add("_3001", My.Resources._3001)
                        .Images.Add("_3002", My.Resources._3002)
                        .Images.Add("_3101", My.Resources._3101)
                        .Images.Add("_3102", My.Resources._3102)
                        .Images.Add("_3201", My.Resources._3201)
                        .Images.Add("_3202", My.Resources._3202)
                        .Images.Add("_3301", My.Resources._3301)
                        .Images.Add("_3302", My.Resources._3302)
                        ' _3401, _3402, _3901 and _3902 equal the design-time icon IDs in
                        ' CConstants.CInterface.Images, so those constants can fetch these images
                        ' by key.
                        .Images.Add("_3401", My.Resources._3401)
                        .Images.Add("_3402", My.Resources._3402)
                        .Images.Add("_3601", My.Resources._3601)
                        .Images.Add("_3602", My.Resources._3602)
                        .Images.Add("_3901", My.Resources._3901)
                        .Images.Add("_3902", My.Resources._3902)
                        .Images.Add("_4001", My.Resources._4001)
                        .Images.Add("_4002", My.Resources._4002)
                        .Images.Add("_4101", My.Resources._4101)
                        .Images.Add("_4102", My.Resources._4102)
                    End With
                End Function
            End Class


            Protected Friend Class CImageListImageList48X48
                ''' <summary>
                ''' A separate shared list from the other two, empty until CPExpose is first read.
                ''' </summary>
                Private Shared ImageList As New ImageList

                Public Shared ReadOnly Property CPExpose() As ImageList
                    Get
                        ' Same rule as the others: loading runs only while the list holds no
                        ' images.
                        If imageList.Images.Count = 0 Then
                            FInterfaceIni()
                        End If

                        Return imageList
                    End Get
                End Property

                '************************************************************************************************************************************
                ' Purpose: Ini of the current object - it's interface
                ' Inputs: 
                ' Outputs: 
                '*************************************************************************************************************************************
                Private Shared Function FInterfaceIni() As Boolean
                    ' Loads 8 images, with indexes 0 to 7 in add order.
                    With imageList
                        .ColorDepth = ColorDepth.Depth32Bit
                        ' Images in this list are stored at 32 by 32 pixels, the same size as the
                        ' 32 by 32 list.
                        .ImageSize = New Size(32, 32)
                        .Images.Add("_4301", My.Resources._4301)
                        .Images.Add("_4302", My.Resources._4302)
                        .Images.Add("_4501", My.Resources._4501)
                        .Images.Add("_4502", My.Resources._4502)
                        .Images.Add("_4701", My.Resources._4701)
                        .Images.Add("_4702", My.Resources._4702)
                        .Images.Add("_4801", My.Resources._4801)
                        .Images.Add("_4802", My.Resources._4802)
                    End With
                End Function
            End Class


        End Class
    End Class
End Class
