Option Strict On
Option Explicit On

Imports Dsr.DB
Imports Dsr.DB.MDBAssist

Namespace Utility
    Public Class Limitter

        Public Const TITLE As String = "Free版の制限について"
        Public Const MESSAGE1 As String = "Free版ではお知らせデータは1顧客に対して4件以上登録できません。" + vbLf + "有料版では制限なくご利用いただけます。" + vbLf + vbLf + "有料版の案内をご覧になりますか？"
        Public Const MESSAGE2 As String = ""

        ''' <summary>
        ''' The type argument is ignored and nothing is counted.
        ''' </summary>
        Public Shared Sub CountOpenWindow(ByVal type As WindowTypes)
            '無効化中
        End Sub

        ''' <summary>
        ''' Returns True for every customer_id, so callers go ahead without any count check.
        ''' </summary>
        Public Shared Function CheckEvnetCount(ByVal customer_id As Long) As Boolean
            '無効化中
            Return True
        End Function

        ''' <summary>
        ''' Both overloads return True regardless of their arguments; the second one neither reads
        ''' ma nor shows a message.
        ''' </summary>
        Public Shared Function CheckCustomerCount() As Boolean

            '無効化中
            Return True
        End Function

        Public Shared Function CheckCustomerCount(ByVal ma As MDBAssist, Optional ByVal show_message As Boolean = True) As Boolean
            '無効化中
            Return True
        End Function
    End Class

End Namespace
