Imports ADODB
Imports System.Drawing
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Imports ExpTreeLib
Partial Public Class RibbonMenu
    Inherits FormBase
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RibbonMenu))
        Me.ribbon = New System.Windows.Forms.Ribbon()
        Me.NewPrjBut = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.OpenPrjBut = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonSeparator1 = New System.Windows.Forms.RibbonSeparator()
        Me.OpenRecPrj1But = New System.Windows.Forms.RibbonButton()
        Me.OpenRecPrj2But = New System.Windows.Forms.RibbonButton()
        Me.OpenRecPrj3But = New System.Windows.Forms.RibbonButton()
        Me.SavePrjBut = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.SaveAsPrjBut = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.ribbonSeparator6 = New System.Windows.Forms.RibbonSeparator()
        Me.ClosePrjBut = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.ribbonOrbOptionButton1 = New System.Windows.Forms.RibbonOrbOptionButton()
        Me.ManagerTab = New System.Windows.Forms.RibbonTab()
        Me.MainPanel = New System.Windows.Forms.RibbonPanel()
        Me.MainBut = New System.Windows.Forms.RibbonButton()
        Me.GrammarPanel = New System.Windows.Forms.RibbonPanel()
        Me.GrammarBut = New System.Windows.Forms.RibbonButton()
        Me.NetworkPanel = New System.Windows.Forms.RibbonPanel()
        Me.NetworkBut = New System.Windows.Forms.RibbonButton()
        Me.LanguagePanel = New System.Windows.Forms.RibbonPanel()
        Me.nordeRenBut = New System.Windows.Forms.RibbonButton()
        Me.UserBut = New System.Windows.Forms.RibbonButton()
        Me.TrainingBut = New System.Windows.Forms.RibbonButton()
        Me.RemappingPanel = New System.Windows.Forms.RibbonPanel()
        Me.RemappingBut = New System.Windows.Forms.RibbonButton()
        Me.RegexPanel = New System.Windows.Forms.RibbonPanel()
        Me.RegexBut = New System.Windows.Forms.RibbonButton()
        Me.LicencesPanel = New System.Windows.Forms.RibbonPanel()
        Me.LicencesBut = New System.Windows.Forms.RibbonButton()
        Me.BNFPanel = New System.Windows.Forms.RibbonPanel()
        Me.BNFBut = New System.Windows.Forms.RibbonButton()
        Me.InterfaceTab = New System.Windows.Forms.RibbonTab()
        Me.ServerPanel = New System.Windows.Forms.RibbonPanel()
        Me.IServerBut = New System.Windows.Forms.RibbonButton()
        Me.IStartBut = New System.Windows.Forms.RibbonButton()
        Me.IStopBut = New System.Windows.Forms.RibbonButton()
        Me.ISettingsBut = New System.Windows.Forms.RibbonButton()
        Me.RunTelnetPanel = New System.Windows.Forms.RibbonPanel()
        Me.RunTelBut = New System.Windows.Forms.RibbonButton()
        Me.DataManaPanel = New System.Windows.Forms.RibbonPanel()
        Me.MasksBut = New System.Windows.Forms.RibbonButton()
        Me.LogTab = New System.Windows.Forms.RibbonTab()
        Me.OpenLogPanel = New System.Windows.Forms.RibbonPanel()
        Me.OpenLogBut = New System.Windows.Forms.RibbonButton()
        Me.SimulationPanel = New System.Windows.Forms.RibbonPanel()
        Me.SimulationBut = New System.Windows.Forms.RibbonButton()
        Me.OnLinePanel = New System.Windows.Forms.RibbonPanel()
        Me.OnLineBut = New System.Windows.Forms.RibbonButton()
        Me.SaveBut = New System.Windows.Forms.RibbonButton()
        Me.RibbonButton2 = New System.Windows.Forms.RibbonButton()
        Me.CleanBut = New System.Windows.Forms.RibbonButton()
        Me.ClipboardPanel = New System.Windows.Forms.RibbonPanel()
        Me.ScrollListBut = New System.Windows.Forms.RibbonButton()
        Me.EBCDICBut = New System.Windows.Forms.RibbonButton()
        Me.RibbonItemGroup1 = New System.Windows.Forms.RibbonItemGroup()
        Me.GoToLineTxt = New System.Windows.Forms.RibbonTextBox()
        Me.RibbonSeparator2 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonItemGroup2 = New System.Windows.Forms.RibbonItemGroup()
        Me.SearchTxt = New System.Windows.Forms.RibbonTextBox()
        Me.UpDownBut = New System.Windows.Forms.RibbonButton()
        Me.SearchBut = New System.Windows.Forms.RibbonButton()
        Me.LSettingsBut = New System.Windows.Forms.RibbonButton()
        Me.RibbonItemGroup3 = New System.Windows.Forms.RibbonItemGroup()
        Me.PlayBut = New System.Windows.Forms.RibbonButton()
        Me.ReplyBut = New System.Windows.Forms.RibbonButton()
        Me.SaveToFilePanel = New System.Windows.Forms.RibbonPanel()
        Me.LogAcquireBut = New System.Windows.Forms.RibbonButton()
        Me.TrainingTab = New System.Windows.Forms.RibbonTab()
        Me.ProfileManagPanel = New System.Windows.Forms.RibbonPanel()
        Me.ProManaBut = New System.Windows.Forms.RibbonButton()
        Me.TServerPanel = New System.Windows.Forms.RibbonPanel()
        Me.TServerBut = New System.Windows.Forms.RibbonButton()
        Me.TStartBut = New System.Windows.Forms.RibbonButton()
        Me.TStopBut = New System.Windows.Forms.RibbonButton()
        Me.TSettingsBut = New System.Windows.Forms.RibbonButton()
        Me.SupervisorTab = New System.Windows.Forms.RibbonTab()
        Me.MessengerPanel = New System.Windows.Forms.RibbonPanel()
        Me.MessengerBut = New System.Windows.Forms.RibbonButton()
        Me.AudioSamplesPanel = New System.Windows.Forms.RibbonPanel()
        Me.AudioSampBut = New System.Windows.Forms.RibbonButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        'ribbon
        Me.ribbon.AllowDrop = True
        Me.ribbon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ribbon.Location = New System.Drawing.Point(0, 0)
        Me.ribbon.Minimized = False
        Me.ribbon.Name = "ribbon"
        Me.ribbon.OrbDropDown.BorderRoundness = 8
        Me.ribbon.OrbDropDown.Location = New System.Drawing.Point(0, 0)
        Me.ribbon.OrbDropDown.MenuItems.Add(Me.NewPrjBut)
        Me.ribbon.OrbDropDown.MenuItems.Add(Me.OpenPrjBut)
        Me.ribbon.OrbDropDown.MenuItems.Add(Me.SavePrjBut)
        Me.ribbon.OrbDropDown.MenuItems.Add(Me.SaveAsPrjBut)
        Me.ribbon.OrbDropDown.MenuItems.Add(Me.ClosePrjBut)
        Me.ribbon.OrbDropDown.Name = ""
        Me.ribbon.OrbDropDown.OptionItems.Add(Me.ribbonOrbOptionButton1)
        Me.ribbon.OrbDropDown.Size = New System.Drawing.Size(420, 292)
        Me.ribbon.OrbDropDown.TabIndex = 0
        Me.ribbon.OrbImage = CType(resources.GetObject("ribbon.OrbImage"), System.Drawing.Image)
        Me.ribbon.QuickAcessToolbar.AltKey = Nothing
        Me.ribbon.QuickAcessToolbar.Image = Nothing
        Me.ribbon.QuickAcessToolbar.Tag = Nothing
        Me.ribbon.QuickAcessToolbar.Text = Nothing
        Me.ribbon.QuickAcessToolbar.ToolTip = Nothing
        Me.ribbon.QuickAcessToolbar.ToolTipImage = Nothing
        Me.ribbon.QuickAcessToolbar.ToolTipTitle = Nothing
        Me.ribbon.Size = New System.Drawing.Size(794, 138)
        Me.ribbon.TabIndex = 1
        Me.ribbon.Tabs.Add(Me.ManagerTab)
        Me.ribbon.Tabs.Add(Me.InterfaceTab)
        Me.ribbon.Tabs.Add(Me.LogTab)
        Me.ribbon.Tabs.Add(Me.TrainingTab)
        Me.ribbon.Tabs.Add(Me.SupervisorTab)
        Me.ribbon.TabSpacing = 6
        Me.ribbon.Text = "ribbon1"
        'NewPrjBut
        Me.NewPrjBut.AltKey = Nothing
        Me.NewPrjBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.NewPrjBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.NewPrjBut.Image = CType(resources.GetObject("NewPrjBut.Image"), System.Drawing.Image)
        Me.NewPrjBut.SmallImage = CType(resources.GetObject("NewPrjBut.SmallImage"), System.Drawing.Image)
        Me.NewPrjBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.NewPrjBut.Tag = Nothing
        Me.NewPrjBut.Text = "New"
        Me.NewPrjBut.ToolTip = Nothing
        Me.NewPrjBut.ToolTipImage = Nothing
        Me.NewPrjBut.ToolTipTitle = Nothing
        'OpenPrjBut
        Me.OpenPrjBut.AltKey = Nothing
        Me.OpenPrjBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.OpenPrjBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.OpenPrjBut.DropDownItems.Add(Me.RibbonSeparator1)
        Me.OpenPrjBut.DropDownItems.Add(Me.OpenRecPrj1But)
        Me.OpenPrjBut.DropDownItems.Add(Me.OpenRecPrj2But)
        Me.OpenPrjBut.DropDownItems.Add(Me.OpenRecPrj3But)
        Me.OpenPrjBut.Image = CType(resources.GetObject("OpenPrjBut.Image"), System.Drawing.Image)
        Me.OpenPrjBut.SmallImage = CType(resources.GetObject("OpenPrjBut.SmallImage"), System.Drawing.Image)
        Me.OpenPrjBut.Style = System.Windows.Forms.RibbonButtonStyle.SplitDropDown
        Me.OpenPrjBut.Tag = Nothing
        Me.OpenPrjBut.Text = "Open"
        Me.OpenPrjBut.ToolTip = Nothing
        Me.OpenPrjBut.ToolTipImage = Nothing
        Me.OpenPrjBut.ToolTipTitle = Nothing
        'RibbonSeparator1
        Me.RibbonSeparator1.AltKey = Nothing
        Me.RibbonSeparator1.Image = Nothing
        Me.RibbonSeparator1.Tag = Nothing
        Me.RibbonSeparator1.Text = "Recents Documents"
        Me.RibbonSeparator1.ToolTip = Nothing
        Me.RibbonSeparator1.ToolTipImage = Nothing
        Me.RibbonSeparator1.ToolTipTitle = Nothing
        'OpenRecPrj1But
        Me.OpenRecPrj1But.AltKey = Nothing
        Me.OpenRecPrj1But.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.OpenRecPrj1But.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.OpenRecPrj1But.Image = Nothing
        Me.OpenRecPrj1But.SmallImage = CType(resources.GetObject("OpenRecPrj1But.SmallImage"), System.Drawing.Image)
        Me.OpenRecPrj1But.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.OpenRecPrj1But.Tag = Nothing
        Me.OpenRecPrj1But.Text = Nothing
        Me.OpenRecPrj1But.ToolTip = Nothing
        Me.OpenRecPrj1But.ToolTipImage = Nothing
        Me.OpenRecPrj1But.ToolTipTitle = Nothing
        'OpenRecPrj2But
        Me.OpenRecPrj2But.AltKey = Nothing
        Me.OpenRecPrj2But.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.OpenRecPrj2But.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.OpenRecPrj2But.Image = CType(resources.GetObject("OpenRecPrj2But.Image"), System.Drawing.Image)
        Me.OpenRecPrj2But.SmallImage = CType(resources.GetObject("OpenRecPrj2But.SmallImage"), System.Drawing.Image)
        Me.OpenRecPrj2But.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.OpenRecPrj2But.Tag = Nothing
        Me.OpenRecPrj2But.Text = Nothing
        Me.OpenRecPrj2But.ToolTip = Nothing
        Me.OpenRecPrj2But.ToolTipImage = Nothing
        Me.OpenRecPrj2But.ToolTipTitle = Nothing
        'OpenRecPrj3But
        Me.OpenRecPrj3But.AltKey = Nothing
        Me.OpenRecPrj3But.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.OpenRecPrj3But.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.OpenRecPrj3But.Image = CType(resources.GetObject("OpenRecPrj3But.Image"), System.Drawing.Image)
        Me.OpenRecPrj3But.SmallImage = CType(resources.GetObject("OpenRecPrj3But.SmallImage"), System.Drawing.Image)
        Me.OpenRecPrj3But.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.OpenRecPrj3But.Tag = Nothing
        Me.OpenRecPrj3But.Text = Nothing
        Me.OpenRecPrj3But.ToolTip = Nothing
        Me.OpenRecPrj3But.ToolTipImage = Nothing
        Me.OpenRecPrj3But.ToolTipTitle = Nothing
        'SavePrjBut
        Me.SavePrjBut.AltKey = Nothing
        Me.SavePrjBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.SavePrjBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.SavePrjBut.Image = CType(resources.GetObject("SavePrjBut.Image"), System.Drawing.Image)
        Me.SavePrjBut.SmallImage = CType(resources.GetObject("SavePrjBut.SmallImage"), System.Drawing.Image)
        Me.SavePrjBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.SavePrjBut.Tag = Nothing
        Me.SavePrjBut.Text = "Save"
        Me.SavePrjBut.ToolTip = Nothing
        Me.SavePrjBut.ToolTipImage = Nothing
        Me.SavePrjBut.ToolTipTitle = Nothing
        'SaveAsPrjBut
        Me.SaveAsPrjBut.AltKey = Nothing
        Me.SaveAsPrjBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.SaveAsPrjBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.SaveAsPrjBut.DropDownItems.Add(Me.ribbonSeparator6)
        Me.SaveAsPrjBut.Image = CType(resources.GetObject("SaveAsPrjBut.Image"), System.Drawing.Image)
        Me.SaveAsPrjBut.SmallImage = CType(resources.GetObject("SaveAsPrjBut.SmallImage"), System.Drawing.Image)
        Me.SaveAsPrjBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.SaveAsPrjBut.Tag = Nothing
        Me.SaveAsPrjBut.Text = "Save as"
        Me.SaveAsPrjBut.ToolTip = Nothing
        Me.SaveAsPrjBut.ToolTipImage = Nothing
        Me.SaveAsPrjBut.ToolTipTitle = Nothing
        'ribbonSeparator6
        Me.ribbonSeparator6.AltKey = Nothing
        Me.ribbonSeparator6.Image = Nothing
        Me.ribbonSeparator6.Tag = Nothing
        Me.ribbonSeparator6.Text = "Save a copy of the document"
        Me.ribbonSeparator6.ToolTip = Nothing
        Me.ribbonSeparator6.ToolTipImage = Nothing
        Me.ribbonSeparator6.ToolTipTitle = Nothing
        'ClosePrjBut
        Me.ClosePrjBut.AltKey = Nothing
        Me.ClosePrjBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.ClosePrjBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.ClosePrjBut.Image = CType(resources.GetObject("ClosePrjBut.Image"), System.Drawing.Image)
        Me.ClosePrjBut.SmallImage = CType(resources.GetObject("ClosePrjBut.SmallImage"), System.Drawing.Image)
        Me.ClosePrjBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.ClosePrjBut.Tag = Nothing
        Me.ClosePrjBut.Text = "Close"
        Me.ClosePrjBut.ToolTip = Nothing
        Me.ClosePrjBut.ToolTipImage = Nothing
        Me.ClosePrjBut.ToolTipTitle = Nothing
        'ribbonOrbOptionButton1
        Me.ribbonOrbOptionButton1.AltKey = Nothing
        Me.ribbonOrbOptionButton1.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.ribbonOrbOptionButton1.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.ribbonOrbOptionButton1.Image = CType(resources.GetObject("ribbonOrbOptionButton1.Image"), System.Drawing.Image)
        Me.ribbonOrbOptionButton1.SmallImage = CType(resources.GetObject("ribbonOrbOptionButton1.SmallImage"), System.Drawing.Image)
        Me.ribbonOrbOptionButton1.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.ribbonOrbOptionButton1.Tag = Nothing
        Me.ribbonOrbOptionButton1.Text = "Exit vo-CE Tools"
        Me.ribbonOrbOptionButton1.ToolTip = Nothing
        Me.ribbonOrbOptionButton1.ToolTipImage = Nothing
        Me.ribbonOrbOptionButton1.ToolTipTitle = Nothing
        'ManagerTab
        Me.ManagerTab.Panels.Add(Me.MainPanel)
        Me.ManagerTab.Panels.Add(Me.GrammarPanel)
        Me.ManagerTab.Panels.Add(Me.NetworkPanel)
        Me.ManagerTab.Panels.Add(Me.LanguagePanel)
        Me.ManagerTab.Panels.Add(Me.RemappingPanel)
        Me.ManagerTab.Panels.Add(Me.RegexPanel)
        Me.ManagerTab.Panels.Add(Me.LicencesPanel)
        Me.ManagerTab.Panels.Add(Me.BNFPanel)
        Me.ManagerTab.Tag = Nothing
        Me.ManagerTab.Text = "Manager"
        'MainPanel
        Me.MainPanel.Items.Add(Me.MainBut)
        Me.MainPanel.Tag = Nothing
        Me.MainPanel.Text = "Main"
        'MainBut
        Me.MainBut.AltKey = Nothing
        Me.MainBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.MainBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.MainBut.Image = CType(resources.GetObject("MainBut.Image"), System.Drawing.Image)
        Me.MainBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.MainBut.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.MainBut.SmallImage = CType(resources.GetObject("MainBut.SmallImage"), System.Drawing.Image)
        Me.MainBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.MainBut.Tag = Nothing
        Me.MainBut.Text = Nothing
        Me.MainBut.ToolTip = Nothing
        Me.MainBut.ToolTipImage = Nothing
        Me.MainBut.ToolTipTitle = Nothing
        'GrammarPanel
        Me.GrammarPanel.Items.Add(Me.GrammarBut)
        Me.GrammarPanel.Tag = Nothing
        Me.GrammarPanel.Text = "Grammar"
        'GrammarBut
        Me.GrammarBut.AltKey = Nothing
        Me.GrammarBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.GrammarBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.GrammarBut.Image = CType(resources.GetObject("GrammarBut.Image"), System.Drawing.Image)
        Me.GrammarBut.SmallImage = CType(resources.GetObject("GrammarBut.SmallImage"), System.Drawing.Image)
        Me.GrammarBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.GrammarBut.Tag = Nothing
        Me.GrammarBut.Text = Nothing
        Me.GrammarBut.ToolTip = Nothing
        Me.GrammarBut.ToolTipImage = Nothing
        Me.GrammarBut.ToolTipTitle = Nothing
        'NetworkPanel
        Me.NetworkPanel.Items.Add(Me.NetworkBut)
        Me.NetworkPanel.Tag = Nothing
        Me.NetworkPanel.Text = "Network"
        'NetworkBut
        Me.NetworkBut.AltKey = Nothing
        Me.NetworkBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.NetworkBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.NetworkBut.Image = CType(resources.GetObject("NetworkBut.Image"), System.Drawing.Image)
        Me.NetworkBut.SmallImage = CType(resources.GetObject("NetworkBut.SmallImage"), System.Drawing.Image)
        Me.NetworkBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.NetworkBut.Tag = Nothing
        Me.NetworkBut.Text = Nothing
        Me.NetworkBut.ToolTip = Nothing
        Me.NetworkBut.ToolTipImage = Nothing
        Me.NetworkBut.ToolTipTitle = Nothing
        'LanguagePanel
        Me.LanguagePanel.Items.Add(Me.nordeRenBut)
        Me.LanguagePanel.Items.Add(Me.UserBut)
        Me.LanguagePanel.Items.Add(Me.TrainingBut)
        Me.LanguagePanel.Tag = Nothing
        Me.LanguagePanel.Text = "Language"
        'nordeRenBut
        Me.nordeRenBut.AltKey = " "
        Me.nordeRenBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.nordeRenBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.nordeRenBut.Image = CType(resources.GetObject("nordeRenBut.Image"), System.Drawing.Image)
        Me.nordeRenBut.SmallImage = CType(resources.GetObject("nordeRenBut.SmallImage"), System.Drawing.Image)
        Me.nordeRenBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.nordeRenBut.Tag = Nothing
        Me.nordeRenBut.Text = "Vo-CE"
        Me.nordeRenBut.ToolTip = Nothing
        Me.nordeRenBut.ToolTipImage = Nothing
        Me.nordeRenBut.ToolTipTitle = Nothing
        'UserBut
        Me.UserBut.AltKey = Nothing
        Me.UserBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.UserBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.UserBut.Image = CType(resources.GetObject("UserBut.Image"), System.Drawing.Image)
        Me.UserBut.SmallImage = CType(resources.GetObject("UserBut.SmallImage"), System.Drawing.Image)
        Me.UserBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.UserBut.Tag = Nothing
        Me.UserBut.Text = "User"
        Me.UserBut.ToolTip = Nothing
        Me.UserBut.ToolTipImage = Nothing
        Me.UserBut.ToolTipTitle = Nothing
        'TrainingBut
        Me.TrainingBut.AltKey = Nothing
        Me.TrainingBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.TrainingBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.TrainingBut.Image = CType(resources.GetObject("TrainingBut.Image"), System.Drawing.Image)
        Me.TrainingBut.SmallImage = CType(resources.GetObject("TrainingBut.SmallImage"), System.Drawing.Image)
        Me.TrainingBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.TrainingBut.Tag = Nothing
        Me.TrainingBut.Text = "Training"
        Me.TrainingBut.ToolTip = Nothing
        Me.TrainingBut.ToolTipImage = Nothing
        Me.TrainingBut.ToolTipTitle = Nothing
        'RemappingPanel
        Me.RemappingPanel.Items.Add(Me.RemappingBut)
        Me.RemappingPanel.Tag = Nothing
        Me.RemappingPanel.Text = "Remapping"
        'RemappingBut
        Me.RemappingBut.AltKey = Nothing
        Me.RemappingBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.RemappingBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.RemappingBut.Image = CType(resources.GetObject("RemappingBut.Image"), System.Drawing.Image)
        Me.RemappingBut.SmallImage = CType(resources.GetObject("RemappingBut.SmallImage"), System.Drawing.Image)
        Me.RemappingBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.RemappingBut.Tag = Nothing
        Me.RemappingBut.Text = Nothing
        Me.RemappingBut.ToolTip = Nothing
        Me.RemappingBut.ToolTipImage = Nothing
        Me.RemappingBut.ToolTipTitle = Nothing
        'RegexPanel
        Me.RegexPanel.Items.Add(Me.RegexBut)
        Me.RegexPanel.Tag = Nothing
        Me.RegexPanel.Text = "Regex"
        'RegexBut
        Me.RegexBut.AltKey = Nothing
        Me.RegexBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.RegexBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.RegexBut.Image = CType(resources.GetObject("RegexBut.Image"), System.Drawing.Image)
        Me.RegexBut.SmallImage = CType(resources.GetObject("RegexBut.SmallImage"), System.Drawing.Image)
        Me.RegexBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.RegexBut.Tag = Nothing
        Me.RegexBut.Text = Nothing
        Me.RegexBut.ToolTip = Nothing
        Me.RegexBut.ToolTipImage = Nothing
        Me.RegexBut.ToolTipTitle = Nothing
        'LicencesPanel
        Me.LicencesPanel.Items.Add(Me.LicencesBut)
        Me.LicencesPanel.Tag = Nothing
        Me.LicencesPanel.Text = "Licences"
        'LicencesBut
        Me.LicencesBut.AltKey = Nothing
        Me.LicencesBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.LicencesBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.LicencesBut.Image = CType(resources.GetObject("LicencesBut.Image"), System.Drawing.Image)
        Me.LicencesBut.SmallImage = CType(resources.GetObject("LicencesBut.SmallImage"), System.Drawing.Image)
        Me.LicencesBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.LicencesBut.Tag = Nothing
        Me.LicencesBut.Text = Nothing
        Me.LicencesBut.ToolTip = Nothing
        Me.LicencesBut.ToolTipImage = Nothing
        Me.LicencesBut.ToolTipTitle = Nothing
        'BNFPanel
        Me.BNFPanel.Items.Add(Me.BNFBut)
        Me.BNFPanel.Tag = Nothing
        Me.BNFPanel.Text = "BNF"
        'BNFBut
        Me.BNFBut.AltKey = Nothing
        Me.BNFBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.BNFBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.BNFBut.Image = CType(resources.GetObject("BNFBut.Image"), System.Drawing.Image)
        Me.BNFBut.SmallImage = CType(resources.GetObject("BNFBut.SmallImage"), System.Drawing.Image)
        Me.BNFBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.BNFBut.Tag = Nothing
        Me.BNFBut.Text = Nothing
        Me.BNFBut.ToolTip = Nothing
        Me.BNFBut.ToolTipImage = Nothing
        Me.BNFBut.ToolTipTitle = Nothing
        'InterfaceTab
        Me.InterfaceTab.Panels.Add(Me.ServerPanel)
        Me.InterfaceTab.Panels.Add(Me.RunTelnetPanel)
        Me.InterfaceTab.Panels.Add(Me.DataManaPanel)
        Me.InterfaceTab.Tag = Nothing
        Me.InterfaceTab.Text = "Interface"
        'ServerPanel
        Me.ServerPanel.Items.Add(Me.IServerBut)
        Me.ServerPanel.Items.Add(Me.IStartBut)
        Me.ServerPanel.Items.Add(Me.IStopBut)
        Me.ServerPanel.Items.Add(Me.ISettingsBut)
        Me.ServerPanel.Tag = Nothing
        Me.ServerPanel.Text = "Server TCP/IP"
        'IServerBut
        Me.IServerBut.AltKey = Nothing
        Me.IServerBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.IServerBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.IServerBut.Image = My.Resources.ServerDisc
        Me.IServerBut.SmallImage = CType(resources.GetObject("IServerBut.SmallImage"), System.Drawing.Image)
        Me.IServerBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.IServerBut.Tag = Nothing
        Me.IServerBut.Text = Nothing
        Me.IServerBut.ToolTip = Nothing
        Me.IServerBut.ToolTipImage = Nothing
        Me.IServerBut.ToolTipTitle = Nothing
        'IStartBut
        Me.IStartBut.AltKey = Nothing
        Me.IStartBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.IStartBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.IStartBut.Image = Nothing
        Me.IStartBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.IStartBut.SmallImage = My.Resources.PlaySer
        Me.IStartBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.IStartBut.Tag = Nothing
        Me.IStartBut.Text = "Start"
        Me.IStartBut.ToolTip = Nothing
        Me.IStartBut.ToolTipImage = Nothing
        Me.IStartBut.ToolTipTitle = Nothing
        'IStopBut
        Me.IStopBut.AltKey = Nothing
        Me.IStopBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.IStopBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.IStopBut.Image = Nothing
        Me.IStopBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.IStopBut.SmallImage = My.Resources.StopSer
        Me.IStopBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.IStopBut.Tag = Nothing
        Me.IStopBut.Text = "Stop"
        Me.IStopBut.ToolTip = Nothing
        Me.IStopBut.ToolTipImage = Nothing
        Me.IStopBut.ToolTipTitle = Nothing
        'ISettingsBut
        Me.ISettingsBut.AltKey = Nothing
        Me.ISettingsBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.ISettingsBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.ISettingsBut.Image = CType(resources.GetObject("ISettingsBut.Image"), System.Drawing.Image)
        Me.ISettingsBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.ISettingsBut.SmallImage = My.Resources.LogSettings
        Me.ISettingsBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.ISettingsBut.Tag = Nothing
        Me.ISettingsBut.Text = "Settings"
        Me.ISettingsBut.ToolTip = Nothing
        Me.ISettingsBut.ToolTipImage = Nothing
        Me.ISettingsBut.ToolTipTitle = Nothing
        'RunTelnetPanel
        Me.RunTelnetPanel.Items.Add(Me.RunTelBut)
        Me.RunTelnetPanel.Tag = Nothing
        Me.RunTelnetPanel.Text = "Run Telnet"
        'RunTelBut
        Me.RunTelBut.AltKey = Nothing
        Me.RunTelBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.RunTelBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.RunTelBut.Image = CType(resources.GetObject("RunTelBut.Image"), System.Drawing.Image)
        Me.RunTelBut.SmallImage = CType(resources.GetObject("RunTelBut.SmallImage"), System.Drawing.Image)
        Me.RunTelBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.RunTelBut.Tag = Nothing
        Me.RunTelBut.Text = Nothing
        Me.RunTelBut.ToolTip = Nothing
        Me.RunTelBut.ToolTipImage = Nothing
        Me.RunTelBut.ToolTipTitle = Nothing
        'DataManaPanel
        Me.DataManaPanel.Items.Add(Me.MasksBut)
        Me.DataManaPanel.Tag = Nothing
        Me.DataManaPanel.Text = "Run vo-CE PC & Telnet"
        'MasksBut
        Me.MasksBut.AltKey = Nothing
        Me.MasksBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.MasksBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.MasksBut.Image = CType(resources.GetObject("MasksBut.Image"), System.Drawing.Image)
        Me.MasksBut.SmallImage = CType(resources.GetObject("MasksBut.SmallImage"), System.Drawing.Image)
        Me.MasksBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.MasksBut.Tag = Nothing
        Me.MasksBut.Text = Nothing
        Me.MasksBut.ToolTip = Nothing
        Me.MasksBut.ToolTipImage = Nothing
        Me.MasksBut.ToolTipTitle = Nothing
        'LogTab
        Me.LogTab.Panels.Add(Me.OpenLogPanel)
        Me.LogTab.Panels.Add(Me.SimulationPanel)
        Me.LogTab.Panels.Add(Me.OnLinePanel)
        Me.LogTab.Panels.Add(Me.ClipboardPanel)
        Me.LogTab.Panels.Add(Me.SaveToFilePanel)
        Me.LogTab.Tag = Nothing
        Me.LogTab.Text = "Log"
        'OpenLogPanel
        Me.OpenLogPanel.Items.Add(Me.OpenLogBut)
        Me.OpenLogPanel.Tag = Nothing
        Me.OpenLogPanel.Text = "Open Log"
        'OpenLogBut
        Me.OpenLogBut.AltKey = Nothing
        Me.OpenLogBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.OpenLogBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.OpenLogBut.Image = My.Resources.OpenLog
        Me.OpenLogBut.SmallImage = CType(resources.GetObject("OpenLogBut.SmallImage"), System.Drawing.Image)
        Me.OpenLogBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.OpenLogBut.Tag = Nothing
        Me.OpenLogBut.Text = Nothing
        Me.OpenLogBut.ToolTip = Nothing
        Me.OpenLogBut.ToolTipImage = Nothing
        Me.OpenLogBut.ToolTipTitle = Nothing
        'SimulationPanel
        Me.SimulationPanel.Items.Add(Me.SimulationBut)
        Me.SimulationPanel.Tag = Nothing
        Me.SimulationPanel.Text = "Simulation"
        'SimulationBut
        Me.SimulationBut.AltKey = Nothing
        Me.SimulationBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.SimulationBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.SimulationBut.Image = My.Resources.StartSimServer
        Me.SimulationBut.SmallImage = CType(resources.GetObject("SimulationBut.SmallImage"), System.Drawing.Image)
        Me.SimulationBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.SimulationBut.Tag = Nothing
        Me.SimulationBut.Text = Nothing
        Me.SimulationBut.ToolTip = Nothing
        Me.SimulationBut.ToolTipImage = Nothing
        Me.SimulationBut.ToolTipTitle = Nothing
        'OnLinePanel
        Me.OnLinePanel.Items.Add(Me.OnLineBut)
        Me.OnLinePanel.Items.Add(Me.SaveBut)
        Me.OnLinePanel.Items.Add(Me.CleanBut)
        Me.OnLinePanel.Tag = Nothing
        Me.OnLinePanel.Text = "On Line"
        'OnLineBut
        Me.OnLineBut.AltKey = Nothing
        Me.OnLineBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.OnLineBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.OnLineBut.Image = My.Resources.StartOnLineServer
        Me.OnLineBut.SmallImage = CType(resources.GetObject("OnLineBut.SmallImage"), System.Drawing.Image)
        Me.OnLineBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.OnLineBut.Tag = Nothing
        Me.OnLineBut.Text = Nothing
        Me.OnLineBut.ToolTip = Nothing
        Me.OnLineBut.ToolTipImage = Nothing
        Me.OnLineBut.ToolTipTitle = Nothing
        'SaveBut
        Me.SaveBut.AltKey = Nothing
        Me.SaveBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.SaveBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.SaveBut.DropDownItems.Add(Me.RibbonButton2)
        Me.SaveBut.Image = CType(resources.GetObject("SaveBut.Image"), System.Drawing.Image)
        Me.SaveBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.SaveBut.SmallImage = My.Resources.Save
        Me.SaveBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.SaveBut.Tag = Nothing
        Me.SaveBut.Text = "Save"
        Me.SaveBut.ToolTip = Nothing
        Me.SaveBut.ToolTipImage = Nothing
        Me.SaveBut.ToolTipTitle = Nothing
        'RibbonButton2
        Me.RibbonButton2.AltKey = Nothing
        Me.RibbonButton2.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.RibbonButton2.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.RibbonButton2.Image = CType(resources.GetObject("RibbonButton2.Image"), System.Drawing.Image)
        Me.RibbonButton2.SmallImage = CType(resources.GetObject("RibbonButton2.SmallImage"), System.Drawing.Image)
        Me.RibbonButton2.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.RibbonButton2.Tag = Nothing
        Me.RibbonButton2.Text = "RibbonButton2"
        Me.RibbonButton2.ToolTip = Nothing
        Me.RibbonButton2.ToolTipImage = Nothing
        Me.RibbonButton2.ToolTipTitle = Nothing
        'CleanBut
        Me.CleanBut.AltKey = Nothing
        Me.CleanBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.CleanBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.CleanBut.Image = CType(resources.GetObject("CleanBut.Image"), System.Drawing.Image)
        Me.CleanBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.CleanBut.SmallImage = My.Resources.Clear
        Me.CleanBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.CleanBut.Tag = Nothing
        Me.CleanBut.Text = "Clean"
        Me.CleanBut.ToolTip = Nothing
        Me.CleanBut.ToolTipImage = Nothing
        Me.CleanBut.ToolTipTitle = Nothing
        'ClipboardPanel
        Me.ClipboardPanel.Items.Add(Me.ScrollListBut)
        Me.ClipboardPanel.Items.Add(Me.EBCDICBut)
        Me.ClipboardPanel.Items.Add(Me.RibbonItemGroup1)
        Me.ClipboardPanel.Items.Add(Me.RibbonSeparator2)
        Me.ClipboardPanel.Items.Add(Me.RibbonItemGroup2)
        Me.ClipboardPanel.Items.Add(Me.LSettingsBut)
        Me.ClipboardPanel.Items.Add(Me.RibbonItemGroup3)
        Me.ClipboardPanel.Tag = Nothing
        Me.ClipboardPanel.Text = "Clipboard"
        'ScrollListBut
        Me.ScrollListBut.AltKey = Nothing
        Me.ScrollListBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.ScrollListBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.ScrollListBut.Image = CType(resources.GetObject("ScrollListBut.Image"), System.Drawing.Image)
        Me.ScrollListBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.ScrollListBut.SmallImage = My.Resources.onicon
        Me.ScrollListBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.ScrollListBut.Tag = Nothing
        Me.ScrollListBut.Text = "Scroll List"
        Me.ScrollListBut.ToolTip = Nothing
        Me.ScrollListBut.ToolTipImage = Nothing
        Me.ScrollListBut.ToolTipTitle = Nothing
        'EBCDICBut
        Me.EBCDICBut.AltKey = Nothing
        Me.EBCDICBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.EBCDICBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.EBCDICBut.Image = CType(resources.GetObject("EBCDICBut.Image"), System.Drawing.Image)
        Me.EBCDICBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.EBCDICBut.SmallImage = My.Resources.off
        Me.EBCDICBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.EBCDICBut.Tag = Nothing
        Me.EBCDICBut.Text = "5250"
        Me.EBCDICBut.ToolTip = Nothing
        Me.EBCDICBut.ToolTipImage = Nothing
        Me.EBCDICBut.ToolTipTitle = Nothing
        'RibbonItemGroup1
        Me.RibbonItemGroup1.AltKey = Nothing
        Me.RibbonItemGroup1.Image = Nothing
        Me.RibbonItemGroup1.Items.Add(Me.GoToLineTxt)
        Me.RibbonItemGroup1.Tag = Nothing
        Me.RibbonItemGroup1.Text = "RibbonItemGroup1"
        Me.RibbonItemGroup1.ToolTip = Nothing
        Me.RibbonItemGroup1.ToolTipImage = Nothing
        Me.RibbonItemGroup1.ToolTipTitle = Nothing
        'GoToLineTxt
        Me.GoToLineTxt.AltKey = Nothing
        Me.GoToLineTxt.Image = Nothing
        Me.GoToLineTxt.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.GoToLineTxt.Tag = Nothing
        Me.GoToLineTxt.Text = Nothing
        Me.GoToLineTxt.TextBoxText = "[Go to Line]"
        Me.GoToLineTxt.TextBoxWidth = 85
        Me.GoToLineTxt.ToolTip = Nothing
        Me.GoToLineTxt.ToolTipImage = Nothing
        Me.GoToLineTxt.ToolTipTitle = Nothing
        'RibbonSeparator2
        Me.RibbonSeparator2.AltKey = Nothing
        Me.RibbonSeparator2.Image = Nothing
        Me.RibbonSeparator2.Tag = Nothing
        Me.RibbonSeparator2.Text = Nothing
        Me.RibbonSeparator2.ToolTip = Nothing
        Me.RibbonSeparator2.ToolTipImage = Nothing
        Me.RibbonSeparator2.ToolTipTitle = Nothing
        'RibbonItemGroup2
        Me.RibbonItemGroup2.AltKey = Nothing
        Me.RibbonItemGroup2.Image = Nothing
        Me.RibbonItemGroup2.Items.Add(Me.SearchTxt)
        Me.RibbonItemGroup2.Items.Add(Me.UpDownBut)
        Me.RibbonItemGroup2.Items.Add(Me.SearchBut)
        Me.RibbonItemGroup2.Tag = Nothing
        Me.RibbonItemGroup2.Text = "RibbonItemGroup2"
        Me.RibbonItemGroup2.ToolTip = Nothing
        Me.RibbonItemGroup2.ToolTipImage = Nothing
        Me.RibbonItemGroup2.ToolTipTitle = Nothing
        'SearchTxt
        Me.SearchTxt.AltKey = Nothing
        Me.SearchTxt.Image = Nothing
        Me.SearchTxt.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.SearchTxt.Tag = Nothing
        Me.SearchTxt.Text = "RibbonTextBox2"
        Me.SearchTxt.TextBoxText = "[Search]"
        Me.SearchTxt.ToolTip = Nothing
        Me.SearchTxt.ToolTipImage = Nothing
        Me.SearchTxt.ToolTipTitle = Nothing
        'UpDownBut
        Me.UpDownBut.AltKey = Nothing
        Me.UpDownBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.UpDownBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.UpDownBut.Image = CType(resources.GetObject("UpDownBut.Image"), System.Drawing.Image)
        Me.UpDownBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.UpDownBut.SmallImage = My.Resources.FrecciaGiu
        Me.UpDownBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.UpDownBut.Tag = Nothing
        Me.UpDownBut.Text = "RibbonButton30"
        Me.UpDownBut.ToolTip = Nothing
        Me.UpDownBut.ToolTipImage = Nothing
        Me.UpDownBut.ToolTipTitle = Nothing
        'SearchBut
        Me.SearchBut.AltKey = Nothing
        Me.SearchBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.SearchBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.SearchBut.Image = CType(resources.GetObject("SearchBut.Image"), System.Drawing.Image)
        Me.SearchBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.SearchBut.SmallImage = My.Resources.Search
        Me.SearchBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.SearchBut.Tag = Nothing
        Me.SearchBut.Text = "RibbonButton31"
        Me.SearchBut.ToolTip = Nothing
        Me.SearchBut.ToolTipImage = Nothing
        Me.SearchBut.ToolTipTitle = Nothing
        'LSettingsBut
        Me.LSettingsBut.AltKey = Nothing
        Me.LSettingsBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.LSettingsBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.LSettingsBut.Image = CType(resources.GetObject("LSettingsBut.Image"), System.Drawing.Image)
        Me.LSettingsBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.LSettingsBut.SmallImage = My.Resources.LogSettings
        Me.LSettingsBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.LSettingsBut.Tag = Nothing
        Me.LSettingsBut.Text = "Settings"
        Me.LSettingsBut.ToolTip = Nothing
        Me.LSettingsBut.ToolTipImage = Nothing
        Me.LSettingsBut.ToolTipTitle = Nothing
        'RibbonItemGroup3
        Me.RibbonItemGroup3.AltKey = Nothing
        Me.RibbonItemGroup3.Image = Nothing
        Me.RibbonItemGroup3.Items.Add(Me.PlayBut)
        Me.RibbonItemGroup3.Items.Add(Me.ReplyBut)
        Me.RibbonItemGroup3.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.RibbonItemGroup3.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.RibbonItemGroup3.Tag = Nothing
        Me.RibbonItemGroup3.Text = "RibbonItemGroup3"
        Me.RibbonItemGroup3.ToolTip = Nothing
        Me.RibbonItemGroup3.ToolTipImage = Nothing
        Me.RibbonItemGroup3.ToolTipTitle = Nothing
        'PlayBut
        Me.PlayBut.AltKey = Nothing
        Me.PlayBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.PlayBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.PlayBut.Image = CType(resources.GetObject("PlayBut.Image"), System.Drawing.Image)
        Me.PlayBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.PlayBut.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.PlayBut.SmallImage = My.Resources.PlayItem
        Me.PlayBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.PlayBut.Tag = Nothing
        Me.PlayBut.Text = "Play"
        Me.PlayBut.ToolTip = Nothing
        Me.PlayBut.ToolTipImage = Nothing
        Me.PlayBut.ToolTipTitle = Nothing
        'ReplyBut
        Me.ReplyBut.AltKey = Nothing
        Me.ReplyBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.ReplyBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.ReplyBut.Image = CType(resources.GetObject("ReplyBut.Image"), System.Drawing.Image)
        Me.ReplyBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.ReplyBut.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.ReplyBut.SmallImage = My.Resources.off
        Me.ReplyBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.ReplyBut.Tag = Nothing
        Me.ReplyBut.Text = "Reply"
        Me.ReplyBut.ToolTip = Nothing
        Me.ReplyBut.ToolTipImage = Nothing
        Me.ReplyBut.ToolTipTitle = Nothing
        'SaveToFilePanel
        Me.SaveToFilePanel.Items.Add(Me.LogAcquireBut)
        Me.SaveToFilePanel.Tag = Nothing
        Me.SaveToFilePanel.Text = "Log Acquire"
        'LogAcquireBut
        Me.LogAcquireBut.AltKey = Nothing
        Me.LogAcquireBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.LogAcquireBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.LogAcquireBut.Image = My.Resources.SaveToFile
        Me.LogAcquireBut.SmallImage = CType(resources.GetObject("LogAcquireBut.SmallImage"), System.Drawing.Image)
        Me.LogAcquireBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.LogAcquireBut.Tag = Nothing
        Me.LogAcquireBut.Text = Nothing
        Me.LogAcquireBut.ToolTip = Nothing
        Me.LogAcquireBut.ToolTipImage = Nothing
        Me.LogAcquireBut.ToolTipTitle = Nothing
        'TrainingTab
        Me.TrainingTab.Panels.Add(Me.ProfileManagPanel)
        Me.TrainingTab.Panels.Add(Me.TServerPanel)
        Me.TrainingTab.Tag = Nothing
        Me.TrainingTab.Text = "Training"
        'ProfileManagPanel
        Me.ProfileManagPanel.Items.Add(Me.ProManaBut)
        Me.ProfileManagPanel.Tag = Nothing
        Me.ProfileManagPanel.Text = "Profile Management"
        'ProManaBut
        Me.ProManaBut.AltKey = Nothing
        Me.ProManaBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.ProManaBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.ProManaBut.Image = My.Resources.ProfileManage
        Me.ProManaBut.SmallImage = CType(resources.GetObject("ProManaBut.SmallImage"), System.Drawing.Image)
        Me.ProManaBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.ProManaBut.Tag = Nothing
        Me.ProManaBut.Text = Nothing
        Me.ProManaBut.ToolTip = Nothing
        Me.ProManaBut.ToolTipImage = Nothing
        Me.ProManaBut.ToolTipTitle = Nothing
        'TServerPanel
        Me.TServerPanel.Items.Add(Me.TServerBut)
        Me.TServerPanel.Items.Add(Me.TStartBut)
        Me.TServerPanel.Items.Add(Me.TStopBut)
        Me.TServerPanel.Items.Add(Me.TSettingsBut)
        Me.TServerPanel.Tag = Nothing
        Me.TServerPanel.Text = "Server"
        'TServerBut
        Me.TServerBut.AltKey = Nothing
        Me.TServerBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.TServerBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.TServerBut.Image = My.Resources.ServerDisc
        Me.TServerBut.SmallImage = CType(resources.GetObject("TServerBut.SmallImage"), System.Drawing.Image)
        Me.TServerBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.TServerBut.Tag = Nothing
        Me.TServerBut.Text = Nothing
        Me.TServerBut.ToolTip = Nothing
        Me.TServerBut.ToolTipImage = Nothing
        Me.TServerBut.ToolTipTitle = Nothing
        'TStartBut
        Me.TStartBut.AltKey = Nothing
        Me.TStartBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.TStartBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.TStartBut.Image = CType(resources.GetObject("TStartBut.Image"), System.Drawing.Image)
        Me.TStartBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.TStartBut.SmallImage = My.Resources.PlaySer
        Me.TStartBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.TStartBut.Tag = Nothing
        Me.TStartBut.Text = "Start"
        Me.TStartBut.ToolTip = Nothing
        Me.TStartBut.ToolTipImage = Nothing
        Me.TStartBut.ToolTipTitle = Nothing
        'TStopBut
        Me.TStopBut.AltKey = Nothing
        Me.TStopBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.TStopBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.TStopBut.Image = CType(resources.GetObject("TStopBut.Image"), System.Drawing.Image)
        Me.TStopBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.TStopBut.SmallImage = My.Resources.StopSer
        Me.TStopBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.TStopBut.Tag = Nothing
        Me.TStopBut.Text = "Stop"
        Me.TStopBut.ToolTip = Nothing
        Me.TStopBut.ToolTipImage = Nothing
        Me.TStopBut.ToolTipTitle = Nothing
        'TSettingsBut
        Me.TSettingsBut.AltKey = Nothing
        Me.TSettingsBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.TSettingsBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.TSettingsBut.Image = CType(resources.GetObject("TSettingsBut.Image"), System.Drawing.Image)
        Me.TSettingsBut.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.TSettingsBut.SmallImage = My.Resources.LogSettings
        Me.TSettingsBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.TSettingsBut.Tag = Nothing
        Me.TSettingsBut.Text = "Settings"
        Me.TSettingsBut.ToolTip = Nothing
        Me.TSettingsBut.ToolTipImage = Nothing
        Me.TSettingsBut.ToolTipTitle = Nothing
        'SupervisorTab
        Me.SupervisorTab.Panels.Add(Me.MessengerPanel)
        Me.SupervisorTab.Panels.Add(Me.AudioSamplesPanel)
        Me.SupervisorTab.Tag = Nothing
        Me.SupervisorTab.Text = "Supervisor"
        'MessengerPanel
        Me.MessengerPanel.Items.Add(Me.MessengerBut)
        Me.MessengerPanel.Tag = Nothing
        Me.MessengerPanel.Text = "Messenger"
        'MessengerBut
        Me.MessengerBut.AltKey = Nothing
        Me.MessengerBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.MessengerBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.MessengerBut.Image = My.Resources.Messenger1
        Me.MessengerBut.SmallImage = CType(resources.GetObject("MessengerBut.SmallImage"), System.Drawing.Image)
        Me.MessengerBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.MessengerBut.Tag = Nothing
        Me.MessengerBut.Text = Nothing
        Me.MessengerBut.ToolTip = Nothing
        Me.MessengerBut.ToolTipImage = Nothing
        Me.MessengerBut.ToolTipTitle = Nothing
        'AudioSamplesPanel
        Me.AudioSamplesPanel.Items.Add(Me.AudioSampBut)
        Me.AudioSamplesPanel.Tag = Nothing
        Me.AudioSamplesPanel.Text = "Audio Samples"
        'AudioSampBut
        Me.AudioSampBut.AltKey = Nothing
        Me.AudioSampBut.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Down
        Me.AudioSampBut.DropDownArrowSize = New System.Drawing.Size(5, 3)
        Me.AudioSampBut.Image = My.Resources.AudioSamples
        Me.AudioSampBut.SmallImage = CType(resources.GetObject("AudioSampBut.SmallImage"), System.Drawing.Image)
        Me.AudioSampBut.Style = System.Windows.Forms.RibbonButtonStyle.Normal
        Me.AudioSampBut.Tag = Nothing
        Me.AudioSampBut.Text = Nothing
        Me.AudioSampBut.ToolTip = Nothing
        Me.AudioSampBut.ToolTipImage = Nothing
        Me.AudioSampBut.ToolTipTitle = Nothing
        'Panel1
        Me.Panel1.AllowDrop = True
        Me.Panel1.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel1.Location = New System.Drawing.Point(1, 139)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(793, 433)
        Me.Panel1.TabIndex = 2
        'RibbonMenu
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(794, 572)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ribbon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "RibbonMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "vo-CE Tools"
        Me.ResumeLayout(False)

    End Sub

End Class
