' Reads and writes typed table cells and chunked text blocks for a task entity through the
' late-bound object in objRfW, and builds error text. Table cells are held as strings: integers
' pass through Str and Val, and booleans are stored as "Y" or an empty string. The chunked
' routines first set the entity fields on objRfW, then call MethodForObject repeatedly, moving
' InfoOffset forward after each block. GetErrorText combines GetString, GetInt and GetTabSize with
' the table helpers.
Imports VB = Microsoft.VisualBasic
Partial Friend Class TaskForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Must be assigned before any member here is called, because every call is bound at run time
	''' against this object.
	''' </summary>
	Public objRfW As Object
	
	Public Function GetTabString(ByVal fmtName As String, ByVal index As Short, ByVal itemName As String) As String
		GetTabString = objRfW.GetTabValue(fmtName, itemName, index, False)
	End Function
	Public Sub PutTabString(ByVal fmtName As String, ByVal index As Short, ByVal itemName As String, ByVal valu As String)
		objRfW.SetTabValue(fmtName, itemName, valu, index)
	End Sub
	Public Function GetTabInt(ByVal fmtName As String, ByVal index As Short, ByVal itemName As String) As Short
		' Val yields 0 for empty or non-numeric text, so a blank cell reads as 0.
		GetTabInt = Val(objRfW.GetTabValue(fmtName, itemName, index, False))
	End Function
	Public Sub PutTabInt(ByVal fmtName As String, ByVal index As Short, ByVal itemName As String, ByVal valu As Short)
		' Str puts a leading space before non-negative numbers, and Trim strips it.
		objRfW.SetTabValue(fmtName, itemName, Trim(Str(valu)), index)
	End Sub
	Public Function GetTabBool(ByVal fmtName As String, ByVal index As Short, ByVal itemName As String) As Boolean
		' Only the exact text "Y" reads as True, so lowercase or other values read as False.
		GetTabBool = (objRfW.GetTabValue(fmtName, itemName, index, False) = "Y")
	End Function
	Public Sub PutTabBool(ByVal fmtName As String, ByVal index As Short, ByVal itemName As String, ByVal valu As Boolean)
		If valu Then
			objRfW.SetTabValue(fmtName, itemName, "Y", index)
		Else
			objRfW.SetTabValue(fmtName, itemName, "", index)
		End If
	End Sub
	
	Public Function GetInfoNew(ByVal itemName As String, ByVal infoType As String) As String
		Dim blockSize As Integer
		Dim result As String
		Dim offset As Integer
		Dim totalSize As Integer
		Dim infoBlock As Integer
		Dim rowText As String
		Dim i As Integer
		Dim j As Integer
		Dim bMore As Boolean
		offset = 0
		' 5904 equals 82 rows of 72 characters, which matches the 82-row table that PutInfoNew
		' fills.
		blockSize = 5904
		totalSize = -1
		result = ""
		objRfW.SetValue("EntityName", itemName)
		objRfW.SetValue("EntityType", "TASK")
		objRfW.SetValue("InfoType", infoType)
		objRfW.SetValue("InfoOffset", offset.ToString)
		objRfW.SetValue("InfoLength", blockSize.ToString)
		bMore = True
		' totalSize starts at -1, so a first call that fails returns an empty string.
		Do While bMore And objRfW.MethodForObject("GetInfo", "Task", "") > 0
			totalSize = Val(objRfW.GetValue("InfoSize"))
			infoBlock = Val(objRfW.GetValue("InfoBlock"))
			' For example, an InfoBlock of 150 gives j = 2 full rows, and 150 Mod 72 = 6
			' characters are then taken from row 2.
			j = infoBlock \ 72
			For i = 0 To j - 1
				rowText = objRfW.GetTabValue("InfoDataB", "InfoText", i, False)
				' Short rows are padded to 72 characters so that the positions in result match the
				' block offsets.
				result = result & rowText & Space(72 - Len(rowText))
			Next i
			If 72 * j < infoBlock Then
				rowText = VB.Left(objRfW.GetTabValue("InfoDataB", "InfoText", j, False), infoBlock Mod 72)
				result = result & rowText
			End If
			offset = offset + infoBlock
			objRfW.SetValue("InfoOffset", offset.ToString)
			' The loop ends when offset reaches InfoSize or when MethodForObject returns 0 or
			' less.
			bMore = offset < totalSize
		Loop 
		GetInfoNew = result
	End Function
	
	Public Function GetInfo(ByVal itemName As String, ByVal infoType As String) As String
		GetInfo = objRfW.GetInfoBlock(itemName, infoType, "[INFDB]")
	End Function
	Public Sub PutInfoNew(ByVal itemName As String, ByVal infoType As String, ByVal infoText As String)
		Dim blockSize As Integer
		Dim offset As Integer
		Dim k As Integer
		Dim maxK As Integer
		Dim rowText As String
		Dim Length As Integer
		Dim i As Integer
		Dim bFailed As Boolean
		offset = 0
		Length = Len(infoText)
		blockSize = 5904
		' For example, a Length of 12000 gives maxK = 2 full blocks at offsets 0 and 5904, and a
		' remainder of 192 characters at offset 11808.
		maxK = Length \ blockSize
		bFailed = False
		objRfW.SetValue("EntityName", itemName)
		objRfW.SetValue("EntityType", "TASK")
		objRfW.SetValue("InfoType", infoType)
		objRfW.SetValue("InfoSize", Length.ToString)
		objRfW.InitTab("InfoDataB", 1, 82, True)
		objRfW.SetTabName("InfoDataB", "InfoText", 0)
		If maxK > 0 Then
			k = 0
			Do While (k < maxK) And Not bFailed
				objRfW.SetValue("InfoLength", blockSize.ToString)
				objRfW.SetValue("InfoOffset", offset.ToString)
				i = 0
				Do 
					' Mid past the end of the text returns an empty string, so rows beyond the
					' text are stored blank.
					rowText = Mid(infoText, (1 + offset) + i * 72, 72)
					objRfW.SetTabValue("InfoDataB", "InfoText", rowText, i)
					i = i + 1
				Loop Until i > 81
				' A failed full block ends the loop, and the remainder below is then skipped.
				If objRfW.MethodForObject("PutInfo", "Task", "") = 0 Then bFailed = True
				k = k + 1
				offset = offset + blockSize
			Loop 
		End If
		If Not bFailed Then
			objRfW.InitTab("InfoDataB", 1, 82, False)
			objRfW.SetTabName("InfoDataB", "InfoText", 0)
			' When Length is an exact multiple of 5904, this sends a final PutInfo with a length
			' of 0.
			objRfW.SetValue("InfoLength", (Length - offset).ToString)
			objRfW.SetValue("InfoOffset", offset.ToString)
			
			i = 0
			Do 
				rowText = Mid(infoText, (1 + offset) + i * 72, 72)
				objRfW.SetTabValue("InfoDataB", "InfoText", rowText, i)
				i = i + 1
			Loop Until i > 81
			objRfW.MethodForObject("PutInfo", "Task", "")
		End If
	End Sub
	
	Public Sub PutInfo(ByVal itemName As String, ByVal infoType As String, ByVal infoText As String)
		objRfW.SetInfoBlock(itemName, infoText, infoType, "[INFDB]")
	End Sub
	
	Public Function GetErrorText() As String
		Dim i As Short
		Dim result As String
		Dim size As Short
		Dim MoreThanOneLine As Boolean
		Dim errorLine As String
		
		result = GetString("ErrorText")
		' For these two command values, the text is built from the rows of the _ris_error-more
		' table instead of the ErrorText field.
		If GetInt("Method-command") = 9 Or GetInt("Method-command") = 7 Then
			result = ""
			size = GetTabSize("_ris_error-more")
			For i = 0 To size - 1
				errorLine = GetTabString("_ris_error-more", i, "ErrorText")
				' If any row holds a CR or LF, all rows are joined as they are. Otherwise each row
				' is followed by CRLF.
				If InStr(errorLine, vbCr) > 0 Or InStr(errorLine, vbLf) > 0 Then
					MoreThanOneLine = True
				End If
			Next i
			For i = 0 To size - 1
				If (MoreThanOneLine) Then
					result = result & GetTabString("_ris_error-more", i, "ErrorText")
				Else
					result = result & GetTabString("_ris_error-more", i, "ErrorText") & vbCrLf
				End If
			Next i
		Else
			result = GetString("ErrorText")
		End If
		GetErrorText = result
	End Function
	
End Class
