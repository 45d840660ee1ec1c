' Event handlers that keep the anchor layout counts consistent and set the anchor steel strength.
' Text1 holds the total anchor count, Text9 the column count and Text8 the second count. Changing
' columns derives Text8 for a grid or perimeter layout and rejects counts that do not fit.
' Changing the layout recomputes the total, and both paths redraw through initial_image. Choosing
' a steel grade writes its strength into Text7 and sets indexsteel. The A 449 strength depends on
' the diameter in Text2, so Text2 changes re-derive it.
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Private Sub Text9_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text9.TextChanged
		If Val(Text9.Text) <> 0 Then
			Dim n As Integer
			If ComboBox51.Text = "Perimeter" Then
				' These perimeter cases fall through to the grid rule at loop1.
				If Val(Text9.Text) = 1 Or Val(Text9.Text) = 2 Or Val(Text9.Text) = Val(Text1.Text) Or Val(Text9.Text) = Val(Text1.Text) / 2 Then GoTo loop1
				' Solves 2c + 2n - 4 = total for n, with a floor of 2. For total 12 and c 4, n =
				' (12 - 8 + 4) / 2 = 4. For total 11, 3.5 rounds to 4, and 8 + 8 - 4 = 12 is
				' rejected.
				n = Math.Max(2, (Val(Text1.Text) - 2 * Val(Text9.Text) + 4) / 2)
				If 2 * Val(Text9.Text) + 2 * n - 4 <> Val(Text1.Text) Then
					MsgBox("For total " & Text1.Text & " anchors in a perimeter arrangement, number of columns cannot be  " & Text9.Text)
					Text9.Text = ""
				End If
				If 2 * Val(Text9.Text) + 2 * n - 4 = Val(Text1.Text) Then Text8.Text = n
			Else
