' Adds an Outlook explorer ribbon tab, a matching command bar and a backstage button, all of which
' launch externally configured tools: an archive client, an out-of-office tool and up to three
' programs or web addresses. The constructor reads every label, hide switch and path from per-user
' VB settings under one application key and section, and AddinInitialize then chooses between
' command bar and ribbon by host version. Each ribbon button and its command-bar twin call the
' same private routine. That routine reads its path again at click time, expands environment
' tokens through ClearPathVariables and starts the target through the shell; if a local file is
' missing, it falls back to a sync script in a configured folder. Language buttons save a code and
' relabel the controls through SetButtonLanguage. The nested MAPI class and GetMailHeader read a
' selected mail's transport headers, using PropertyAccessor or raw MAPI depending on the host
' version.
Imports System.ComponentModel
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System
Imports System.Reflection
Imports AddinExpress.MSO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

'''<summary>
'''  Add-in Express Outlook Add-in module
'''</summary>
<Guid("AB8C5AE4-3C31-41C7-9673-0A874EB11E8D"), ProgId("dalmeLia.AddinModule")> _
Public Class AddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    ''' <summary>
    ''' Nearly every ribbon button (AdxRb*) has a command-bar twin (AdxCbb*), and the constructor
    ''' sets caption and visibility on both, so either UI shows the same state.
    ''' </summary>
    Friend WithEvents AdxBuiltInControl1 As AddinExpress.MSO.ADXBuiltInControl
    ''' <summary>
    ''' Repurposes Outlook's own OutOfOffice command in the explorer ribbon; its OnAction handler
    ''' can cancel the built-in action.
    ''' </summary>
    Friend WithEvents AdxRibbonCommand1 As AddinExpress.MSO.ADXRibbonCommand
    Friend WithEvents AdxBackstageView1 As AddinExpress.MSO.ADXBackstageView
    Friend WithEvents AdxBackstageTab1 As AddinExpress.MSO.ADXBackstageTab
    Friend WithEvents AdxBackstageGroup1 As AddinExpress.MSO.ADXBackstageGroup
    ''' <summary>
    ''' Explorer ribbon tab that holds the language, archive, out-of-office and extras groups; the
    ''' constructor replaces its designer caption with the RibbonTagCaption setting.
    ''' </summary>
    Friend WithEvents AdxRTabBralaRia As AddinExpress.MSO.ADXRibbonTab
    Friend WithEvents AdxRibbonGroupArchive As AddinExpress.MSO.ADXRibbonGroup
    Friend WithEvents AdxRbStartOoF As AddinExpress.MSO.ADXRibbonButton
    ''' <summary>
    ''' Command bar that carries the AdxCbb* buttons; InitializeComponent marks it for ribbon use,
    ''' the constructor clears that flag, and AddinInitialize sets it again from the host version.
    ''' </summary>
    Friend WithEvents dalmeLia As AddinExpress.MSO.ADXCommandBar
    Friend WithEvents AdxCbbStartOoF As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents AdxCbbAbout As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents AdxCbbStartArchive As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents AdxRbAbout As AddinExpress.MSO.ADXRibbonButton
    ''' <summary>
    ''' Shared image list that controls reference by index, e.g. 5, 6 and 11 for the three language
    ''' flags and 4 for every out-of-office button.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents AdxRbStartArchive As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents AdxRibbonGroupOoF As AddinExpress.MSO.ADXRibbonGroup
    Friend WithEvents AdxRibbonLanguage As AddinExpress.MSO.ADXRibbonGroup
    Friend WithEvents AdxRBGerman As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents AdxRbEnglish As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents AdxCbbGerman As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents AdxCbbEnglish As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents AdxRibbonInfoGrp As AddinExpress.MSO.ADXRibbonGroup
    Friend WithEvents AdxRbStartPrg1 As ADXRibbonButton
    Friend WithEvents AdxRbStartPrg2 As ADXRibbonButton
    Friend WithEvents AdxRbStartPrg3 As ADXRibbonButton
    Friend WithEvents AdxCbbStartPrg1 As ADXCommandBarButton
    Friend WithEvents AdxCbbStartPrg2 As ADXCommandBarButton
    Friend WithEvents AdxCbbStartPrg3 As ADXCommandBarButton
    ''' <summary>
    ''' Backstage group added to the Information tab next to the hidden built-in out-of-office
    ''' group; it holds the backstage out-of-office button.
    ''' </summary>
    Friend WithEvents AdxBackstageGroup2 As ADXBackstageGroup
    Friend WithEvents AdxBackstageRegularButton1 As ADXBackstageRegularButton
    Friend WithEvents AdxCbbSpain As ADXCommandBarButton
    Friend WithEvents AdxRbSpain As ADXRibbonButton
    ''' <summary>
    ''' Designer container that owns every component created in InitializeComponent; AddinInitialize
    ''' also removes entries from it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddinModule))
        Me.AdxBuiltInControl1 = New AddinExpress.MSO.ADXBuiltInControl(Me.components)
        Me.AdxRibbonCommand1 = New AddinExpress.MSO.ADXRibbonCommand(Me.components)
        Me.AdxBackstageView1 = New AddinExpress.MSO.ADXBackstageView(Me.components)
        Me.AdxBackstageTab1 = New AddinExpress.MSO.ADXBackstageTab(Me.components)
        Me.AdxBackstageGroup1 = New AddinExpress.MSO.ADXBackstageGroup(Me.components)
        Me.AdxBackstageGroup2 = New AddinExpress.MSO.ADXBackstageGroup(Me.components)
        Me.AdxBackstageRegularButton1 = New AddinExpress.MSO.ADXBackstageRegularButton(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.AdxRTabBralaRia = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.AdxRibbonLanguage = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.AdxRbAbout = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRBGerman = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRbEnglish = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRbSpain = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRibbonGroupArchive = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.AdxRbStartArchive = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRibbonGroupOoF = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.AdxRbStartOoF = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRibbonInfoGrp = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.AdxRbStartPrg1 = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRbStartPrg2 = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRbStartPrg3 = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.dalmeLia = New AddinExpress.MSO.ADXCommandBar(Me.components)
        Me.AdxCbbAbout = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.AdxCbbStartArchive = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.AdxCbbStartOoF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.AdxCbbGerman = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.AdxCbbEnglish = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.AdxCbbSpain = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.AdxCbbStartPrg1 = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.AdxCbbStartPrg2 = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.AdxCbbStartPrg3 = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        '
        'AdxBuiltInControl1
        '
        Me.AdxBuiltInControl1.CommandBar = Nothing
        Me.AdxBuiltInControl1.ControlTag = "459ecaa6-d1dc-454a-b576-484dc25619a4"
        Me.AdxBuiltInControl1.Id = 5621
        '
        'AdxRibbonCommand1
        '
        Me.AdxRibbonCommand1.Id = "adxRibbonCommand_af0725d66fec4af4b9afbc4b1401948c"
        Me.AdxRibbonCommand1.IdMso = "OutOfOffice"
        Me.AdxRibbonCommand1.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxBackstageView1
        '
        Me.AdxBackstageView1.Controls.Add(Me.AdxBackstageTab1)
        Me.AdxBackstageView1.Id = "adxBackstageView_8d42e9d043d94e9496d9fd9d2df41305"
        Me.AdxBackstageView1.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxBackstageTab1
        '
        Me.AdxBackstageTab1.Caption = "Information"
        Me.AdxBackstageTab1.FirstColumn.Add(Me.AdxBackstageGroup1)
        Me.AdxBackstageTab1.FirstColumn.Add(Me.AdxBackstageGroup2)
        Me.AdxBackstageTab1.Id = "adxBackstageTab_d5744647b0c64d15b301d7f2da8576c6"
        Me.AdxBackstageTab1.IdMso = "TabAccounts"
        Me.AdxBackstageTab1.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxBackstageGroup1
        '
        Me.AdxBackstageGroup1.Caption = "AdxBackstageGroup1"
        Me.AdxBackstageGroup1.Id = "adxBackstageGroup_0ae75f1d4a2a45acba065c908b615948"
        Me.AdxBackstageGroup1.IdMso = "GroupOutOfOffice"
        Me.AdxBackstageGroup1.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        Me.AdxBackstageGroup1.Visible = False
        '
        'AdxBackstageGroup2
        '
        Me.AdxBackstageGroup2.Caption = "Out-of-Office Manager"
        Me.AdxBackstageGroup2.HelperText = "Out-of-Office Manager"
        Me.AdxBackstageGroup2.Id = "adxBackstageGroup_a3651a6e010f41a099f84a5cd3f8cbc9"
        Me.AdxBackstageGroup2.InsertBeforeId = "AddinDisabledGroup"
        Me.AdxBackstageGroup2.PrimaryItem.Add(Me.AdxBackstageRegularButton1)
        Me.AdxBackstageGroup2.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxBackstageRegularButton1
        '
        Me.AdxBackstageRegularButton1.Caption = "Out-of-Office"
        Me.AdxBackstageRegularButton1.Id = "adxBackstageRegularButton_74d1fd0cc307411982ee5cad8733cc9c"
        Me.AdxBackstageRegularButton1.Image = 4
        Me.AdxBackstageRegularButton1.ImageList = Me.ImageList2
        Me.AdxBackstageRegularButton1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxBackstageRegularButton1.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "data_information.png")
        Me.ImageList2.Images.SetKeyName(1, "data_connection.png")
        Me.ImageList2.Images.SetKeyName(2, "data_out.png")
        Me.ImageList2.Images.SetKeyName(3, "mail_out.png")
        Me.ImageList2.Images.SetKeyName(4, "date_time.png")
        Me.ImageList2.Images.SetKeyName(5, "flag_germany.png")
        Me.ImageList2.Images.SetKeyName(6, "flag_united_kingdom.png")
        Me.ImageList2.Images.SetKeyName(7, "window_application.ico")
        Me.ImageList2.Images.SetKeyName(8, "window_gear.ico")
        Me.ImageList2.Images.SetKeyName(9, "document.ico")
        Me.ImageList2.Images.SetKeyName(10, "window_information.ico")
        Me.ImageList2.Images.SetKeyName(11, "flag_spain.png")
        '
        'AdxRTabBralaRia
        '
        Me.AdxRTabBralaRia.Caption = "bralaria"
        Me.AdxRTabBralaRia.Controls.Add(Me.AdxRibbonLanguage)
        Me.AdxRTabBralaRia.Controls.Add(Me.AdxRibbonGroupArchive)
        Me.AdxRTabBralaRia.Controls.Add(Me.AdxRibbonGroupOoF)
        Me.AdxRTabBralaRia.Controls.Add(Me.AdxRibbonInfoGrp)
        Me.AdxRTabBralaRia.Id = "adxRibbonTab_77827d3c910e41cab12d052304404911"
        Me.AdxRTabBralaRia.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRibbonLanguage
        '
        Me.AdxRibbonLanguage.Caption = "Info"
        Me.AdxRibbonLanguage.Controls.Add(Me.AdxRbAbout)
        Me.AdxRibbonLanguage.Controls.Add(Me.AdxRBGerman)
        Me.AdxRibbonLanguage.Controls.Add(Me.AdxRbEnglish)
        Me.AdxRibbonLanguage.Controls.Add(Me.AdxRbSpain)
        Me.AdxRibbonLanguage.Id = "adxRibbonGroup_461a898f3280411ebfd7da8536f4d471"
        Me.AdxRibbonLanguage.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonLanguage.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRbAbout
        '
        Me.AdxRbAbout.Caption = "Information"
        Me.AdxRbAbout.Id = "adxRibbonButton_e9cab081e2c94ff5ac4b55032105c8b6"
        Me.AdxRbAbout.Image = 0
        Me.AdxRbAbout.ImageList = Me.ImageList2
        Me.AdxRbAbout.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRbAbout.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRBGerman
        '
        Me.AdxRBGerman.Caption = "Deutsch"
        Me.AdxRBGerman.Id = "adxRibbonButton_5af3f100b1134b5baaa810d0071bf07d"
        Me.AdxRBGerman.Image = 5
        Me.AdxRBGerman.ImageList = Me.ImageList2
        Me.AdxRBGerman.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRBGerman.Pressed = True
        Me.AdxRBGerman.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRbEnglish
        '
        Me.AdxRbEnglish.Caption = "English"
        Me.AdxRbEnglish.Id = "adxRibbonButton_ebebfd72b40648c7b61bb4a3a506ce66"
        Me.AdxRbEnglish.Image = 6
        Me.AdxRbEnglish.ImageList = Me.ImageList2
        Me.AdxRbEnglish.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRbEnglish.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRbSpain
        '
        Me.AdxRbSpain.Caption = "Spain"
        Me.AdxRbSpain.Id = "adxRibbonButton_2957f4016bb842ec8bcfccd84abce190"
        Me.AdxRbSpain.Image = 11
        Me.AdxRbSpain.ImageList = Me.ImageList2
        Me.AdxRbSpain.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRbSpain.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRibbonGroupArchive
        '
        Me.AdxRibbonGroupArchive.Caption = "CI-Archive"
        Me.AdxRibbonGroupArchive.Controls.Add(Me.AdxRbStartArchive)
        Me.AdxRibbonGroupArchive.Id = "adxRibbonGroup_e41a53158a9a4336beadc283fd0c2720"
        Me.AdxRibbonGroupArchive.Image = 0
        Me.AdxRibbonGroupArchive.ImageList = Me.ImageList2
        Me.AdxRibbonGroupArchive.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonGroupArchive.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRbStartArchive
        '
        Me.AdxRbStartArchive.Caption = "CI-Archive starten"
        Me.AdxRbStartArchive.Id = "adxRibbonButton_bb189ed08cf345808f8a7272255e0cc8"
        Me.AdxRbStartArchive.Image = 1
        Me.AdxRbStartArchive.ImageList = Me.ImageList2
        Me.AdxRbStartArchive.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRbStartArchive.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        Me.AdxRbStartArchive.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        '
        'AdxRibbonGroupOoF
        '
        Me.AdxRibbonGroupOoF.Caption = "CI-Out-of-Office"
        Me.AdxRibbonGroupOoF.Controls.Add(Me.AdxRbStartOoF)
        Me.AdxRibbonGroupOoF.Id = "adxRibbonGroup_b526dae74ed9464ea23240d7814a75b5"
        Me.AdxRibbonGroupOoF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonGroupOoF.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRbStartOoF
        '
        Me.AdxRbStartOoF.Caption = "Automatische Antworten"
        Me.AdxRbStartOoF.Id = "adxRibbonButton_813605d1b3764f5fadc21968f1ef6bf4"
        Me.AdxRbStartOoF.Image = 4
        Me.AdxRbStartOoF.ImageList = Me.ImageList2
        Me.AdxRbStartOoF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRbStartOoF.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        Me.AdxRbStartOoF.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        '
        'AdxRibbonInfoGrp
        '
        Me.AdxRibbonInfoGrp.Caption = "Extras"
        Me.AdxRibbonInfoGrp.Controls.Add(Me.AdxRbStartPrg1)
        Me.AdxRibbonInfoGrp.Controls.Add(Me.AdxRbStartPrg2)
        Me.AdxRibbonInfoGrp.Controls.Add(Me.AdxRbStartPrg3)
        Me.AdxRibbonInfoGrp.Id = "adxRibbonGroup_c93627a91a8845988529322db45e8026"
        Me.AdxRibbonInfoGrp.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonInfoGrp.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        '
        'AdxRbStartPrg1
        '
        Me.AdxRbStartPrg1.Caption = "Programm 1 starten"
        Me.AdxRbStartPrg1.Id = "adxRibbonButton_5b3b5bbe35ca4cf2936f90e5e4256159"
        Me.AdxRbStartPrg1.Image = 7
        Me.AdxRbStartPrg1.ImageList = Me.ImageList2
        Me.AdxRbStartPrg1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRbStartPrg1.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        Me.AdxRbStartPrg1.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        '
        'AdxRbStartPrg2
        '
        Me.AdxRbStartPrg2.Caption = "Programm 2 starten"
        Me.AdxRbStartPrg2.Id = "adxRibbonButton_007368798444437899de11a04f7e6784"
        Me.AdxRbStartPrg2.Image = 8
        Me.AdxRbStartPrg2.ImageList = Me.ImageList2
        Me.AdxRbStartPrg2.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRbStartPrg2.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        Me.AdxRbStartPrg2.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        '
        'AdxRbStartPrg3
        '
        Me.AdxRbStartPrg3.Caption = "Programm 3 starten"
        Me.AdxRbStartPrg3.Id = "adxRibbonButton_d98eb5a7647040c486c99e43af1f9b05"
        Me.AdxRbStartPrg3.Image = 9
        Me.AdxRbStartPrg3.ImageList = Me.ImageList2
        Me.AdxRbStartPrg3.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRbStartPrg3.Ribbons = AddinExpress.MSO.ADXRibbons.adxRibbonOutlookExplorer
        Me.AdxRbStartPrg3.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        '
        'dalmeLia
        '
        Me.dalmeLia.CommandBarName = "dalmeLia"
        Me.dalmeLia.CommandBarTag = "53691762-e2d4-4dc9-bbe2-1a524eded4ea"
        Me.dalmeLia.Controls.Add(Me.AdxCbbAbout)
        Me.dalmeLia.Controls.Add(Me.AdxCbbStartArchive)
        Me.dalmeLia.Controls.Add(Me.AdxCbbStartOoF)
        Me.dalmeLia.Controls.Add(Me.AdxCbbGerman)
        Me.dalmeLia.Controls.Add(Me.AdxCbbEnglish)
        Me.dalmeLia.Controls.Add(Me.AdxCbbSpain)
        Me.dalmeLia.Controls.Add(Me.AdxCbbStartPrg1)
        Me.dalmeLia.Controls.Add(Me.AdxCbbStartPrg2)
        Me.dalmeLia.Controls.Add(Me.AdxCbbStartPrg3)
        Me.dalmeLia.SupportedApps = AddinExpress.MSO.ADXOfficeHostApp.ohaOutlook
        Me.dalmeLia.Temporary = True
        Me.dalmeLia.UpdateCounter = 18
        Me.dalmeLia.UseForRibbon = True
        '
        'AdxCbbAbout
        '
        Me.AdxCbbAbout.Caption = "Information"
        Me.AdxCbbAbout.ControlTag = "8896e98e-ce97-4394-8cd2-ec037c4a75ef"
        Me.AdxCbbAbout.Image = 0
        Me.AdxCbbAbout.ImageList = Me.ImageList2
        Me.AdxCbbAbout.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbAbout.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIcon
        Me.AdxCbbAbout.Temporary = True
        Me.AdxCbbAbout.UpdateCounter = 7
        '
        'AdxCbbStartArchive
        '
        Me.AdxCbbStartArchive.Caption = "CI-Archive starten"
        Me.AdxCbbStartArchive.ControlTag = "2ff3f9c2-2cdb-4018-88da-3fe6d21855d5"
        Me.AdxCbbStartArchive.Image = 1
        Me.AdxCbbStartArchive.ImageList = Me.ImageList2
        Me.AdxCbbStartArchive.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbStartArchive.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.AdxCbbStartArchive.Temporary = True
        Me.AdxCbbStartArchive.UpdateCounter = 7
        '
        'AdxCbbStartOoF
        '
        Me.AdxCbbStartOoF.Caption = "Automatische Antworten"
        Me.AdxCbbStartOoF.ControlTag = "32f38802-0232-44cf-9d63-52fa11aa28f6"
        Me.AdxCbbStartOoF.Image = 4
        Me.AdxCbbStartOoF.ImageList = Me.ImageList2
        Me.AdxCbbStartOoF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbStartOoF.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIcon
        Me.AdxCbbStartOoF.Temporary = True
        Me.AdxCbbStartOoF.UpdateCounter = 7
        '
        'AdxCbbGerman
        '
        Me.AdxCbbGerman.Caption = "Deutsch"
        Me.AdxCbbGerman.ControlTag = "326e1a45-dbcb-4f44-ae7f-107dbaec8ed7"
        Me.AdxCbbGerman.Image = 5
        Me.AdxCbbGerman.ImageList = Me.ImageList2
        Me.AdxCbbGerman.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbGerman.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIcon
        Me.AdxCbbGerman.Temporary = True
        Me.AdxCbbGerman.UpdateCounter = 7
        '
        'AdxCbbEnglish
        '
        Me.AdxCbbEnglish.Caption = "Englisch"
        Me.AdxCbbEnglish.ControlTag = "7647a263-a0a2-4c24-b2f8-afdaed30ad97"
        Me.AdxCbbEnglish.Image = 6
        Me.AdxCbbEnglish.ImageList = Me.ImageList2
        Me.AdxCbbEnglish.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbEnglish.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIcon
        Me.AdxCbbEnglish.Temporary = True
        Me.AdxCbbEnglish.UpdateCounter = 7
        '
        'AdxCbbSpain
        '
        Me.AdxCbbSpain.Caption = "Spain"
        Me.AdxCbbSpain.ControlTag = "fa11d218-3c12-47f5-be69-43a63a340862"
        Me.AdxCbbSpain.Image = 11
        Me.AdxCbbSpain.ImageList = Me.ImageList2
        Me.AdxCbbSpain.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbSpain.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIcon
        Me.AdxCbbSpain.Temporary = True
        Me.AdxCbbSpain.UpdateCounter = 12
        '
        'AdxCbbStartPrg1
        '
        Me.AdxCbbStartPrg1.Caption = "Programm 1 starten"
        Me.AdxCbbStartPrg1.ControlTag = "9d21eb24-883a-457a-b906-d57b2d8e06f7"
        Me.AdxCbbStartPrg1.Image = 8
        Me.AdxCbbStartPrg1.ImageList = Me.ImageList2
        Me.AdxCbbStartPrg1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbStartPrg1.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.AdxCbbStartPrg1.Temporary = True
        Me.AdxCbbStartPrg1.UpdateCounter = 12
        '
        'AdxCbbStartPrg2
        '
        Me.AdxCbbStartPrg2.Caption = "Programm 2 starten"
        Me.AdxCbbStartPrg2.ControlTag = "694d662b-bf01-4d45-92d2-3b0719f87e19"
        Me.AdxCbbStartPrg2.Image = 8
        Me.AdxCbbStartPrg2.ImageList = Me.ImageList2
        Me.AdxCbbStartPrg2.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbStartPrg2.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.AdxCbbStartPrg2.Temporary = True
        Me.AdxCbbStartPrg2.UpdateCounter = 5
        '
        'AdxCbbStartPrg3
        '
        Me.AdxCbbStartPrg3.Caption = "Programm 3 starten"
        Me.AdxCbbStartPrg3.ControlTag = "a8fc4c4f-33b7-4542-a52d-0b46ef5b7554"
        Me.AdxCbbStartPrg3.Image = 9
        Me.AdxCbbStartPrg3.ImageList = Me.ImageList2
        Me.AdxCbbStartPrg3.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxCbbStartPrg3.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIconAndCaption
        Me.AdxCbbStartPrg3.Temporary = True
        Me.AdxCbbStartPrg3.UpdateCounter = 5
        '
        'AddinModule
        '
        Me.AddinName = "dalmeLia"
        Me.PageTitle = "DalmeLia"
        Me.PageType = "dalmeLia.ArchivePropertyPage"
        Me.RegisterForAllUsers = True
        Me.SupportedApps = AddinExpress.MSO.ADXOfficeHostApp.ohaOutlook

    End Sub

    ''' <summary>
    ''' Creates the container on first request, so callers never receive Nothing, even before
    ''' InitializeComponent has run.
    ''' </summary>
    Public Overrides Function GetContainer() As System.ComponentModel.IContainer
        If components Is Nothing Then _
            components = New System.ComponentModel.Container()
        Return components
    End Function

    ''' <summary>
    ''' COM registration hook: the runtime calls it when the assembly is registered for COM, and the
    ''' library's ADXRegister does the registration work.
    ''' </summary>
    <ComRegisterFunctionAttribute()> _
    Public Shared Sub AddinRegister(ByVal t As Type)
        ADXAddinModule.ADXRegister(t)
    End Sub
    ''' <summary>
    ''' Counterpart hook that the runtime calls when the assembly is unregistered from COM.
    ''' </summary>
    <ComUnregisterFunctionAttribute()> _
    Public Shared Sub AddinUnregister(ByVal t As Type)
        ADXAddinModule.ADXUnregister(t)
    End Sub
    'Do not use the InitializeComponent or UninstallControls methods,
    'Do not change the AddinModule constructor, FinalizeComponent and FinalReleaseComObject methods
    Public Overrides Sub UninstallControls()
        MyBase.UninstallControls()
    End Sub
  
