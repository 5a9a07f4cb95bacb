' Stand-in for the Krypton Navigator enumerations: names only, they choose no drawing here.

Public Enum NavigatorMode
    BarTabGroup
    BarTabOnly
    BarRibbonTabGroup
    BarCheckButtonGroupOnlyTab
    BarCheckButtonGroupOutside
    HeaderGroup
    HeaderOnlyTab
    HeaderTabOnly
    HeaderBarCheckButtonGroup
    HeaderBarCheckButtonOnlyGroupPanel
    HeaderBarCheckButtonOnlyLeft
    NoneGroup
    OutlookFull
    OutlookPanel
    Panel
    StackCheckButtonGroup
    StackCheckButtonOnly
End Enum

Public Enum ButtonDisplay
    Hide
    Logic
End Enum

Public Enum ButtonDisplayLogic
    None
    Context
    Never
End Enum

Public Enum CloseButtonAction
    None
    RemovePageAndDispose
End Enum

Public Enum BarItemSizing
    Individual
    SameWidth
    SameWidthAndHeight
End Enum

Public Enum MapKryptonPageText
    None
End Enum

Public Enum MapKryptonPageImage
    TabImageSmall
End Enum

<Flags()>
Public Enum KryptonPageFlags
    AllowConfigSave = 1
    PageInOverflowBarForOutlookMode = 2
End Enum
