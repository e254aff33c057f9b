Option Compare Text
Option Explicit On

Imports System.Text
Imports Microsoft.Office.Interop

Module modRecipients
	'modRecipients 
	'
	'this module contains the entry points for inserting user defined profile recipients into email recipients line

	Private Const modRecipients_marker As String = "^*|modRecipients.vb, $Revision: 2 $,$Date: 12/28/15 7:18p $|"

	''' <summary>
	''' Order matters: earlier additions are removed before new ones are worked out, so a recipient
	''' the profile still lists is added again and recorded again in PriorRecipients instead of
	''' being lost.
	''' </summary>
	Friend Sub addProfileRecipients(ByVal objThisItem As Object)

		'objThisItem = MyMailItem or Meeting Request object

		'Update PriorRecipients line with "remove" Recipients
		'Insert Profile Recipients into email
		'SaveProfile line with "add" Recipients

		Dim strRemoveList As String = String.Empty
		Dim strProfileRecs As String = g_objCurrentProfile.RecipientList
		Dim s As New StringBuilder

		'this ensures that recipients get resolved against the GAL
		SendKeys.SendWait("{TAB}")
		' Shift+TAB returns focus to the field the TAB left.
		SendKeys.SendWait("+{TAB}")

		'this loads array with recipients to remove from profile
		If objThisItem.UserProperties("PriorRecipients") Is Nothing Then
			'DoProfile entered for first time for this record
		Else
			'this record contains previous DoProfile data
			strRemoveList = objThisItem.UserProperties("PriorRecipients").Value
			'load PriorRecipients line

			If strRemoveList <> String.Empty Then
				'process Prior recipients
				RemovePriorRecipients(objThisItem, strRemoveList)
			End If
		End If

		'does profile contain any new recipients?
		Dim arrNewRecs() As String
		arrNewRecs = getNewRecipients(objThisItem, strProfileRecs)

		' Nothing means every profile entry is already present; PriorRecipients is then cleared,
		' since nothing on the item was added by this run.
		If arrNewRecs Is Nothing Then
			'no new recipients to add
			If strRemoveList <> String.Empty Then AddItemProperty("PriorRecipients", objThisItem, String.Empty)
		Else
			Dim i As Integer
			For i = 0 To CInt(arrNewRecs.Count) - 1
				If arrNewRecs(i) = String.Empty Then Continue For
				'after first name, we want to add "; "
				If s.Length <> 0 Then s.Append("; ")
				'this is a trick to concatenate more efficiently
				objThisItem.Recipients.Add(arrNewRecs(i))
				s.Append(arrNewRecs(i))
			Next

			AddItemProperty("PriorRecipients", objThisItem, s.ToString)
		End If

		'Only if the user is adding recipients to a Meeting Request Compose window
		'do we have to set the MeetingStatus property to olMeeting=1
		If TypeOf objThisItem Is Outlook.AppointmentItem AndAlso objThisItem.MeetingStatus <> Outlook.OlMeetingStatus.olMeeting Then
			objThisItem.MeetingStatus = Outlook.OlMeetingStatus.olMeeting
		End If

		s = Nothing
		arrNewRecs = Nothing

	End Sub

	Friend Sub RemovePriorRecipients(ByVal objThisItem As Object, ByVal strPriorRecipients As String)
		'objThisItem - Mailitem or meeting request item

		Dim i As Integer, arrPrirRecs() As String

		Dim objRecips As Outlook.Recipients = objThisItem.Recipients

		'we need to verify if the last character is the ";" 
		'sometimes the object model adds a blank at the end
		If strPriorRecipients.Last = ";" Then strPriorRecipients = strPriorRecipients.Substring(0, strPriorRecipients.Length - 1)
		' Entries are looked up by name, so an empty piece or one the user already deleted just
		' fails the lookup below.
		arrPrirRecs = SplitNTrimString(strPriorRecipients, ";")

		For i = 0 To CInt(arrPrirRecs.Count) - 1 Step 1
			Try
				'remove it 
				Dim MyRecipientIndex As Integer
				' A failed lookup is swallowed so that one missing entry does not stop the
				' remaining removals.
				MyRecipientIndex = objRecips.Item(arrPrirRecs(i)).Index
				objRecips.Remove(MyRecipientIndex)
			Catch ex As Exception
				'we'll ignore any error as it should not occur but..
			End Try
		Next

		ReleaseComObject(objRecips)
		objRecips = Nothing

	End Sub

	''' <summary>
	''' Returns Nothing when all profile entries are already on the item; with no current recipients
	''' the whole trimmed profile list is returned unchanged.
	''' </summary>
	Friend Function getNewRecipients(ByVal objThisItem As Object, ByVal strProfileRecipients As String) As String()

		'objThisItem - Mailitem or meeting request item
		'we need to get the new recipients resolved against the GAL 
		'and return as a list

		'NewRecipients is Nothing case is triggered by the case when the user has clicked
		'a word, updated the recipient line, and then closed the 1st window.
		'The SaveProfile sub will then trigger the Item_Unread event and user will get this error

		Dim arrNewRecs() As String = Nothing
		Dim arrProfileRecs() As String = Nothing

		'we need to verify if the last character is the ";" if so, remove it
		'sometimes the object model adds a blank at the end
		If strProfileRecipients.Last = ";" Then strProfileRecipients = strProfileRecipients.Substring(0, strProfileRecipients.Length - 1)
		arrProfileRecs = SplitNTrimString(strProfileRecipients, ";")

		'we have to save the to,cc,bcc SMTP addressess of NewRecipients
		'so we can compare to recipients listed in the Profile
		Dim objRecips As Outlook.Recipients = objThisItem.Recipients

		If objRecips.Count > 0 Then
			Dim strCrntRecs As String = RetrieveRecipientSMTPAddresses(objRecips)

			Dim arrCrntRecs() As String
			arrCrntRecs = SplitNTrimString(strCrntRecs, ";")

			'load array with profile recipients that are NOT in the recipient line
			Dim RecUnique = arrProfileRecs.Except(arrCrntRecs, StringComparer.OrdinalIgnoreCase)

			' Except ignores letter case here and also drops duplicates within the profile list.
			For Each rec As String In RecUnique
				AddToStringArray(Of String)(arrNewRecs, rec)
			Next rec

			RecUnique = Nothing
		Else
			arrNewRecs = arrProfileRecs
			' RetrieveRecipientSMTPAddresses releases the collection in the other branch.
			ReleaseComObject(objRecips)
		End If

		objRecips = Nothing

		Return arrNewRecs

	End Function

	''' <summary>
	''' Each call copies the array into one a slot longer; a Nothing array starts with one element.
	''' </summary>
	Sub AddToStringArray(Of T)(ByRef arr() As T, ByVal item As T)
		If arr IsNot Nothing Then
			Array.Resize(arr, arr.Length + 1)
			arr(arr.Length - 1) = item
		Else
			ReDim arr(0)
			arr(0) = item
		End If
	End Sub

	Public Function SplitNTrimString(ByVal strString As String, ByVal strSplitChar As String) As String()

		'who says you can't mix OOP with procedural programming.
		Dim s() As String = strString.Split(strSplitChar)
		Dim i As Integer
		' Empty pieces are kept, so "a;;b" gives three entries, the middle one "".
		For i = 0 To CInt(s.Count) - 1
			s(i) = s(i).Trim
		Next

		Return s

	End Function


End Module
