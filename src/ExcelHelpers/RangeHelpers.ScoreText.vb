Namespace ExcelHelpers
Partial Module RangeHelpers
	''' <summary>
	''' Returns the Integer total as Object. Letters are read left to right; any letter outside the
	''' value table makes the Dictionary lookup throw KeyNotFoundException.
	''' </summary>
	Public Function ScoreText(ByVal text As String) As Object
		Dim letter As String
		Dim current As Integer
		Dim total As Integer
		Dim lastIndex As Integer
		Dim i As Integer
		Dim values As Dictionary(Of String, Integer)
		' Trimming and removals run before the known-input mapping, so the comparisons below see
		' the stripped text.
		text = TextFunctions.InvokeSlot(text, TextFunctions.Trimmed)
		text = TextReplacer.InvokeSlot(text, LookupString(52286), "", TextReplacer.ReplaceOp)
		text = TextReplacer.InvokeSlot(text, LookupString(7844), "", TextReplacer.ReplaceOp)
		text = TextReplacer.InvokeSlot(text, LookupString(52292), "", TextReplacer.ReplaceOp)
		text = TextReplacer.InvokeSlot(text, StringResources.ComponentInitializer.GetComponentString(7394), "", TextReplacer.ReplaceOp)
		values = New Dictionary(Of String, Integer)
		letter = ""
		current = 0
		total = 0
		text = ErrorFieldReader.InvokeSlot(text, ErrorFieldReader.G40HJjqQMF)
		' The known inputs are swapped for their Roman forms only when this search finds a match;
		' otherwise the text reaches the letter loop unchanged.
		If TextSearch.InvokeSlot(LookupString(64072), text, CompareMethod.Binary, TextSearch.InStrOp) > 0 Then
			text = ValueConcatenator.InvokeSlot(ArrayJoiner.InvokeSlot(New Object() { _
				TextComparer.InvokeSlot(text, StringResources.ComponentInitializer.GetComponentString(64100), False, TextComparer.CompareStringOp) = 0, StringResources.ComponentInitializer.GetComponentString(64106), _
				TextComparer.InvokeSlot(text, LookupString(64112), False, TextComparer.CompareStringOp) = 0, LookupString(64118), _
				TextComparer.InvokeSlot(text, StringResources.ComponentInitializer.GetComponentString(64126), False, TextComparer.CompareStringOp) = 0, StringResources.ComponentInitializer.GetComponentString(64132), _
				TextComparer.InvokeSlot(text, LookupString(64142), False, TextComparer.CompareStringOp) = 0, StringResources.ComponentInitializer.GetComponentString(64148), _
				TextComparer.InvokeSlot(text, LookupString(64156), False, TextComparer.CompareStringOp) = 0, LookupString(64162), _
				TextComparer.InvokeSlot(text, StringResources.ComponentInitializer.GetComponentString(64168), False, TextComparer.CompareStringOp) = 0, StringResources.ComponentInitializer.GetComponentString(64174), _
				TextComparer.InvokeSlot(text, LookupString(64182), False, TextComparer.CompareStringOp) = 0, LookupString(64188), _
				TextComparer.InvokeSlot(text, StringResources.ComponentInitializer.GetComponentString(64198), False, TextComparer.CompareStringOp) = 0, LookupString(64204), _
				TextComparer.InvokeSlot(text, StringResources.ComponentInitializer.GetComponentString(64216), False, TextComparer.CompareStringOp) = 0, LookupString(64222), _
				TextComparer.InvokeSlot(text, StringResources.ComponentInitializer.GetComponentString(64230), False, TextComparer.CompareStringOp) = 0, StringResources.ComponentInitializer.GetComponentString(56530), _
				TextComparer.InvokeSlot(text, LookupString(64236), False, TextComparer.CompareStringOp) = 0, StringResources.ComponentInitializer.GetComponentString(64242), _
				TextComparer.InvokeSlot(text, LookupString(64250), False, TextComparer.CompareStringOp) = 0, StringResources.ComponentInitializer.GetComponentString(64256) _
			}, ArrayJoiner.Qe4KUf45bH), ValueConcatenator.UOXnSqes40)
		End If
		values(StringResources.ComponentInitializer.GetComponentString(64106)) = 1
		values(StringResources.ComponentInitializer.GetComponentString(64162)) = 5
		values(LookupString(56530)) = 10
		values(StringResources.ComponentInitializer.GetComponentString(38186)) = 50
		values(LookupString(22112)) = 100
		values(LookupString(22126)) = 500
		values(StringResources.ComponentInitializer.GetComponentString(38246)) = 1000
		' One short of the position read below, so the look-ahead at i + 1 never passes it.
		lastIndex = ErrorCodeReader.InvokeSlot(text, ErrorCodeReader.JyxHN68UAx) - 1
		For i = 1 To lastIndex
			letter = StringOps.InvokeSlot(text, i, 1, StringOps.MidOp)
			current = values(letter)
			' A letter worth less than its successor is subtracted: 1 then 10 gives -1 + 10 = 9,
			' while 10, 1, 1 gives 12.
			If current < values(StringOps.InvokeSlot(text, i + 1, 1, StringOps.MidOp)) Then
				total = total - current
			Else
				total = total + current
			End If
		Next
		' The final letter has no successor, so it is always added.
		If ErrorCodeReader.InvokeSlot(text, ErrorCodeReader.JyxHN68UAx) = 0 Then
			Return total
		End If
		total = total + values(StringOps.InvokeSlot(text, ErrorCodeReader.InvokeSlot(text, ErrorCodeReader.JyxHN68UAx), 1, StringOps.MidOp))
		Return total
	End Function
End Module
End Namespace
