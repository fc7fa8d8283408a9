Imports Dsr.DB

''' <summary>
''' 売上の消費税・金額の設定。M_COMPANY の設定に、指定日に適用されている M_TAX の税率と丸めを重ねる。
''' </summary>
Public Class SalesConfig

    ''' <summary>丸め方（M_TAX / M_COMPANY の TAX_ROUND の値）</summary>
    Public Enum RoundType
        Floor = 1
        Ceiling = 2
        Round = 3
    End Enum

    ''' <summary>
    ''' These shared values serve the whole program and keep these defaults until Load replaces
    ''' them.
    ''' </summary>
    Private Shared _tax As Decimal = 5
    Private Shared _taxDigit As Integer = 0
    Private Shared _taxRound As RoundType = RoundType.Floor

    ''' <summary>消費税率（％）</summary>
    Public Shared ReadOnly Property Tax() As Decimal
        Get
            Return _tax
        End Get
    End Property

    ''' <summary>消費税額の丸め方</summary>
    Public Shared ReadOnly Property TaxRound() As RoundType
        Get
            Return _taxRound
        End Get
    End Property

    ''' <summary>税込金額を割って消費税額を出す値：(100 + 税率) / 税率</summary>
    Public Shared ReadOnly Property ReverseTax() As Decimal
        Get
            ' For example, a tax of 10 gives 110 / 10 = 11, so a tax-inclusive 1100 divided by 11
            ' gives a tax of 100.
            Return (100 + _tax) / _tax
        End Get
    End Property

    ''' <summary>単価の小数桁数（円単位）</summary>
    Public Shared ReadOnly Property PriceDigit() As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>単価の表示書式（金額と同じ通貨書式）</summary>
    Public Shared ReadOnly Property PriceFormat() As String
        Get
            ' With PriceDigit at 0 this is "C0", a currency format with no decimals.
            Return "C" & PriceDigit
        End Get
    End Property

    ''' <summary>本日適用されている設定を読み込む</summary>
    Public Shared Sub Load()
        Load(Now.Date)
    End Sub

    ''' <summary>指定日に適用されている設定を読み込む（その日以前で最も新しい M_TAX、なければ M_COMPANY）</summary>
    Public Shared Sub Load(ByVal targetDate As Date)
        Dim prm As New Dictionary(Of String, Object)
        ' Using the end of the day lets an M_TAX row that takes effect later on the target day
        ' still count.
        prm("@wh_TAX_DATE") = targetDate.ToString("yyyy/MM/dd 23:59:59")

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader("SELECT * FROM M_COMPANY")
            ' M_COMPANY supplies the base values, including the digit count; a matching M_TAX row
            ' then overrides only the rate and the rounding, so _taxDigit always comes from
            ' M_COMPANY.
            If db.Read Then
                _tax = CDec(db("TAX", 5))
                _taxDigit = CInt(db("TAX_DIGIT", 0))
                _taxRound = CType(CInt(db("TAX_ROUND", RoundType.Floor)), RoundType)
            End If

            db.ExecuteReader("SELECT TOP 1 * FROM M_TAX WHERE TAX_DATE <= @wh_TAX_DATE ORDER BY TAX_DATE DESC", prm)
            If db.Read Then
                ' Each value falls back to the one just read from M_COMPANY.
                _tax = CDec(db("TAX_VALUE", _tax))
                _taxRound = CType(CInt(db("TAX_ROUND", _taxRound)), RoundType)
            End If
        End Using
    End Sub

    ''' <summary>金額を指定の小数桁数で四捨五入する</summary>
    Public Shared Function AdjustPrice(ByVal value As Decimal, ByVal digits As Integer) As Decimal
        Return Adjust(value, digits, RoundType.Round)
    End Function

    ''' <summary>消費税額を設定の桁数と丸め方で丸める</summary>
    Public Shared Function AdjustTax(ByVal value As Decimal) As Decimal
        Return Adjust(value, _taxDigit, _taxRound)
    End Function

    ''' <summary>切り捨て・切り上げは 0 の側・0 から離れる側へ（負の金額も同じ額になる）</summary>
    Private Shared Function Adjust(ByVal value As Decimal, ByVal digits As Integer, ByVal round As RoundType) As Decimal
        ' For example, digits 0 gives a scale of 1 and digits 2 gives 100.
        Dim scale As Decimal = CDec(10 ^ digits)
        Select Case round
            Case RoundType.Ceiling
                ' The sign is applied after rounding up the absolute value, so -12.3 with digits 0
                ' becomes -13, and 12.3 becomes 13.
                Return Math.Sign(value) * Math.Ceiling(Math.Abs(value) * scale) / scale
            Case RoundType.Round
                ' Halves round away from zero, so 2.5 becomes 3 and -2.5 becomes -3.
                Return Math.Round(value, digits, MidpointRounding.AwayFromZero)
            Case Else
                ' Floor and any other value truncate toward zero; for example, 12.37 with digits 1
                ' becomes 123.7, then 123, then 12.3, and -12.7 with digits 0 becomes -12.
                Return Math.Truncate(value * scale) / scale
        End Select
    End Function

End Class
