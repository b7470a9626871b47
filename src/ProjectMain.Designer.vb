<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.CountText = New System.Windows.Forms.ToolStripStatusLabel
        Me.MainProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.MainStatusLbL = New System.Windows.Forms.ToolStripStatusLabel
        Me.MyStrip = New System.Windows.Forms.ToolStrip
        Me.WDBbt = New System.Windows.Forms.ToolStripButton
        Me.ModelExtbt = New System.Windows.Forms.ToolStripButton
        Me.Skyboxbt = New System.Windows.Forms.ToolStripButton
        Me.RaceChanger = New System.Windows.Forms.ToolStripButton
        Me.MPQCombineBtb = New System.Windows.Forms.ToolStripButton
        Me.ModelFinder = New System.Windows.Forms.ToolStripDropDownButton
        Me.ModelFinderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MPQSearcherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BakedNPCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MountTools = New System.Windows.Forms.ToolStripSplitButton
        Me.MountPoint = New System.Windows.Forms.ToolStripMenuItem
        Me.MountSwap = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripDropDownButton
        Me.AnimationToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AaaaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AaaaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.M2ToolsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ParticleEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AttachmentEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.M2DataViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModelResizerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AaaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoneNameChangerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WMOLightsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpellSwapperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecretList = New System.Windows.Forms.ToolStripSplitButton
        Me.EnlargeYourWorldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DayNightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WMOInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BoneYardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DRenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CVSConvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainCredits = New System.Windows.Forms.ToolStripSplitButton
        Me.Glitchybt = New System.Windows.Forms.ToolStripMenuItem
        Me.DalvatraBt = New System.Windows.Forms.ToolStripMenuItem
        Me.Ralnemexbt = New System.Windows.Forms.ToolStripMenuItem
        Me.SydabexBt = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.WDBEditor = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.MyMenu = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Donate = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EnterDevKeyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreditsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VistWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FAQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CountCheck = New System.Windows.Forms.Timer(Me.components)
        Me.AdStrip = New System.Windows.Forms.MenuStrip
        Me.AdBox = New System.Windows.Forms.ToolStripMenuItem
        Me.AdTimmer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip.SuspendLayout()
        Me.MyStrip.SuspendLayout()
        Me.MyMenu.SuspendLayout()
        Me.AdStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CountText, Me.MainProgress, Me.MainStatusLbL})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 297)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(518, 22)
        Me.StatusStrip.TabIndex = 8
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'CountText
        '
        Me.CountText.BackColor = System.Drawing.SystemColors.Control
        Me.CountText.Margin = New System.Windows.Forms.Padding(0, 3, 25, 2)
        Me.CountText.Name = "CountText"
        Me.CountText.Size = New System.Drawing.Size(0, 17)
        Me.CountText.Visible = False
        '
        'MainProgress
        '
        Me.MainProgress.BackColor = System.Drawing.SystemColors.Control
        Me.MainProgress.Name = "MainProgress"
        Me.MainProgress.Size = New System.Drawing.Size(100, 16)
        Me.MainProgress.Value = 100
        '
        'MainStatusLbL
        '
        Me.MainStatusLbL.BackColor = System.Drawing.SystemColors.Control
        Me.MainStatusLbL.Margin = New System.Windows.Forms.Padding(25, 3, 0, 2)
        Me.MainStatusLbL.Name = "MainStatusLbL"
        Me.MainStatusLbL.Size = New System.Drawing.Size(42, 17)
        Me.MainStatusLbL.Text = "Status:"
        '
        'MyStrip
        '
        Me.MyStrip.AutoSize = False
        Me.MyStrip.BackColor = System.Drawing.SystemColors.Control
        Me.MyStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MyStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WDBbt, Me.ModelExtbt, Me.Skyboxbt, Me.RaceChanger, Me.MPQCombineBtb, Me.ModelFinder, Me.MountTools, Me.ToolStripButton9, Me.SecretList, Me.MainCredits})
        Me.MyStrip.Location = New System.Drawing.Point(0, 34)
        Me.MyStrip.Name = "MyStrip"
        Me.MyStrip.Size = New System.Drawing.Size(518, 72)
        Me.MyStrip.TabIndex = 10
        Me.MyStrip.Text = "Tool Bar"
        '
        'WDBbt
        '
        Me.WDBbt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.WDBbt.Image = My.Resources.Resources.WDBEditorIcon
        Me.WDBbt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WDBbt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WDBbt.Name = "WDBbt"
        Me.WDBbt.Size = New System.Drawing.Size(68, 69)
        Me.WDBbt.Text = "WDB Editor"
        '
        'ModelExtbt
        '
        Me.ModelExtbt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ModelExtbt.Image = My.Resources.Resources.ModelInjectorIcon
        Me.ModelExtbt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ModelExtbt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModelExtbt.Name = "ModelExtbt"
        Me.ModelExtbt.Size = New System.Drawing.Size(68, 69)
        Me.ModelExtbt.Text = "Model Injector"
        '
        'Skyboxbt
        '
        Me.Skyboxbt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Skyboxbt.Image = My.Resources.Resources.SkySwapIcon
        Me.Skyboxbt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Skyboxbt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Skyboxbt.Name = "Skyboxbt"
        Me.Skyboxbt.Size = New System.Drawing.Size(68, 69)
        Me.Skyboxbt.Text = "Sky Box Editor"
        '
        'RaceChanger
        '
        Me.RaceChanger.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RaceChanger.Image = My.Resources.Resources.RaceSwapIcon1
        Me.RaceChanger.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RaceChanger.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RaceChanger.Name = "RaceChanger"
        Me.RaceChanger.Size = New System.Drawing.Size(68, 69)
        Me.RaceChanger.Text = "Race Changer"
        '
        'MPQCombineBtb
        '
        Me.MPQCombineBtb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MPQCombineBtb.Image = My.Resources.Resources.MPQCombine3
        Me.MPQCombineBtb.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MPQCombineBtb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MPQCombineBtb.Name = "MPQCombineBtb"
        Me.MPQCombineBtb.Size = New System.Drawing.Size(68, 69)
        Me.MPQCombineBtb.Text = "ToolStripButton10"
        Me.MPQCombineBtb.ToolTipText = "MPQ Combiner"
        '
        'ModelFinder
        '
        Me.ModelFinder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ModelFinder.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModelFinderToolStripMenuItem, Me.MPQSearcherToolStripMenuItem, Me.BakedNPCToolStripMenuItem})
        Me.ModelFinder.Image = My.Resources.Resources.ModelFinderIcon
        Me.ModelFinder.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ModelFinder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModelFinder.Name = "ModelFinder"
        Me.ModelFinder.Size = New System.Drawing.Size(77, 69)
        Me.ModelFinder.Text = "Search Tools"
        '
        'ModelFinderToolStripMenuItem
        '
        Me.ModelFinderToolStripMenuItem.Image = My.Resources.Resources.ModelFinderIcon
        Me.ModelFinderToolStripMenuItem.Name = "ModelFinderToolStripMenuItem"
        Me.ModelFinderToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ModelFinderToolStripMenuItem.Text = "Model Finder"
        '
        'MPQSearcherToolStripMenuItem
        '
        Me.MPQSearcherToolStripMenuItem.Image = My.Resources.Resources.ModelFinderIcon
        Me.MPQSearcherToolStripMenuItem.Name = "MPQSearcherToolStripMenuItem"
        Me.MPQSearcherToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.MPQSearcherToolStripMenuItem.Text = "MPQ Searcher"
        '
        'BakedNPCToolStripMenuItem
        '
        Me.BakedNPCToolStripMenuItem.Image = My.Resources.Resources.ModelFinderIcon
        Me.BakedNPCToolStripMenuItem.Name = "BakedNPCToolStripMenuItem"
        Me.BakedNPCToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.BakedNPCToolStripMenuItem.Text = "Baked NPC"
        '
        'MountTools
        '
        Me.MountTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MountTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MountPoint, Me.MountSwap})
        Me.MountTools.Image = My.Resources.Resources.MountPointIcon
        Me.MountTools.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MountTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MountTools.Name = "MountTools"
        Me.MountTools.Size = New System.Drawing.Size(80, 68)
        Me.MountTools.Text = "Mount Tools"
        '
        'MountPoint
        '
        Me.MountPoint.Image = My.Resources.Resources.MountPointIcon
        Me.MountPoint.Name = "MountPoint"
        Me.MountPoint.Size = New System.Drawing.Size(133, 22)
        Me.MountPoint.Text = "Mount Point"
        Me.MountPoint.ToolTipText = "Mount Point"
        '
        'MountSwap
        '
        Me.MountSwap.Image = My.Resources.Resources.MountPointIcon
        Me.MountSwap.Name = "MountSwap"
        Me.MountSwap.Size = New System.Drawing.Size(133, 22)
        Me.MountSwap.Text = "Mount Swap"
        Me.MountSwap.ToolTipText = "Mount Swap"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnimationToolsToolStripMenuItem, Me.M2ToolsToolStripMenuItem1, Me.AaaToolStripMenuItem, Me.ZoneNameChangerToolStripMenuItem, Me.WMOLightsToolStripMenuItem, Me.SpellSwapperToolStripMenuItem})
        Me.ToolStripButton9.Image = My.Resources.Resources.Advance
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(77, 68)
        Me.ToolStripButton9.Text = "Advance Apps"
        '
        'AnimationToolsToolStripMenuItem
        '
        Me.AnimationToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AaaaToolStripMenuItem1, Me.AaaaToolStripMenuItem2})
        Me.AnimationToolsToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.AnimationToolsToolStripMenuItem.Name = "AnimationToolsToolStripMenuItem"
        Me.AnimationToolsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AnimationToolsToolStripMenuItem.Text = "Animation Tools"
        '
        'AaaaToolStripMenuItem1
        '
        Me.AaaaToolStripMenuItem1.Image = My.Resources.Resources.Advance
        Me.AaaaToolStripMenuItem1.Name = "AaaaToolStripMenuItem1"
        Me.AaaaToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.AaaaToolStripMenuItem1.Text = "Animation Swapper"
        '
        'AaaaToolStripMenuItem2
        '
        Me.AaaaToolStripMenuItem2.Image = My.Resources.Resources.Advance
        Me.AaaaToolStripMenuItem2.Name = "AaaaToolStripMenuItem2"
        Me.AaaaToolStripMenuItem2.Size = New System.Drawing.Size(166, 22)
        Me.AaaaToolStripMenuItem2.Text = "Animation Editor"
        '
        'M2ToolsToolStripMenuItem1
        '
        Me.M2ToolsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParticleEditorToolStripMenuItem, Me.AttachmentEditorToolStripMenuItem, Me.M2DataViewerToolStripMenuItem, Me.ModelResizerToolStripMenuItem})
        Me.M2ToolsToolStripMenuItem1.Image = My.Resources.Resources.Advance
        Me.M2ToolsToolStripMenuItem1.Name = "M2ToolsToolStripMenuItem1"
        Me.M2ToolsToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.M2ToolsToolStripMenuItem1.Text = "M2 Tools"
        '
        'ParticleEditorToolStripMenuItem
        '
        Me.ParticleEditorToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.ParticleEditorToolStripMenuItem.Name = "ParticleEditorToolStripMenuItem"
        Me.ParticleEditorToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ParticleEditorToolStripMenuItem.Text = "Particle Editor"
        '
        'AttachmentEditorToolStripMenuItem
        '
        Me.AttachmentEditorToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.AttachmentEditorToolStripMenuItem.Name = "AttachmentEditorToolStripMenuItem"
        Me.AttachmentEditorToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AttachmentEditorToolStripMenuItem.Text = "Attachment Editor"
        '
        'M2DataViewerToolStripMenuItem
        '
        Me.M2DataViewerToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.M2DataViewerToolStripMenuItem.Name = "M2DataViewerToolStripMenuItem"
        Me.M2DataViewerToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.M2DataViewerToolStripMenuItem.Text = "M2 Data Viewer"
        '
        'ModelResizerToolStripMenuItem
        '
        Me.ModelResizerToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.ModelResizerToolStripMenuItem.Name = "ModelResizerToolStripMenuItem"
        Me.ModelResizerToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ModelResizerToolStripMenuItem.Text = "Model Resizer"
        '
        'AaaToolStripMenuItem
        '
        Me.AaaToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.AaaToolStripMenuItem.Name = "AaaToolStripMenuItem"
        Me.AaaToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AaaToolStripMenuItem.Text = "Item MPQ Creator"
        '
        'ZoneNameChangerToolStripMenuItem
        '
        Me.ZoneNameChangerToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.ZoneNameChangerToolStripMenuItem.Name = "ZoneNameChangerToolStripMenuItem"
        Me.ZoneNameChangerToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ZoneNameChangerToolStripMenuItem.Text = "Zone Name Changer"
        '
        'WMOLightsToolStripMenuItem
        '
        Me.WMOLightsToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.WMOLightsToolStripMenuItem.Name = "WMOLightsToolStripMenuItem"
        Me.WMOLightsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.WMOLightsToolStripMenuItem.Text = "WMO Lights"
        '
        'SpellSwapperToolStripMenuItem
        '
        Me.SpellSwapperToolStripMenuItem.Image = My.Resources.Resources.Advance
        Me.SpellSwapperToolStripMenuItem.Name = "SpellSwapperToolStripMenuItem"
        Me.SpellSwapperToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SpellSwapperToolStripMenuItem.Text = "Spell Swapper"
        '
        'SecretList
        '
        Me.SecretList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SecretList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnlargeYourWorldToolStripMenuItem, Me.DayNightToolStripMenuItem, Me.WMOInfoToolStripMenuItem, Me.BoneYardToolStripMenuItem, Me.DRenderToolStripMenuItem, Me.CVSConvertToolStripMenuItem})
        Me.SecretList.Image = My.Resources.Resources.secreticon
        Me.SecretList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SecretList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SecretList.Name = "SecretList"
        Me.SecretList.Size = New System.Drawing.Size(80, 68)
        Me.SecretList.Text = "Secret Apps"
        Me.SecretList.ToolTipText = "Secret Apps"
        Me.SecretList.Visible = False
        '
        'EnlargeYourWorldToolStripMenuItem
        '
        Me.EnlargeYourWorldToolStripMenuItem.Image = My.Resources.Resources.secreticon
        Me.EnlargeYourWorldToolStripMenuItem.Name = "EnlargeYourWorldToolStripMenuItem"
        Me.EnlargeYourWorldToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.EnlargeYourWorldToolStripMenuItem.Text = "Enlarge Your World"
        '
        'DayNightToolStripMenuItem
        '
        Me.DayNightToolStripMenuItem.Image = My.Resources.Resources.secreticon
        Me.DayNightToolStripMenuItem.Name = "DayNightToolStripMenuItem"
        Me.DayNightToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.DayNightToolStripMenuItem.Text = "Day Night Cycle"
        '
        'WMOInfoToolStripMenuItem
        '
        Me.WMOInfoToolStripMenuItem.Image = My.Resources.Resources.secreticon
        Me.WMOInfoToolStripMenuItem.Name = "WMOInfoToolStripMenuItem"
        Me.WMOInfoToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.WMOInfoToolStripMenuItem.Text = "WMO Info"
        '
        'BoneYardToolStripMenuItem
        '
        Me.BoneYardToolStripMenuItem.Image = My.Resources.Resources.secreticon
        Me.BoneYardToolStripMenuItem.Name = "BoneYardToolStripMenuItem"
        Me.BoneYardToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.BoneYardToolStripMenuItem.Text = "Bone Yard"
        '
        'DRenderToolStripMenuItem
        '
        Me.DRenderToolStripMenuItem.Image = My.Resources.Resources.secreticon
        Me.DRenderToolStripMenuItem.Name = "DRenderToolStripMenuItem"
        Me.DRenderToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.DRenderToolStripMenuItem.Text = "3D Render"
        '
        'CVSConvertToolStripMenuItem
        '
        Me.CVSConvertToolStripMenuItem.Image = My.Resources.Resources.secreticon
        Me.CVSConvertToolStripMenuItem.Name = "CVSConvertToolStripMenuItem"
        Me.CVSConvertToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CVSConvertToolStripMenuItem.Text = "CVS Convert"
        '
        'MainCredits
        '
        Me.MainCredits.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MainCredits.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MainCredits.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Glitchybt, Me.DalvatraBt, Me.Ralnemexbt, Me.SydabexBt})
        Me.MainCredits.Image = My.Resources.Resources.CreditsMain
        Me.MainCredits.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MainCredits.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MainCredits.Name = "MainCredits"
        Me.MainCredits.Size = New System.Drawing.Size(80, 68)
        Me.MainCredits.Text = "Credits?"
        Me.MainCredits.ToolTipText = "Credits?"
        '
        'Glitchybt
        '
        Me.Glitchybt.Image = My.Resources.Resources.CreditGlitchyIcon
        Me.Glitchybt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Glitchybt.Name = "Glitchybt"
        Me.Glitchybt.Size = New System.Drawing.Size(159, 70)
        Me.Glitchybt.Text = "Kestrel"
        Me.Glitchybt.ToolTipText = "Kestrel"
        '
        'DalvatraBt
        '
        Me.DalvatraBt.Image = My.Resources.Resources.CreditDalvatraIcon
        Me.DalvatraBt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DalvatraBt.Name = "DalvatraBt"
        Me.DalvatraBt.Size = New System.Drawing.Size(159, 70)
        Me.DalvatraBt.Text = "Dalvatra"
        Me.DalvatraBt.ToolTipText = "Dalvatra"
        '
        'Ralnemexbt
        '
        Me.Ralnemexbt.Image = My.Resources.Resources.CreditTelroliaIcon
        Me.Ralnemexbt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Ralnemexbt.Name = "Ralnemexbt"
        Me.Ralnemexbt.Size = New System.Drawing.Size(159, 70)
        Me.Ralnemexbt.Text = "Ralnemex"
        Me.Ralnemexbt.ToolTipText = "Ralnemex"
        '
        'SydabexBt
        '
        Me.SydabexBt.Image = My.Resources.Resources.SydabexCredits
        Me.SydabexBt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SydabexBt.Name = "SydabexBt"
        Me.SydabexBt.Size = New System.Drawing.Size(159, 70)
        Me.SydabexBt.Text = "Sydabex"
        Me.SydabexBt.ToolTipText = "Sydabex"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "ToolStripButton5"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "ToolStripButton6"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Text = "ToolStripButton7"
        '
        'WDBEditor
        '
        Me.WDBEditor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.WDBEditor.Image = CType(resources.GetObject("WDBEditor.Image"), System.Drawing.Image)
        Me.WDBEditor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WDBEditor.Name = "WDBEditor"
        Me.WDBEditor.Size = New System.Drawing.Size(23, 47)
        Me.WDBEditor.Text = "ToolStripButton8"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.AutoSize = False
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = My.Resources.Resources.WDBEditorIcon
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(45, 45)
        Me.ToolStripButton8.Text = "ToolStripButton8"
        '
        'MyMenu
        '
        Me.MyMenu.BackColor = System.Drawing.SystemColors.Control
        Me.MyMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.Donate, Me.SettingsToolStripMenuItem, Me.AToolStripMenuItem, Me.FAQToolStripMenuItem})
        Me.MyMenu.Location = New System.Drawing.Point(0, 0)
        Me.MyMenu.Name = "MyMenu"
        Me.MyMenu.Size = New System.Drawing.Size(518, 34)
        Me.MyMenu.TabIndex = 12
        Me.MyMenu.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForUpdatesToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 30)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check For Updates"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Donate
        '
        Me.Donate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Donate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Donate.Image = My.Resources.Resources.btn_donate_LG
        Me.Donate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Donate.Name = "Donate"
        Me.Donate.Size = New System.Drawing.Size(104, 30)
        Me.Donate.Text = "ToolStripMenuItem1"
        Me.Donate.ToolTipText = "Help Keep Me Motivated!"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetupToolStripMenuItem1, Me.EnterDevKeyToolStripMenuItem1, Me.LanguageToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(58, 30)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'SetupToolStripMenuItem1
        '
        Me.SetupToolStripMenuItem1.Name = "SetupToolStripMenuItem1"
        Me.SetupToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.SetupToolStripMenuItem1.Text = "Setup / Update DBC Files"
        '
        'EnterDevKeyToolStripMenuItem1
        '
        Me.EnterDevKeyToolStripMenuItem1.Name = "EnterDevKeyToolStripMenuItem1"
        Me.EnterDevKeyToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.EnterDevKeyToolStripMenuItem1.Text = "Unlock All Features"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreditsToolStripMenuItem, Me.VistWebsiteToolStripMenuItem})
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(48, 30)
        Me.AToolStripMenuItem.Text = "About"
        '
        'CreditsToolStripMenuItem
        '
        Me.CreditsToolStripMenuItem.Name = "CreditsToolStripMenuItem"
        Me.CreditsToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.CreditsToolStripMenuItem.Text = "Credits"
        '
        'VistWebsiteToolStripMenuItem
        '
        Me.VistWebsiteToolStripMenuItem.Name = "VistWebsiteToolStripMenuItem"
        Me.VistWebsiteToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.VistWebsiteToolStripMenuItem.Text = "Vist Website"
        '
        'FAQToolStripMenuItem
        '
        Me.FAQToolStripMenuItem.Name = "FAQToolStripMenuItem"
        Me.FAQToolStripMenuItem.Size = New System.Drawing.Size(40, 30)
        Me.FAQToolStripMenuItem.Text = "Help"
        '
        'CountCheck
        '
        Me.CountCheck.Enabled = True
        Me.CountCheck.Interval = 5000
        Me.CountCheck.Tag = "0"
        '
        'AdStrip
        '
        Me.AdStrip.AllowDrop = True
        Me.AdStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AdStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdBox})
        Me.AdStrip.Location = New System.Drawing.Point(0, 313)
        Me.AdStrip.Name = "AdStrip"
        Me.AdStrip.Size = New System.Drawing.Size(898, 68)
        Me.AdStrip.TabIndex = 14
        Me.AdStrip.Text = "MenuStrip1"
        Me.AdStrip.Visible = False
        '
        'AdBox
        '
        Me.AdBox.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AdBox.Image = My.Resources.Resources.youradhere
        Me.AdBox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AdBox.Name = "AdBox"
        Me.AdBox.Size = New System.Drawing.Size(480, 64)
        Me.AdBox.Text = "Ad"
        '
        'AdTimmer
        '
        Me.AdTimmer.Interval = 120000
        '
        'ProjectMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(29, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.ApplicationBackground
        Me.ClientSize = New System.Drawing.Size(518, 319)
        Me.Controls.Add(Me.MyStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MyMenu)
        Me.Controls.Add(Me.AdStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MyMenu
        Me.Name = "ProjectMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Torroto Model Editing Suite V.2.7 - www.mes-tools.example"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MyStrip.ResumeLayout(False)
        Me.MyStrip.PerformLayout()
        Me.MyMenu.ResumeLayout(False)
        Me.MyMenu.PerformLayout()
        Me.AdStrip.ResumeLayout(False)
        Me.AdStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MyStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents WDBEditor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents WDBbt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ModelExtbt As System.Windows.Forms.ToolStripButton
    Friend WithEvents Skyboxbt As System.Windows.Forms.ToolStripButton
    Friend WithEvents MainStatusLbL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MyMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RaceChanger As System.Windows.Forms.ToolStripButton
    Friend WithEvents MainProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents MountTools As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents MountPoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MountSwap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecretList As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents EnlargeYourWorldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FAQToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VistWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Donate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DayNightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AaaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WMOInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainCredits As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Glitchybt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DalvatraBt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ralnemexbt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelFinder As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ModelFinderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MPQSearcherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SydabexBt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BakedNPCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoneNameChangerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CountText As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents CountCheck As System.Windows.Forms.Timer
    Friend WithEvents AnimationToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AaaaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AaaaToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WMOLightsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M2ToolsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParticleEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttachmentEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M2DataViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoneYardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DRenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpellSwapperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelResizerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterDevKeyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CVSConvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents AdBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdTimmer As System.Windows.Forms.Timer
    Friend WithEvents MPQCombineBtb As System.Windows.Forms.ToolStripButton
End Class
