Option Strict On
Option Explicit On

''' <summary>
''' Orders items by one property that is read through reflection on each item's runtime type, so
''' every item must expose a public property with that name.
''' </summary>
Public Class MyDataComparer(Of T)
	Implements System.Collections.Generic.IComparer(Of T)
	Private _direction As System.ComponentModel.ListSortDirection
	Private _property As System.ComponentModel.PropertyDescriptor

	'コンストラクタ
	Public Sub New(ByVal prop As System.ComponentModel.PropertyDescriptor, _
			ByVal direction As System.ComponentModel.ListSortDirection)
		Me._property = prop
		Me._direction = direction
	End Sub


	'IComparer(Of T)

	'オブジェクトを比較し、x が y より大きい時は正数を、
	'x が y より小さい時は負数を、等しい時は 0 を返す
	Public Function Compare(ByVal x As T, ByVal y As T) As Integer Implements System.Collections.Generic.IComparer(Of T).Compare
		'プロパティの値を取得
		Dim xval As Object = Me.GetPropValue(x, Me._property.Name)
		Dim yval As Object = Me.GetPropValue(y, Me._property.Name)

		'値を比較し、昇順ならそのまま、降順なら符号を反転して返す
		If Me._direction = System.ComponentModel.ListSortDirection.Ascending Then
			Return Me.CompareAsc(xval, yval)
		Else
			Return Me.CompareDesc(xval, yval)
		End If
	End Function

	''' <summary>
	''' Nothing sorts after any value; two DateTimes compare chronologically; values that IsNumeric
	''' accepts compare as Decimal; anything else falls back to culture-sensitive string comparison.
	''' </summary>
	Private Function CompareAsc(ByVal x As Object, ByVal y As Object) As Integer
		If x Is Nothing AndAlso y Is Nothing Then Return 0
		If x Is Nothing Then Return 1
		If y Is Nothing Then Return -1

		If TypeOf (x) Is DateTime AndAlso TypeOf (y) Is DateTime Then
			Dim xx As DateTime = CDate(x)
			Dim yy As DateTime = CDate(y)
			Return xx.CompareTo(yy)
		End If


		If IsNumeric(x) AndAlso IsNumeric(y) Then
			Dim xx As Decimal = CDec(x)
			Dim yy As Decimal = CDec(y)

			' Numerically equal values are ordered by text length, so "1" comes before "1.0" and
			' the two are not reported as equal.
			If xx = yy Then
				Return x.ToString.Length.CompareTo(y.ToString.Length)
			End If

			Return CDec(x).CompareTo(CDec(y))
		End If

		' Mixed types also land here and compare by their text, for example a number against a
		' non-numeric string.
		Return x.ToString.CompareTo(y.ToString)
	End Function

	''' <summary>
	''' Nothing is handled before the sign flip so that it still sorts last in descending order: for
	''' x Nothing this returns 1, where negating CompareAsc would give -1.
	''' </summary>
	Private Function CompareDesc(ByVal x As Object, ByVal y As Object) As Integer
		If x Is Nothing AndAlso y Is Nothing Then Return 0
		If x Is Nothing Then Return 1
		If y Is Nothing Then Return -1

		Return CompareAsc(x, y) * -1
	End Function

	'オブジェクトのプロパティの値を取得する
	Private Function GetPropValue(ByVal val As T, ByVal prop As String) As Object
		'PropertyInfoを取得する
		Dim pInfo As System.Reflection.PropertyInfo = val.GetType().GetProperty(prop)
		' The index argument is Nothing, so only non-indexed properties can be read.
		Return pInfo.GetValue(val, Nothing)
	End Function
End Class