loop1:
				' Assigning to the Integer rounds the result. For total 8 and c 3, 2.67 becomes 3,
				' and 9 ≠ 8 is rejected below.
				n = Val(Text1.Text) / Val(Text9.Text)
				If Val(Text9.Text) * n <> Val(Text1.Text) Then
					MsgBox("For total " & Text1.Text & " anchors in a grid arrangement, number of columns cannot be  " & Text9.Text)
					Text9.Text = ""
				End If
				If Val(Text9.Text) * n = Val(Text1.Text) Then Text8.Text = n
			End If
		Else
			Text9.Text = ""
		End If
		' A single column forces Text10 to 0 and locks it.
		If Val(Text9.Text) = 1 Then
			Text10.Text = 0
			Text10.ReadOnly = True
			Text10.Focus()
		End If
		' More than one column unlocks Text10, clearing a forced 0 and the boxes that depend on
		' it.
		If Val(Text9.Text) > 1 Then
			Select Case Text10.Text
				Case Is = "0"
					Text10.Text = ""
					TextBox151.Text = ""
					TextBox153.Text = ""
					TextBox154.Text = ""
				Case Else
					Text10.Text = Text10.Text
			End Select
			Text10.Focus()
			Text10.ReadOnly = False
			TextBox161.Enabled = True
		End If
		' Text12–Text15 become editable once both counts are at least 1.
		If Val(Text9.Text) >= 1 And Val(Text8.Text) >= 1 Then
			Text12.ReadOnly = False
			Text13.ReadOnly = False
			Text14.ReadOnly = False
			Text15.ReadOnly = False
		End If
		If Val(Text9.Text) <> 0 Then initial_image()
	End Sub

	Private Sub ComboBox51_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox51.SelectedIndexChanged
		If Val(Text8.Text) > 0 And Val(Text9.Text) > 0 Then
			' The perimeter total is the full product minus the interior. For example, 4 × 5 gives
			' 20 − 2 × 3 = 14. With a count of 2 or less, the full product applies.
			If ComboBox51.Text = "Perimeter" And Val(Text8.Text) > 2 And Val(Text9.Text) > 2 Then
				Text1.Text = Val(Text8.Text) * Val(Text9.Text) - (Val(Text8.Text) - 2) * (Val(Text9.Text) - 2)
			Else
				Text1.Text = Val(Text8.Text) * Val(Text9.Text)
			End If
		Else
			' If either count is missing, all three counts are cleared.
			Text1.Text = ""
			Text8.Text = ""
			Text9.Text = ""
		End If
		initial_image()
	End Sub


	Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
		' Resets the fields to the fixed-grade state before the grade is matched.
		Text7.ReadOnly = True
		Label13.Visible = True
		Text17.Visible = False
		Label31.Visible = False
		ComboBox3.Visible = False
		If Combo2.Text = "AWS D1.1 Grade B" Then Text7.Text = 60000 : indexsteel = 1
		If Combo2.Text = "ASTM A 307 Grade A" Then Text7.Text = 60000 : indexsteel = 1
		If Combo2.Text = "ASTM A 307 Grade C" Then Text7.Text = 58000 : indexsteel = 1 : indexsteel = 1
		If Title <> "Quick Anchor v3 Free Edition" Then
			If Combo2.Text = "ASTM A 354 Grade BC" Then Text7.Text = 125000 : indexsteel = 1
			If Combo2.Text = "ASTM A 354 Grade BD" Then Text7.Text = 150000 : indexsteel = 1
			' The strength depends on the diameter: 120000 up to 1, 105000 above 1 up to 1.5, and
			' 90000 above 1.5.
			If Combo2.Text = "ASTM A 449 Grade 1" Then
				Text7.Text = 105000
				If Val(Text2.Text) <= 1 Then Text7.Text = 120000
				If Val(Text2.Text) > 1.5 Then Text7.Text = 90000
				indexsteel = 1
			End If
			If Combo2.Text = "ASTM F 1554 Grade 36" Then Text7.Text = 58000 : indexsteel = 1
			If Combo2.Text = "ASTM F 1554 Grade 55" Then Text7.Text = 75000 : indexsteel = 1
			If Combo2.Text = "ASTM F 1554 Grade 105" Then Text7.Text = 125000 : indexsteel = 1
			' OTHER lets the user type the strength and clears indexsteel.
			If Combo2.Text = "OTHER" Then
				Text7.ReadOnly = False
				Text7.Text = ""
				Text17.Text = ""
				Label13.Visible = False
				Text17.Visible = True
				Label31.Visible = True
				ComboBox3.Visible = True
				ComboBox3.Text = "NO"
				indexsteel = 0
			End If
		End If
		' Under this Title, any grade beyond the first three reverts to AWS D1.1 Grade B.
		If Title = "Quick Anchor v3 Free Edition" Then
			If Combo2.Text <> "AWS D1.1 Grade B" And Combo2.Text <> "ASTM A 307 Grade A" And Combo2.Text <> "ASTM A 307 Grade C" Then
				MsgBox("Only first three types of anchor steel available in this free version", vbOKOnly)
				Combo2.Text = "AWS D1.1 Grade B"
				Text7.Text = 60000
				indexsteel = 1
			End If
		End If
	End Sub


	''' <summary>
	''' Re-derives the A 449 strength, since it depends on the diameter.
	''' </summary>
	Private Sub Text2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.TextChanged
		If Title <> "Quick Anchor v3 Free Edition" Then
			If Combo2.Text = "ASTM A 449 Grade 1" Then
				Text7.Text = 105000
				If Val(Text2.Text) <= 1 Then Text7.Text = 120000
				If Val(Text2.Text) > 1.5 Then Text7.Text = 90000
			End If
		End If
		If Title = "Quick Anchor v3 Free Edition" Then
			If Val(Text2.Text) > 0.5 Then
				MsgBox("Maximum anchor diameter allowed in this free version is 0.5 in.")
				Text2.Text = 0.5
			End If

		End If
		' Any diameter edit resets IndexRevision.
		IndexRevision = 0
	End Sub
End Class