#Region "Public Methods"
    ''' <summary>
    ''' Progress form that DoProcess shows and EndProcess disposes; of the shown code, only
    ''' StartDialog uses the pair, around the archive launch.
    ''' </summary>
    Dim fProcess As ProcessForm
    ''' <summary>
    ''' Holds the current language code; the constructor loads it from the SetLanguage setting, and
    ''' every language button handler overwrites it.
    ''' </summary>
    Public cLanguage As New clsLanguage
    ''' <summary>
    ''' Text shown as the version line of the About dialog.
    ''' </summary>
    Public MyVersion As String = "3.0.5"
    ''' <summary>
    ''' When True, the built-in out-of-office control and ribbon command are cancelled and StartOoF
    ''' runs in their place; the value comes from the CaptureCommand setting.
    ''' </summary>
    Dim bCaptureCommand As Boolean = False
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' InitializeComponent leaves UseForRibbon True; this clears it, and AddinInitialize later
        ' sets the final value from the host version.
        Me.dalmeLia.UseForRibbon = False


        Dim InfoGroup As String
        Dim RibbonTagCaption As String
        Dim ArchiveMailMSG As String
        Dim HideGroupArchive As String
        Dim HideGroupOOF As String

        'Register / Hide GroupArchive / Hide GroupOOF
        InfoGroup = GetSetting("bralaria GmbH", "dalmeLia", "RibbonGroupCaption", "©bralaria 2013-2015")
        RibbonTagCaption = GetSetting("bralaria GmbH", "dalmeLia", "RibbonTagCaption", "bralaria")
        ArchiveMailMSG = GetSetting("bralaria GmbH", "dalmeLia", "ArchiveRestoreMail", "")
        ' Hide flags are stored as text and converted with CBool, so "True", "False" in any case,
        ' or a number all work; any other text makes CBool throw InvalidCastException out of the
        ' constructor.
        HideGroupArchive = GetSetting("bralaria GmbH", "dalmeLia", "HideGroupArchive", "False")
        HideGroupOOF = GetSetting("bralaria GmbH", "dalmeLia", "HideGroupOOF", "False")
        ' On the ribbon, a hidden group also hides its buttons, whatever their own flags say. The
        ' command-bar twins are not in these groups, so they follow only the per-button flags read
        ' below.
        AdxRibbonGroupArchive.Visible = Not CBool(HideGroupArchive)
        AdxRibbonGroupOoF.Visible = Not CBool(HideGroupOOF)

        'Hide Infobar / Hide Archive / Hide OOF
        Dim bInfoHide As String         'Hide
        Dim bArcStartHide As String     'Hide
        Dim bArcRestoreHide As String   'Hide
        Dim bArcShowHide As String      'Hide
        Dim bOofStartHide As String     'Hide
        bInfoHide = GetSetting("bralaria GmbH", "dalmeLia", "bnInfoHide", "False")
        bArcStartHide = GetSetting("bralaria GmbH", "dalmeLia", "bnArcStartHide", "False")
        bArcRestoreHide = GetSetting("bralaria GmbH", "dalmeLia", "bnArcRestoreHide", "False")
        bArcShowHide = GetSetting("bralaria GmbH", "dalmeLia", "bnArcShowHide", "False")
        bOofStartHide = GetSetting("bralaria GmbH", "dalmeLia", "bnOofStartHide", "False")

        ' This visibility is provisional: the regHideInfo assignment further down sets both About
        ' buttons again, so that flag wins over bnInfoHide.
        AdxRbAbout.Visible = Not CBool(bInfoHide)
        AdxCbbAbout.Visible = Not CBool(bInfoHide)
        AdxRTabBralaRia.Caption = RibbonTagCaption
        cLanguage.myLanguage = GetSetting("bralaria GmbH", "dalmeLia", "SetLanguage", "de")
        ' Sets the pressed state and the language captions now; the About caption set here is
        ' replaced a few steps later by regHeaderInfo.
        SetButtonLanguage(cLanguage.myLanguage)
        AdxRbStartArchive.Visible = Not CBool(bArcStartHide)
        AdxCbbStartArchive.Visible = Not CBool(bArcStartHide)
        AdxRbStartOoF.Visible = Not CBool(bOofStartHide)
        AdxCbbStartOoF.Visible = Not CBool(bOofStartHide)


        'Get Value DisableOOFCommand / DisableOOFButton
        Dim bDisableOOFCommand As Boolean
        Dim bDisableOOFButton As Boolean
        bDisableOOFCommand = CBool(GetSetting("bralaria GmbH", "dalmeLia", "DisableOOFCommand", "False"))
        bDisableOOFButton = CBool(GetSetting("bralaria GmbH", "dalmeLia", "DisableOOFButton", "False"))
        bCaptureCommand = CBool(GetSetting("bralaria GmbH", "dalmeLia", "CaptureCommand", "False"))
        ' The OutOfOffice command stays active unless DisableOOFCommand is True; the backstage
        ' view, by contrast, is enabled only when DisableOOFButton is True.
        AdxRibbonCommand1.Enabled = Not bDisableOOFCommand
        AdxBackstageView1.Enabled = bDisableOOFButton


        'Register Caption LanguageInfobox
        Dim regHeaderInfo As String
        Dim regHeaderPrg1 As String
        Dim regHeaderPrg2 As String
        Dim regHeaderPrg3 As String

        Dim regHideInfo As Boolean
        Dim regHidePrg1 As Boolean
        Dim regHidePrg2 As Boolean
        Dim regHidePrg3 As Boolean

        Dim regPrg1 As String
        Dim regPrg2 As String
        Dim regPrg3 As String

        regHeaderInfo = GetSetting("bralaria GmbH", "dalmeLia", "regHeaderInfo", "Information")
        regHeaderPrg1 = GetSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg1", "Start 1")
        regHeaderPrg2 = GetSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg2", "Start 2")
        regHeaderPrg3 = GetSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg3", "Start 3")

        regHideInfo = CBool(GetSetting("bralaria GmbH", "dalmeLia", "regHideInfo", "False"))
        regHidePrg1 = CBool(GetSetting("bralaria GmbH", "dalmeLia", "regHidePrg1", "False"))
        regHidePrg2 = CBool(GetSetting("bralaria GmbH", "dalmeLia", "regHidePrg2", "False"))
        regHidePrg3 = CBool(GetSetting("bralaria GmbH", "dalmeLia", "regHidePrg3", "False"))

        regPrg1 = GetSetting("bralaria GmbH", "dalmeLia", "regPrg1", "")
        regPrg2 = GetSetting("bralaria GmbH", "dalmeLia", "regPrg2", "")
        regPrg3 = GetSetting("bralaria GmbH", "dalmeLia", "regPrg3", "")
        ' A program without a path is always hidden, whatever its hide flag. For example, with
        ' regPrg1 set and regPrg2 and regPrg3 empty, buttons 2 and 3 are hidden and the Extras
        ' group stays visible.
        If String.IsNullOrEmpty(regPrg1) Then regHidePrg1 = True
        If String.IsNullOrEmpty(regPrg2) Then regHidePrg2 = True
        If String.IsNullOrEmpty(regPrg3) Then regHidePrg3 = True
        ' The group is hidden only when all three program buttons are hidden; otherwise its
        ' visibility is left unchanged here.
        If regHidePrg1 And regHidePrg2 And regHidePrg3 Then
            AdxRibbonInfoGrp.Visible = False
        End If

        AdxRTabBralaRia.Caption = RibbonTagCaption
        ' The Extras group caption comes from the RibbonGroupCaption setting read at the top, not
        ' from the designer.
        AdxRibbonInfoGrp.Caption = InfoGroup
        AdxRbAbout.Visible = Not regHideInfo
        AdxCbbAbout.Visible = Not regHideInfo

        AdxRbStartPrg1.Visible = Not regHidePrg1
        AdxCbbStartPrg1.Visible = Not regHidePrg1
        AdxCbbStartPrg2.Visible = Not regHidePrg2
        AdxRbStartPrg2.Visible = Not regHidePrg2
        AdxRbStartPrg3.Visible = Not regHidePrg3
        AdxCbbStartPrg3.Visible = Not regHidePrg3


        ' These configured captions override the About caption set by SetButtonLanguage, but a
        ' later language click resets it to SetButtonLanguage's fixed text. The program buttons
        ' have no language-dependent caption, so these are their only runtime labels.
        AdxRbAbout.Caption = regHeaderInfo
        AdxCbbAbout.Caption = regHeaderInfo
        AdxRbStartPrg1.Caption = regHeaderPrg1
        AdxCbbStartPrg1.Caption = regHeaderPrg1
        AdxRbStartPrg2.Caption = regHeaderPrg2
        AdxCbbStartPrg2.Caption = regHeaderPrg2
        AdxRbStartPrg3.Caption = regHeaderPrg3
        AdxCbbStartPrg3.Caption = regHeaderPrg3

        ' Only with multilanguage active are the German and English buttons shown.
        Dim bMultiLanguage As Boolean = Not CBool(GetSetting("bralaria GmbH", "dalmeLia", "DeactivateMultiLanguage", "false"))
        AdxRBGerman.Visible = bMultiLanguage
        AdxRbEnglish.Visible = bMultiLanguage
        ' The Spanish buttons are hidden in every case, whatever the multilanguage setting.
        AdxRbSpain.Visible = False

        AdxCbbGerman.Visible = bMultiLanguage
        AdxCbbEnglish.Visible = bMultiLanguage
        AdxCbbSpain.Visible = False
    End Sub
    ''' <summary>
    ''' Clears all three pressed flags first, so exactly one language button ends up pressed. The
    ''' comparison ignores case, so "EN" selects English. "es" only presses the Spanish button and
    ''' leaves the captions from the previous call or the designer. Any other code, "de" or an
    ''' unknown one such as "fr", falls through to German.
    ''' </summary>
    Private Sub SetButtonLanguage(ByVal sLng As String)
        AdxRbEnglish.Pressed = False
        AdxRbSpain.Pressed = False
        AdxRBGerman.Pressed = False
        If sLng.ToLower = "en" Then
            AdxRbEnglish.Pressed = True
            AdxRbAbout.Caption = "Information..."
            AdxCbbAbout.Caption = "Information..."
            AdxRbStartArchive.Caption = "Start CI-Archive..."
            AdxCbbStartArchive.Caption = "Start CI-Archive..."
            AdxRbStartOoF.Caption = "Automatic Reply"
            AdxCbbStartOoF.Caption = "Automatic Reply"
            AdxRbEnglish.Caption = "English"
            AdxCbbEnglish.Caption = "English"
            AdxRBGerman.Caption = "German"
            AdxCbbGerman.Caption = "German"
            AdxRbSpain.Caption = "Spain"
            AdxCbbSpain.Caption = "Spain"

        ElseIf sLng.ToLower = "es" Then
            AdxRbSpain.Pressed = True
        Else
            AdxRBGerman.Pressed = True
            AdxRbAbout.Caption = "Information..."
            AdxCbbAbout.Caption = "Information..."
            AdxRbStartArchive.Caption = "CI-Archive starten..."
            AdxCbbStartArchive.Caption = "CI-Archive starten..."
            AdxRbStartOoF.Caption = "Automatische Antworten"
            AdxCbbStartOoF.Caption = "Automatische Antworten"
            AdxRbEnglish.Caption = "Englisch"
            AdxCbbEnglish.Caption = "Englisch"
            AdxRBGerman.Caption = "Deutsch"
            AdxCbbGerman.Caption = "Deutsch"
            AdxRbSpain.Caption = "Spanisch"
            AdxCbbSpain.Caption = "Spanisch"
        End If
    End Sub
    ''' <summary>
    ''' Shows the About dialog modally with the version line filled in and disposes it after it
    ''' closes; any exception is shown in full through ToString, stack trace included.
    ''' </summary>
    Private Sub DoAbout()
        Try
            Dim fAbout As New AboutForm()

            fAbout.lblVersion.Text = String.Format("Version: {0}", MyVersion)

            fAbout.ShowDialog()
            fAbout.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the path at click time, so a changed setting applies without a restart. A number other
    ''' than 1 to 3 leaves Path empty; that is not an http address and fails File.Exists, so the
    ''' user sees "File not found: " followed by no name.
    ''' </summary>
    Private Sub StartDialogButton(ByVal ButtonNr As Integer)
        Try
            Dim Path As String
            Path = String.Empty
            Select Case ButtonNr
                Case 1 : Path = GetSetting("bralaria GmbH", "dalmeLia", "regPrg1", "")
                Case 2 : Path = GetSetting("bralaria GmbH", "dalmeLia", "regPrg2", "")
                Case 3 : Path = GetSetting("bralaria GmbH", "dalmeLia", "regPrg3", "")
            End Select

            Path = ClearPathVariables(Path)
            ' Values starting with http skip the file check and go straight to the shell; the
            ' match ignores case because ClearPathVariables has already lowercased the value.
            If Not Path.ToLower.StartsWith("http") Then
                If Not System.IO.File.Exists(Path) Then
                    MessageBox.Show("File not found: " & Path, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Exit Try leaves the block without starting anything.
                    Exit Try
                End If
            End If

            Dim myProcess As New Process()
            myProcess.StartInfo.FileName = Path
            ' With shell execute, documents and web addresses open through their associated
            ' application, not only executables.
            myProcess.StartInfo.UseShellExecute = True
            myProcess.StartInfo.RedirectStandardOutput = False

            myProcess.Start()
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Shows the progress form without blocking, at location (0, 0); any failure is swallowed so
    ''' the archive start still goes ahead.
    ''' </summary>
    Private Sub DoProcess()
        Try
            fProcess = New ProcessForm()
            fProcess.Location = New System.Drawing.Point(0, 0)
            fProcess.Show()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Disposing closes the form that DoProcess showed; if the form was never created, the
    ''' resulting exception is swallowed.
    ''' </summary>
    Private Sub EndProcess()
        Try
            fProcess.Dispose()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Runs synchronously on the UI thread; Process.Start does not wait, so the progress form stays
    ''' up only while paths are checked and the process is started, not while the archive client
    ''' runs.
    ''' </summary>
    Private Sub StartDialog()
        DoProcess()

        Dim Path As String
        Dim PathNet As String
        Dim Server As String
        Dim Params As String
        ' ArchiveExePath is the client to launch; ArchiveAtSrv, read below, is the folder searched
        ' for the sync script if the client file is missing.
        PathNet = GetSetting("bralaria GmbH", "dalmeLia", "ArchiveExePath", "")
        PathNet = ClearPathVariables(PathNet)

        Server = GetSetting("bralaria GmbH", "dalmeLia", "ArchivePath", "")
        Server = ClearPathVariables(Server)
        If Not Server.EndsWith("\") Then Server = Server & "\"

        Path = GetSetting("bralaria GmbH", "dalmeLia", "ArchiveAtSrv", "")
        Path = ClearPathVariables(Path)
        ' Ensures a trailing backslash so that StartArchive can append the script name directly.
        If Not Path.EndsWith("\") Then Path = Path & "\"

        ' Surrounding spaces are trimmed before the arguments reach the client.
        Params = GetSetting("bralaria GmbH", "dalmeLia", "ArchiveParams", "").Trim()

        StartArchive(PathNet, Path, Params)

        EndProcess()
    End Sub
    ''' <summary>
    ''' Lowercases the value before each replacement, so tokens match in any case (%TEMP% or %temp%)
    ''' and folders inserted by earlier steps are lowercased by later ones; only text inserted by
    ''' the final %programfiles% step keeps its case. For example, "%APPDATA%\Tool\Run.exe" becomes
    ''' the lowercased roaming application-data folder followed by "\tool\run.exe". An unset
    ''' variable is replaced by an empty string, so the token simply disappears.
    ''' </summary>
    Private Function ClearPathVariables(ByVal sVal As String) As String
        sVal = sVal.ToLower.Replace("%localappdata%", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
        sVal = sVal.ToLower.Replace("%appdata%", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        sVal = sVal.ToLower.Replace("%logonserver%", Environ("logonserver"))
        sVal = sVal.ToLower.Replace("%temp%", Environ("temp"))
        sVal = sVal.ToLower.Replace("%programfiles(x86)%", Environ("programfiles(x86)"))
        sVal = sVal.ToLower.Replace("%programfiles%", Environ("programfiles"))
        Return sVal
    End Function
    ''' <summary>
    ''' If the client file is missing and a folder is given, the sync script in that folder is
    ''' started and the user is asked to retry. An exception, such as a denied start, is shown in a
    ''' message.
    ''' </summary>
    Private Sub StartArchive(ByVal strPath As String, ByVal ServerAdress As String, ByVal strParameter As String)
        Try
            ' Pumps pending window messages so that the progress form shown just before can paint
            ' before the file checks and the launch block the UI thread.
            Application.DoEvents()

            ' Values starting with http skip the existence check and are launched directly.
            If Not strPath.ToLower.StartsWith("http") Then
                If Not System.IO.File.Exists(strPath) Then
                    If Not String.IsNullOrEmpty(ServerAdress) Then
                        If Not ServerAdress.EndsWith("\") Then ServerAdress = ServerAdress & "\"
                        ' The sync script is expected under a fixed file name inside the
                        ' configured folder.
                        Dim syncScript As String = ServerAdress & "CI-Archive-Sync-Net.VBS"
                        If Not System.IO.File.Exists(syncScript) Then
                            MessageBox.Show("Datei " & strPath & " UND " & syncScript & " nicht gefunden." & Environment.NewLine & "Wenden Sie sich an Ihren Administrator.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        Dim syncProcess As New Process()
                        syncProcess.StartInfo.FileName = syncScript
                        syncProcess.StartInfo.UseShellExecute = True
                        syncProcess.StartInfo.RedirectStandardOutput = False

                        ' The script is started without waiting; the client itself is not launched
                        ' on this click, and the message below asks the user to retry once the
                        ' sync has had time to run.
                        syncProcess.Start()
                    End If
                    MessageBox.Show("Datei " & strPath & " nicht gefunden. Die automatische Synchronisation wurde gestartet. Versuchen Sie es in wenigen Minuten erneut." & Environment.NewLine & "Wenden Sie sich an Ihren Administrator.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If


            Dim archiveProcess As New Process()
            archiveProcess.StartInfo.FileName = strPath
            archiveProcess.StartInfo.UseShellExecute = True
            archiveProcess.StartInfo.RedirectStandardOutput = False
            ' The parameters are passed unchanged as a single argument string.
            archiveProcess.StartInfo.Arguments = strParameter

            archiveProcess.Start()
        Catch ex As Exception
            ' Shows only the exception message, unlike StartDialogButton, which shows the full
            ' exception text.
            MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub DoEventsCycle(ByVal cnt As Integer)
        ' Calls DoEvents cnt + 1 times because the loop bounds are inclusive; cnt = 0 still pumps
        ' once, and a negative count pumps none.
        For i As Integer = 0 To cnt
            Application.DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' Follows the same pattern as StartArchive but with its own settings and script name: expand
    ''' the start file, check it, fall back to the sync script in OOFPath, otherwise launch with
    ''' OOFParams. No Try block wraps these starts, so a failure from Process.Start propagates to
    ''' the calling event handler.
    ''' </summary>
    Private Sub StartOoF()
        Dim OOFStartFile As String
        Dim OOFParams As String
        Dim OOFPath As String

        OOFStartFile = GetSetting("bralaria GmbH", "dalmeLia", "OOFStartFile", "")
        OOFStartFile = ClearPathVariables(OOFStartFile)


        ' The check runs after expansion, so a value made only of an unset variable token also
        ' counts as empty.
        If String.IsNullOrEmpty(OOFStartFile) Then
            MessageBox.Show("Dateiname nicht angegeben für OOF-Manager!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        OOFParams = GetSetting("bralaria GmbH", "dalmeLia", "OOFParams", "").Trim
        OOFPath = GetSetting("bralaria GmbH", "dalmeLia", "OOFPath", "").Trim
        OOFPath = ClearPathVariables(OOFPath)

        If Not OOFStartFile.ToLower.StartsWith("http") Then
            If Not System.IO.File.Exists(OOFStartFile) Then
                ' Unlike StartArchive, an empty OOFPath gives a plain not-found message and no
                ' message about a sync having started.
                If Not String.IsNullOrEmpty(OOFPath) Then
                    If Not OOFPath.EndsWith("\") Then OOFPath = OOFPath & "\"
                    Dim myFile As String = OOFPath & "CI-OOFLite-Sync-Net.VBS"
                    If Not System.IO.File.Exists(myFile) Then
                        MessageBox.Show("Datei " & OOFStartFile & " UND " & myFile & " nicht gefunden." & Environment.NewLine & "Wenden Sie sich an Ihren Administrator.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    Dim syncProcess As New Process()
                    syncProcess.StartInfo.FileName = myFile
                    syncProcess.StartInfo.UseShellExecute = True
                    syncProcess.StartInfo.RedirectStandardOutput = False

                    syncProcess.Start()
                Else
                    MessageBox.Show("Datei " & OOFStartFile & " nicht gefunden." & Environment.NewLine & "Wenden Sie sich an Ihren Administrator.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Reached only after the sync script has been started.
                MessageBox.Show("Datei " & OOFStartFile & " nicht gefunden. Die automatische Synchronisation wurde gestartet. Versuchen Sie es in wenigen Minuten erneut." & Environment.NewLine & "Wenden Sie sich an Ihren Administrator.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        Dim myProcess As New Process()
        myProcess.StartInfo.FileName = OOFStartFile
        myProcess.StartInfo.UseShellExecute = True
        myProcess.StartInfo.RedirectStandardOutput = False
        myProcess.StartInfo.Arguments = OOFParams

        myProcess.Start()

    End Sub
 
    Private Sub AdxBuiltInControl1_ActionEx(ByVal sender As System.Object, ByVal e As AddinExpress.MSO.ADXCancelEventArgs) Handles AdxBuiltInControl1.ActionEx
        ' In a single-line If, every statement after Then belongs to the condition, so both the
        ' cancel and StartOoF run only when capture is on; otherwise Outlook's own action proceeds
        ' untouched.
        If bCaptureCommand Then e.Cancel = True : StartOoF()
    End Sub
    Private Sub AdxRibbonCommand1_OnAction(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean, ByVal e As AddinExpress.MSO.ADXCancelEventArgs) Handles AdxRibbonCommand1.OnAction
        ' Applies the same capture rule to the repurposed OutOfOffice ribbon command.
        If bCaptureCommand Then e.Cancel = True : StartOoF()
    End Sub
    Private Sub AdxRbAbout_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRbAbout.OnClick
        ' Ribbon and command-bar twins call the same routine, so both UIs behave the same.
        DoAbout()
    End Sub
    Private Sub AdxCbbAbout_Click(ByVal sender As Object) Handles AdxCbbAbout.Click
        DoAbout()
    End Sub
    Private Sub AdxRbStartArchive_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRbStartArchive.OnClick

        ' StartDialog shows the progress form, launches the archive client or its sync script,
        ' then closes the form.
        StartDialog()
    End Sub
    Private Sub AdxCbbStartArchive_Click(ByVal sender As Object) Handles AdxCbbStartArchive.Click
        StartDialog()
    End Sub
    Private Sub AdxRbStartOoF_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRbStartOoF.OnClick
        StartOoF()
    End Sub
    Private Sub AdxCbbStartOoF_Click(ByVal sender As Object) Handles AdxCbbStartOoF.Click
        StartOoF()
    End Sub
    Private Sub Setlanguage(ByVal sLng As String)
        ' Saves the code to the SetLanguage setting, which the constructor reads on the next
        ' start.
        SaveSetting("bralaria GmbH", "dalmeLia", "SetLanguage", sLng)
    End Sub
    Private Sub AdxCbbSpain_Click(ByVal sender As Object) Handles AdxCbbSpain.Click
        ' Every language handler updates the in-memory code, saves it, then refreshes captions and
        ' pressed states through SetButtonLanguage.
        cLanguage.myLanguage = "es"
        Setlanguage(cLanguage.myLanguage)
        SetButtonLanguage(cLanguage.myLanguage)
    End Sub
    Private Sub AdxRbSpain_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRbSpain.OnClick
        cLanguage.myLanguage = "es"
        Setlanguage(cLanguage.myLanguage)
        SetButtonLanguage(cLanguage.myLanguage)
    End Sub
    Private Sub AdxCbbEnglish_Click(ByVal sender As Object) Handles AdxCbbEnglish.Click
        cLanguage.myLanguage = "en"
        Setlanguage(cLanguage.myLanguage)
        SetButtonLanguage(cLanguage.myLanguage)
    End Sub
    Private Sub AdxRbEnglish_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRbEnglish.OnClick

        cLanguage.myLanguage = "en"
        Setlanguage(cLanguage.myLanguage)
        SetButtonLanguage(cLanguage.myLanguage)
    End Sub
    Private Sub AdxCbbGerman_Click(ByVal sender As Object) Handles AdxCbbGerman.Click
        cLanguage.myLanguage = "de"
        Setlanguage(cLanguage.myLanguage)
        SetButtonLanguage(cLanguage.myLanguage)
    End Sub
    Private Sub AdxRBGerman_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRBGerman.OnClick

        cLanguage.myLanguage = "de"
        Setlanguage(cLanguage.myLanguage)
        SetButtonLanguage(cLanguage.myLanguage)
    End Sub
    Private Sub AddinModule_AddinInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.AddinInitialize
        ' The command bar stands in for the ribbon only on hosts below major version 14; newer
        ' hosts show AdxRTabBralaRia.
        If Me.HostMajorVersion >= 14 Then
            Me.dalmeLia.UseForRibbon = False
        Else
            Me.dalmeLia.UseForRibbon = True
        End If


        ' Hosts above major version 12 drop the built-in-control component from the container. The
        ' loop runs backwards, so removing item i only shifts items already visited. Matching uses
        ' ToString, which for a component in a container includes its full type name in brackets.
        If Me.HostMajorVersion > 12 Then
            For i As Integer = components.Components.Count - 1 To 0 Step -1
                If components.Components(i).ToString.Contains("[AddinExpress.MSO.ADXBuiltInControl]") Then
                    components.Remove(components.Components(i))
                End If
            Next
        End If

    End Sub
    Private Sub AdxCbbStartPrg1_Click(ByVal sender As Object) Handles AdxCbbStartPrg1.Click
        StartDialogButton(1)
    End Sub
    Private Sub AdxRbStartPrg1_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRbStartPrg1.OnClick
        StartDialogButton(1)
    End Sub

    ''' <summary>
    ''' Returns the raw transport headers of the first selected item if it is a mail. It returns an
    ''' empty string for an empty selection, a non-mail item or any failure, because the bare Catch
    ''' swallows every exception; Selection.Item is 1-based.
    ''' </summary>
    Private Function GetMailHeader() As String
        Dim objExplorer As Outlook._Explorer = Nothing
        Dim objSelection As Outlook.Selection = Nothing
        Dim objItem As Outlook._MailItem
        Dim objSelected As Object = Nothing
        Dim hdr As String = String.Empty

        Try
            objExplorer = OutlookApp.ActiveExplorer
            objSelection = objExplorer.Selection

            objSelected = objSelection.Item(1)

            If TypeOf objSelected Is Outlook._MailItem Then
                objItem = objSelected
                ' Hosts 12 and later read the header property through PropertyAccessor by late
                ' binding, passing the schema name built from the same tag as
                ' MAPI.PR_TRANSPORT_MESSAGE_HEADERS_A; older hosts go through raw MAPI below.
                If Me.HostMajorVersion >= 12 Then   'OutlookVersion >= 12
                    Dim propertyAccessor As Object = Nothing

                    propertyAccessor = objItem.GetType().InvokeMember("PropertyAccessor", _
                        BindingFlags.GetProperty, Nothing, objItem, New Object() {})

                    hdr = propertyAccessor.GetType().InvokeMember("GetProperty", _
                        BindingFlags.InvokeMethod, Nothing, propertyAccessor, _
                        New Object() {"http://schemas.microsoft.com/mapi/proptag/0x007D001E"}).ToString()
                    ' The late-bound accessor is released here because the outer Finally does not
                    ' track it.
                    Marshal.ReleaseComObject(propertyAccessor)
                Else
                    Dim olobj As IntPtr = IntPtr.Zero
                    Dim hr As Integer
                    Dim ptrProp As IntPtr = IntPtr.Zero
                    Dim prop As AddinModule.SPropValue
                    Try
                        ' MAPIOBJECT exposes the underlying MAPI message; the IUnknown pointer
                        ' obtained here holds a reference that the inner Finally releases.
                        olobj = Marshal.GetIUnknownForObject(objItem.MAPIOBJECT)
                        hr = AddinModule.MAPI.HrGetOneProp(olobj, AddinModule.MAPI.PR_TRANSPORT_MESSAGE_HEADERS_A, ptrProp)
                        If hr = AddinModule.MAPI.S_OK Then
                            ' The buffer MAPI returns starts with an SPropValue; for this ANSI
                            ' string tag, its Value field holds a pointer to the header text.
                            prop = CType(Marshal.PtrToStructure(ptrProp, GetType(AddinModule.SPropValue)), AddinModule.SPropValue)
                            hdr = Marshal.PtrToStringAnsi(New IntPtr(prop.Value))
                        End If
                    Finally
                        ' The buffer was allocated by MAPI, so it goes back through
                        ' MAPIFreeBuffer, and it is freed even when reading it throws.
                        If ptrProp <> IntPtr.Zero Then
                            AddinModule.MAPI.MAPIFreeBuffer(ptrProp)
                        End If
                        If olobj <> IntPtr.Zero Then
                            Marshal.Release(olobj)
                        End If
                    End Try
                End If
            End If
        Catch
        Finally
            ' objItem refers to the same object as objSelected, so releasing objSelected covers both.
            If objExplorer IsNot Nothing Then
                Marshal.ReleaseComObject(objExplorer)
            End If
            If objSelection IsNot Nothing Then
                Marshal.ReleaseComObject(objSelection)
            End If
            If objSelected IsNot Nothing Then
                Marshal.ReleaseComObject(objSelected)
            End If
        End Try
        Return hdr
    End Function
    Public Shared Shadows ReadOnly Property CurrentInstance() As AddinModule
        Get
            ' Shadows the base shared property and returns the running instance typed as this
            ' module.
            Return CType(ADXAddinModule.CurrentInstance, AddinModule)
        End Get
    End Property
    Public ReadOnly Property OutlookApp() As Outlook._Application
        Get
            ' Casts the host application to Outlook's application interface, reading
            ' HostApplication afresh on every call.
            Return CType(HostApplication, Outlook._Application)
        End Get
    End Property
    Private Sub DisplayInlineResponseSubject(ByVal OutlookApp As Outlook._Application)
        
        Dim objExplorer As Outlook.Explorer = Nothing
        Dim objMailItemInlineResponse As Outlook.MailItem = Nothing

        Try
            objExplorer = OutlookApp.ActiveExplorer()

            ' Reads ActiveInlineResponse through reflection rather than a typed call; if the
            ' explorer does not expose that member, InvokeMember throws and the Catch shows the
            ' message.
            objMailItemInlineResponse = CType(objExplorer.GetType().InvokeMember("ActiveInlineResponse", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.GetProperty, Nothing, objExplorer, Nothing), Outlook.MailItem)

            ' Nothing means no inline response is open, so nothing is shown.
            If Not IsNothing(objMailItemInlineResponse) Then
                System.Windows.Forms.MessageBox.Show(CType(objMailItemInlineResponse, Outlook._MailItem).Subject, "The inline response e-mail's subject")
            End If
        Catch ex As Exception
            ' An error might occur if the InlineResponse property is not supported, if the Inspector is inactive, e.t.c 
            System.Windows.Forms.MessageBox.Show(ex.Message, "An exception was thrown in the code...")
        Finally
            ' Both COM references are released in Finally, so they are freed on the error path
            ' too.
            If Not IsNothing(objMailItemInlineResponse) Then Marshal.ReleaseComObject(objMailItemInlineResponse)
            If Not IsNothing(objExplorer) Then Marshal.ReleaseComObject(objExplorer)
        End Try
    End Sub

    Private Sub AdxCbbStartPrg2_Click(ByVal sender As Object) Handles AdxCbbStartPrg2.Click
        StartDialogButton(2)
    End Sub
    Private Sub AdxRbStartPrg2_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRbStartPrg2.OnClick
        StartDialogButton(2)
    End Sub
    Private Sub AdxCbbStartPrg3_Click(ByVal sender As Object) Handles AdxCbbStartPrg3.Click
        StartDialogButton(3)
    End Sub
    Private Sub AdxRbStartPrg3_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles AdxRbStartPrg3.OnClick
        StartDialogButton(3)
    End Sub
    Private Sub AdxRibbonButton1_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean)
        
    End Sub
    Private Sub AdxBackstageRegularButton1_OnClick(ByVal sender As Object, ByVal control As IRibbonControl) Handles AdxBackstageRegularButton1.OnClick
        ' The backstage button always starts the out-of-office tool, whatever bCaptureCommand
        ' says.
        StartOoF()
    End Sub
#End Region

#Region "MAPI Helper"

    ''' <summary>
    ''' Every MAPI32 export is declared twice: 32-bit processes use the stdcall-decorated names,
    ''' whose suffixes give the argument bytes (three 4-byte arguments, then one), and 64-bit
    ''' processes use the plain names. The Friend wrappers choose by IntPtr.Size, which is 8 in a
    ''' 64-bit process and 4 otherwise.
    ''' </summary>
    Public Class MAPI
        <DllImport("MAPI32.DLL", EntryPoint:="HrGetOneProp@12", CharSet:=CharSet.Ansi)> _
        Private Shared Function HrGetOneProp32(ByVal pmp As IntPtr, ByVal ulPropTag As UInteger, <Out()> ByRef ppProp As IntPtr) As Integer : End Function
        <DllImport("MAPI32.DLL", EntryPoint:="MAPIFreeBuffer@4", CharSet:=CharSet.Ansi)> _
        Private Shared Sub MAPIFreeBuffer32(ByVal lpBuffer As IntPtr) : End Sub
        <DllImport("MAPI32.DLL", EntryPoint:="HrGetOneProp", CharSet:=CharSet.Ansi)> _
        Private Shared Function HrGetOneProp64(ByVal pmp As IntPtr, ByVal ulPropTag As UInteger, <Out()> ByRef ppProp As IntPtr) As Integer : End Function
        <DllImport("MAPI32.DLL", EntryPoint:="MAPIFreeBuffer", CharSet:=CharSet.Ansi)> _
        Private Shared Sub MAPIFreeBuffer64(ByVal lpBuffer As IntPtr) : End Sub
        Friend Shared S_OK As Integer = 0
        ''' <summary>
        ''' Tag of the ANSI transport-headers property, the same tag that GetMailHeader passes in
        ''' schema form on newer hosts.
        ''' </summary>
        Friend Shared PR_TRANSPORT_MESSAGE_HEADERS_A As UInteger = &H7D001E
        Friend Shared Function HrGetOneProp(ByVal pmp As IntPtr, ByVal ulPropTag As UInteger, <Out()> ByRef ppProp As IntPtr) As Integer
            If IntPtr.Size = 8 Then
                Return HrGetOneProp64(pmp, ulPropTag, ppProp)
            Else
                Return HrGetOneProp32(pmp, ulPropTag, ppProp)
            End If
        End Function
        Friend Shared Sub MAPIFreeBuffer(ByVal lpBuffer As IntPtr)
            If IntPtr.Size = 8 Then
                MAPIFreeBuffer64(lpBuffer)
            Else
                MAPIFreeBuffer32(lpBuffer)
            End If
        End Sub
    End Class
    ''' <summary>
    ''' Managed view of the start of a MAPI property value: a 4-byte tag, 4 bytes of padding, then
    ''' the 8-byte value union. PtrToStructure copies these 16 bytes, and GetMailHeader treats Value
    ''' as a string pointer.
    ''' </summary>
    Friend Structure SPropValue
        Public ulPropTag As UInteger
        Public dwAlignPad As UInteger
        Public Value As Long
    End Structure
#End Region

 
End Class
