Imports System.IO

''' <summary>
''' Persists options to disk
''' </summary>
Public Class PersistOptions
	Private datafile As FileInfo
	Private data As Hashtable

	Public Sub New(ByRef subfoldername As String, ByRef filename As String)
		' Settings live under the user's AppData folder. CreateDirectory does nothing if the
		' folder exists.
		Dim fn As String = Environment.GetEnvironmentVariable("APPDATA")
		fn = Util.PathCombine(fn, subfoldername)
		Directory.CreateDirectory(fn)
		fn = Util.PathCombine(fn, filename)
		Me.data = New Hashtable
		Me.datafile = New FileInfo(fn)
		LoadData()
	End Sub

	Public Sub LoadData()
		If Not Me.datafile.Exists Then Return

		Dim infile As StreamReader = Me.datafile.OpenText()
		Dim line As String, columns As String()
		' Split at the first "=" only, so values may contain "=". For a repeated key the first
		' line wins, because AddItem never overwrites.
		Do
			line = infile.ReadLine()
			If IsNothing(line) Then Exit Do

			' expect line to contain at most one equals sign
			columns = line.Split(CType("=", Char()), 2)

			' test that line literally contains an equals sign,
			' and entirely ignore lines that do not.
			If columns.Length = 2 Then AddItem(columns(0), columns(1))
		Loop
		infile.Close()
	End Sub

	Public Sub SaveData()
		' Rewrites the whole file with keys sorted.
		Dim outfile As StreamWriter = Me.datafile.CreateText()
		Dim keylist As New ArrayList(Me.data.Keys)
		keylist.Sort()
		Dim Key As String
		For Each Key In keylist
			outfile.WriteLine("{0}={1}", Key, Me.data(Key))
		Next
		outfile.Close()
	End Sub

	''' <summary>
	''' Adds only if absent and returns the stored value, so loaded settings beat defaults.
	''' </summary>
	Public Function AddItem(ByRef Key As String, ByRef Value As String) As String
		If Not Me.data.ContainsKey(Key) Then Me.data.Add(Key, Value)
		Return Me.Item(Key)
	End Function
	Public Function AddItem(ByRef Key As String, ByVal Value As Boolean) As Boolean
		If Value = False Then AddItem(Key, "0")
		If Value = True Then AddItem(Key, "1")
		Return Me.ItemB(Key)
	End Function

	''' <summary>
	''' Arguments are key, value pairs. Boolean values are stored as "0" or "1".
	''' </summary>
	Public Sub AddItems(ByVal ParamArray keyvalue() As Object)
		For i As Integer = 0 To UBound(keyvalue) Step 2
			If TypeOf keyvalue(i + 1) Is Boolean Then
				AddItem(keyvalue(i), CBool(keyvalue(i + 1)))
			Else
				AddItem(keyvalue(i), CStr(keyvalue(i + 1)))
			End If
		Next
	End Sub

	''' <summary>
	''' Setters check too, so AddItem is the only way to create a key.
	''' </summary>
	Private Sub CheckKey(ByVal Key As String)
		If Not Me.data.ContainsKey(Key) Then
			Throw New InvalidOperationException("Key " & Key & " not defined.")
		End If
	End Sub

	''' <summary>Get or set an option value as a string</summary>
	''' <param name="Key">The option to set or get.</param>
	Default Public Property Item(ByVal Key As String) As String
		Get
			CheckKey(Key)
			Dim result As String = Me.data(Key)
			If result = "" Then
				Return Nothing
			Else
				Return result
			End If
		End Get
		Set(ByVal value As String)
			CheckKey(Key)
			Me.data(Key) = value
		End Set
	End Property

	''' <summary>Get or set an option value as a boolean.</summary>
	''' <param name="Key">The option to set or get.</param>
	Public Property ItemB(ByVal Key As String) As Boolean
		Get
			CheckKey(Key)
			Dim itemstr As String = Me.data(Key)
			If IsNothing(itemstr) Then Return False
			' "", "0" and "false" in any case are false. Other text, e.g. "yes", is true.
			Select Case itemstr.ToUpper
				Case "", "0", "FALSE"
					Return False
				Case Else
					Return True
			End Select
		End Get
		Set(ByVal value As Boolean)
			CheckKey(Key)
			If value = False Then
				Me.data(Key) = "0"
			ElseIf value = True Then
				Me.data(Key) = "1"
			End If
		End Set
	End Property
End Class
