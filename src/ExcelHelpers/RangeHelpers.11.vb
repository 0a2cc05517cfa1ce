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
		text = StringTrimHelper.ClocaCtJ8(text, StringTrimHelper.YFlQHt29HZ)
		text = TextReplacer.ClocaCtJ8(text, LookupString(52286), "", TextReplacer.FryTA7nxY9)
		text = TextReplacer.ClocaCtJ8(text, LookupString(7844), "", TextReplacer.FryTA7nxY9)
		text = TextReplacer.ClocaCtJ8(text, LookupString(52292), "", TextReplacer.FryTA7nxY9)
		text = TextReplacer.ClocaCtJ8(text, StringResources.ComponentInitializer.kUTlEKQntub(7394), "", TextReplacer.FryTA7nxY9)
		values = New Dictionary(Of String, Integer)
		letter = ""
		current = 0
		total = 0
		text = ErrorFieldReader.ClocaCtJ8(text, ErrorFieldReader.G40HJjqQMF)
		' The known inputs are swapped for their Roman forms only when this search finds a match;
		' otherwise the text reaches the letter loop unchanged.
		If TextSearch.ClocaCtJ8(LookupString(64072), text, CompareMethod.Binary, TextSearch.IxYTeG83bF) > 0 Then
			text = ValueConcatenator.ClocaCtJ8(ArrayJoiner.ClocaCtJ8(New Object() { _
				TextComparer.ClocaCtJ8(text, StringResources.ComponentInitializer.kUTlEKQntub(64100), False, TextComparer.fgGn5iMSH9) = 0, StringResources.ComponentInitializer.kUTlEKQntub(64106), _
				TextComparer.ClocaCtJ8(text, LookupString(64112), False, TextComparer.fgGn5iMSH9) = 0, LookupString(64118), _
				TextComparer.ClocaCtJ8(text, StringResources.ComponentInitializer.kUTlEKQntub(64126), False, TextComparer.fgGn5iMSH9) = 0, StringResources.ComponentInitializer.kUTlEKQntub(64132), _
				TextComparer.ClocaCtJ8(text, LookupString(64142), False, TextComparer.fgGn5iMSH9) = 0, StringResources.ComponentInitializer.kUTlEKQntub(64148), _
				TextComparer.ClocaCtJ8(text, LookupString(64156), False, TextComparer.fgGn5iMSH9) = 0, LookupString(64162), _
				TextComparer.ClocaCtJ8(text, StringResources.ComponentInitializer.kUTlEKQntub(64168), False, TextComparer.fgGn5iMSH9) = 0, StringResources.ComponentInitializer.kUTlEKQntub(64174), _
				TextComparer.ClocaCtJ8(text, LookupString(64182), False, TextComparer.fgGn5iMSH9) = 0, LookupString(64188), _
				TextComparer.ClocaCtJ8(text, StringResources.ComponentInitializer.kUTlEKQntub(64198), False, TextComparer.fgGn5iMSH9) = 0, LookupString(64204), _
				TextComparer.ClocaCtJ8(text, StringResources.ComponentInitializer.kUTlEKQntub(64216), False, TextComparer.fgGn5iMSH9) = 0, LookupString(64222), _
				TextComparer.ClocaCtJ8(text, StringResources.ComponentInitializer.kUTlEKQntub(64230), False, TextComparer.fgGn5iMSH9) = 0, StringResources.ComponentInitializer.kUTlEKQntub(56530), _
				TextComparer.ClocaCtJ8(text, LookupString(64236), False, TextComparer.fgGn5iMSH9) = 0, StringResources.ComponentInitializer.kUTlEKQntub(64242), _
				TextComparer.ClocaCtJ8(text, LookupString(64250), False, TextComparer.fgGn5iMSH9) = 0, StringResources.ComponentInitializer.kUTlEKQntub(64256) _
			}, ArrayJoiner.Qe4KUf45bH), ValueConcatenator.UOXnSqes40)
		End If
		values(StringResources.ComponentInitializer.kUTlEKQntub(64106)) = 1
		values(StringResources.ComponentInitializer.kUTlEKQntub(64162)) = 5
		values(LookupString(56530)) = 10
		values(StringResources.ComponentInitializer.kUTlEKQntub(38186)) = 50
		values(LookupString(22112)) = 100
		values(LookupString(22126)) = 500
		values(StringResources.ComponentInitializer.kUTlEKQntub(38246)) = 1000
		' One short of the position read below, so the look-ahead at i + 1 never passes it.
		lastIndex = ErrorCodeReader.ClocaCtJ8(text, ErrorCodeReader.JyxHN68UAx) - 1
		For i = 1 To lastIndex
			letter = StringOps.ClocaCtJ8(text, i, 1, StringOps.oVIrFAHMTi)
			current = values(letter)
			' A letter worth less than its successor is subtracted: 1 then 10 gives -1 + 10 = 9,
			' while 10, 1, 1 gives 12.
			If current < values(StringOps.ClocaCtJ8(text, i + 1, 1, StringOps.oVIrFAHMTi)) Then
				total = total - current
			Else
				total = total + current
			End If
		Next
		' The final letter has no successor, so it is always added.
		If ErrorCodeReader.ClocaCtJ8(text, ErrorCodeReader.JyxHN68UAx) = 0 Then
			Return total
		End If
		total = total + values(StringOps.ClocaCtJ8(text, ErrorCodeReader.ClocaCtJ8(text, ErrorCodeReader.JyxHN68UAx), 1, StringOps.oVIrFAHMTi))
		Return total
	End Function
End Module
End Namespace
