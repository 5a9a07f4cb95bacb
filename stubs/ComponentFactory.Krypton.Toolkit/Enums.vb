' Stand-in for the Krypton Toolkit style enumerations: names only, they choose no drawing here.

Public Enum PaletteBackStyle
    ControlClient
    ControlAlternate
    ControlDocker
    ControlGroupBox
    ControlLightLight
    ControlRibbon
    ControlToolStripCustom1
    FormMain
    FormMainClient
    FormMainSecondary
    FormCustom1
    FormDocumentDocked
    GridBackgroundLowProfile
    GridBackgroundSheet
    GridBackgroundStandardForm
    GridBackingSheet
    GroupBackgroundCustom2
    GroupBackgroundSheet
    HeaderPrimary
    HeaderCustom2
    PanelClient
    PanelAlternate
    PanelCustom1
    PanelCustom2
    PanelCustom4
    PanelLight
    PanelLowProfileEnhanced
    PanelMain
    PanelNavigatorCustom1
    PanelRibbonInactive
    PanelSeparator
    PanelStandalone
    TabOneNoteProfessional
End Enum

Public Enum PaletteBorderStyle
    None
    BreadCrumbInactive
    ButtonAlternate
    ButtonBreadCrumb
    ButtonCluster
    ButtonForm
    ButtonListItem
    ButtonStandalone
    ControlClient
    ControlGroupBox
    ControlGroupClient
    ControlGroupPanel
    ControlRibbonAppMenu
    FormClient
    FormStrong
    GroupBackground
    GroupBackgroundLowProfile
    GroupBox
    GroupBoxCaptionLine
    GroupBoxNone
    GroupBoxNormal
    GroupBoxSystem
    GroupBoxTabGroup
    GroupGroupBox
    GroupPanel
    GroupPanelMain
    GroupRegionRecessed
    GroupToolBox
    GroupToolPanel
    HeaderForm
    HeaderGroup
    HeaderGroupBoxCustom1
    HeaderGroupSeparator
    HeaderPrimary
    HeaderSecondary
    NavigatorGroup
    NavigatorGroupBorder
    TabGroupBorderDockCustom
End Enum

Public Enum LabelStyle
    NormalControl
    NormalPanel
    NormalDataValue
    AlternateBoldPanel
    AlternateLabel
    AlternatePanel
    AlternateShortText
    BoldPanel
    GroupBoxCaption
    ItalicPanel
    KeyTip
    PanelInternal
    SectionHeading
    SuperTip
    Title
    TitleControl
    TitlePanel
    TitleStandalone
    ToolTip
End Enum

Public Enum HeaderStyle
    Primary
    Secondary
    DockInactive
    Form
End Enum

Public Enum ButtonStyle
    Standalone
    ButtonSpec
    Form
End Enum

Public Enum PaletteRelativeAlign
    Inherit = -1
    Near
    Center
    Far
End Enum

Public Enum RelativePositionAlign
    Near
    Center
    Far
End Enum

Public Enum TabBorderStyle
    DockOutsize
    OneNote
    SlantEqualFar
    SlantOutsizeFar
    SquareEqualMedium
    SquareOutsizeMedium
End Enum

Public Enum TabStyle
    StandardProfile
    OneNote
End Enum

Public Enum KryptonLinkBehavior
    AlwaysUnderline = 1
    HoverUnderline = 2
    NeverUnderline = 3
End Enum

Public Enum InheritBool
    Inherit
    [True]
    [False]
End Enum

Public Enum PaletteColorStyle
    Inherit
    Solid
    Dashed
End Enum

Public Enum PaletteImageStyle
    Inherit
    Stretch
    Tile
    CenterMiddle
End Enum

<Flags()>
Public Enum PaletteDrawBorders
    None = 0
    Top = 1
    Bottom = 2
    Left = 4
    Right = 8
    All = 15
End Enum

Public Enum PaletteModeManager
    ProfessionalSystem
    ProfessionalSystemDarkMode
    Office2007BlackDarkMode
    Office2007WhiteDarkMode
    Office2010Black
    Office2010Blue
    Office2010Silver
    Office2010White
    Microsoft365Black
    Microsoft365BlackDarkMode
    Microsoft365BlueDarkMode
    Microsoft365SilverDarkMode
    Microsoft365White
    Custom
End Enum

Public Enum ButtonOrientation
    Auto
    FixedTop
End Enum

Public Enum VisualOrientation
    Top
    Bottom
    Left
    Right
End Enum

Public Enum SeparatorStyle
    LowProfile
    HighProfile
End Enum
