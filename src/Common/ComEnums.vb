''' <summary>What an edit form is opened for.</summary>
Public Enum EditMode
    Insert
    Update
    Delete
End Enum

''' <summary>The windows whose openings Limitter.CountOpenWindow counts.</summary>
Public Enum WindowTypes
    ContactUs
    ContactUsData
    AlermList
End Enum

''' <summary>The code/name masters that FormMasterCommon lists.</summary>
Public Enum MasterType
    Group
    Job
    Tantou
    OfficialType
    ProductGroup
    NounyuLimit
    NounyuBasyo
    YuukouLimit
    ShiharaiJyouken
    JyuchuKakudo
    BusinessType
    NegotiateType
End Enum

''' <summary>
''' T_EVENT.REPEAT_MODE: hundreds grouped by unit (day, week, month, year), in the codes whose
''' display order FormEvent.GetSortValue gives: daily, weekly, monthly, yearly, every n weeks,
''' every n months, every n years, none, chosen days of the year, irregular.
''' </summary>
Public Enum RepeatMode
    None = 0
    EveryDay = 100
    EveryWeek = 200
    ConstantWeek = 300
    EveryMonth = 400
    ConstantMonth = 500
    SelectMonth = 600
    EveryYear = 700
    ConstantYear = 800
    Irregular = 900
End Enum

''' <summary>Tab pages of the customer editor, as numbered in DialogOption's 既定のタブ list.</summary>
Public Enum CustomerTabIndex
    Basic = 0
    Extra = 1
    Official = 2
    Contact = 3
    Sales = 4
    [Event] = 6
    Summary = 7
End Enum

''' <summary>Ini.Report.DateRangeType as DialogOption writes it: 1 一日, 2 一週間, 3 一ヶ月.</summary>
Public Enum DateRangeType
    Today = 1
    Month = 3
End Enum
