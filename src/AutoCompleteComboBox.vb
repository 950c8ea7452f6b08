Option Strict On
Option Explicit On
Imports System.Windows.Forms
Public Class AutoCompleteCombobox : Inherits ComboBox

   Private mblnLimittoList As Boolean = True
   ''' <summary>
   ''' if true, the key pressed and cause no results will be swallowed. BlnLimittoList can be changed too
   ''' </summary>
   Public Overloads Property BlnLimit() As Boolean
      Get
         Return mblnLimittoList
      End Get
      Set(ByVal Value As Boolean)
         mblnLimittoList = Value
      End Set
   End Property

   Private Sub AutoCompleteCombobox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
      Call AutoComplete(Me, e, mblnLimittoList)
   End Sub

   Public Sub AutoComplete(ByRef cb As ComboBox, ByVal e As KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False)
      Dim prefix As String
      If e.KeyChar = ChrW(Keys.Back) Then
         ' With the caret at the start or one character in, clear the text and let the backspace
         ' through.
         If cb.SelectionStart <= 1 Then
            cb.Text = ""
            Return
         End If
         If cb.SelectionLength = 0 Then
            prefix = cb.Text.Substring(0, cb.Text.Length - 1)
         Else
            ' With a selection, drop the character before it, e.g. "Apple" with "ple" selected
            ' gives "A".
            prefix = cb.Text.Substring(0, cb.SelectionStart - 1)
         End If
      Else
         If cb.SelectionLength = 0 Then
            prefix = cb.Text & e.KeyChar
         Else
            prefix = cb.Text.Substring(0, cb.SelectionStart) & e.KeyChar
         End If
      End If
      Dim index As Integer = cb.FindString(prefix)
      If (index <> -1) Then
         cb.SelectedText = ""
         cb.SelectedIndex = index
         ' Mono keeps the cut text when the index does not change, so put the item's text back.
         cb.Text = cb.GetItemText(cb.Items(index))
         ' Highlight the completed tail so the next key overwrites it.
         cb.SelectionStart = prefix.Length
         cb.SelectionLength = cb.Text.Length
         ' The text is already set here, so stop the control inserting the key again.
         e.Handled = True
      ElseIf (blnLimitToList = True) Then
         e.Handled = True
      Else
         e.Handled = False
      End If
   End Sub
End Class
