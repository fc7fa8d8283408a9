''' <summary>
''' 開く画面の種類（Utility.Limitter.CountOpenWindow）
''' </summary>
Public Enum WindowTypes
    ContactUs
    ContactUsData
    AlermList
End Enum
