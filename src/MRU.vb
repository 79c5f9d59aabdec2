''' <summary>
''' Most Recently Used list
''' </summary>
Public Class MRU

	Private Options As PersistOptions
	Private Name As String
	Private Items() As String

	''' <summary>
	''' Each slot is bound to an option keyed by Name plus a two-digit index, e.g. Name "Dir" gives
	''' "Dir00", "Dir01"; AddItem keeps any value already loaded.
	''' </summary>
	Public Sub New(ByRef Options As PersistOptions, ByRef Name As String, ByVal Size As Integer)
		ReDim Me.Items(Size - 1)
		Me.Name = Name
		Me.Options = Options
		For i As Integer = 0 To UBound(Me.Items)
			Me.Items(i) = Options.AddItem(Name & String.Format("{0:00}", i), "")
		Next
	End Sub

	Public Sub Record(ByVal Value As String, Optional ByVal CompareMode As eqModes = eqModes.CASEINSENSITIVE)
		' Blank values are held as Nothing, which is also what Options returns for an empty slot.
		If Value = "" Then Value = Nothing

		Dim UpdatedItems(UBound(Me.Items)) As String
		UpdatedItems(0) = Value
		Dim i, j As Integer

		' Iterate thru old Items array, copying values into UpdatedItems array
		i = 0 : j = 1
		' i walks the old slots and j fills the new ones, so old entries equal to Value are
		' skipped and the oldest drops off once the array is full; e.g. A,B,C recording B gives
		' B,A,C.
		While i <= UBound(Me.Items) And j <= UBound(Me.Items)
			' case-insensitive match:
			If Not StrEq(Me.Items(i), Value, CompareMode) Then
				' new item -- copy it to the next slot in UpdatedItems
				UpdatedItems(j) = Me.Items(i)
				j += 1
			End If
			i += 1
		End While

		' Copy new Items back to Options
		Me.Items = UpdatedItems
		For i = 0 To UBound(Me.Items)
			' Every slot is written back to Options, but nothing here saves it to disk.
			Me.Options(Name & String.Format("{0:00}", i)) = Me.Items(i)
		Next
	End Sub

	Enum eqModes
		CASESENSITIVE
		CASEINSENSITIVE
	End Enum

	Private Function StrEq(ByRef s1 As String, ByRef s2 As String, Optional ByVal CompareMode As eqModes = eqModes.CASEINSENSITIVE) As Boolean
		' ToUpper cannot be called on Nothing, so a Nothing operand uses the plain = comparison
		' instead.
		If IsNothing(s1) Or IsNothing(s2) Then CompareMode = eqModes.CASESENSITIVE

		Select Case CompareMode
			Case eqModes.CASEINSENSITIVE
				StrEq = (s1.ToUpper = s2.ToUpper)
			Case eqModes.CASESENSITIVE
				StrEq = (s1 = s2)
		End Select
	End Function

	Public ReadOnly Property Count() As Integer
		Get
			' Count is one past the last non-blank slot, so earlier gaps still count: A,"",B gives
			' 3.
			Dim ItemCount As Integer = -1
			For i As Integer = 0 To UBound(Me.Items)
				If Not IsNothing(Me.Items(i)) AndAlso Me.Items(i) <> "" Then ItemCount = i
			Next
			Return ItemCount + 1
		End Get
	End Property

	Public ReadOnly Property Values() As String()
		Get
			Dim nItems As Integer = Me.Count
			' Returns Nothing rather than an empty array when no slot is filled.
			If nItems = 0 Then Return Nothing

			Dim result(nItems - 1) As String
			For i As Integer = 0 To UBound(result)
				result(i) = Me.Items(i)
			Next
			Return result
		End Get
	End Property

	Public ReadOnly Property TopValue() As String
		Get
			Return Me.Items(0)
		End Get
	End Property

	Public Sub FillComboBox(ByRef cbo As ComboBox)
		For i As Integer = 0 To Me.Count - 1
			' A blank slot holds Nothing, which the box refuses.
			If Not IsNothing(Me.Items(i)) Then cbo.Items.Add(Me.Items(i))
		Next
		cbo.Text = Me.TopValue
	End Sub

	Public Overrides Function ToString() As String
		Dim resultstring As New Text.StringBuilder
		For i As Integer = 0 To Me.Count - 1
			If resultstring.Length <> 0 Then resultstring.Append(vbCrLf)
			resultstring.Append(String.Format("{0}: {1}", i, Me.Items(i)))
		Next i
		Return resultstring.ToString
	End Function

End Class
