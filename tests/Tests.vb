Imports System.Windows.Forms
Imports UserCtr
Imports Xunit

Public Class Tests
   ' Raises KeyPress through the control's own key path, as a real key press does.
   Private Class Box : Inherits AutoCompleteCombobox
      ''' <summary>
      ''' Feeds each character through OnKeyPress in turn and returns Handled for the last key only.
      ''' </summary>
      Public Function Press(keys As String) As Boolean
         Dim e As KeyPressEventArgs = Nothing
         For Each key In keys
            e = New KeyPressEventArgs(key)
            MyBase.OnKeyPress(e)
         Next
         Return e.Handled
      End Function
   End Class

   Private Function NewBox() As Box
      Dim cb As New Box()
      cb.Items.AddRange(New Object() {"Apple", "Apricot", "Banana"})
      Dim f As New Form()
      f.Controls.Add(cb)
      ' Showing the form gives the combo box a window handle for the text and selection checks.
      f.Show()
      Return cb
   End Function

   Private Sub AssertShows(cb As ComboBox, text As String, start As Integer)
      Assert.Equal(text, cb.Text)
      Assert.Equal(start, cb.SelectionStart)
      ' The selection must run to the end of the text, e.g. "Apricot" from 3 gives length 4,
      ' covering the completed "icot".
      Assert.Equal(text.Length - start, cb.SelectionLength)
   End Sub

   <Fact>
   Public Sub TypingCompletesToFirstMatchingItem()
      Dim cb = NewBox()
      ' "ap" still matches Apple first, and the third letter narrows the match to Apricot, shown
      ' in the item's casing.
      Assert.True(cb.Press("apr"))
      AssertShows(cb, "Apricot", 3)
   End Sub

   <Fact>
   Public Sub LimitToListSwallowsKeyThatStartsNoItem()
      Dim cb = NewBox()
      Assert.Equal(10, cb.MaxDropDownItems)
      ' No item starts with "x", so the key is swallowed while the limit is on and passes through
      ' once it is off.
      Assert.True(cb.Press("x"))
      Assert.Equal("", cb.Text)
      cb.BlnLimit = False
      Assert.False(cb.Press("x"))
   End Sub

   <Fact>
   Public Sub BackspaceCompletesFromShorterPrefixOrClears()
      Dim cb = NewBox()
      ' Backspace leaves "a", which completes to Apple with only "pple" selected.
      Assert.True(cb.Press("ap" & ChrW(Keys.Back)))
      AssertShows(cb, "Apple", 1)
      Assert.False(cb.Press(ChrW(Keys.Back)))
      Assert.Equal("", cb.Text)
   End Sub

   <Fact>
   Public Sub AutoCompleteServesAnyComboBox()
      Dim plain As New ComboBox()
      plain.Items.Add("Banana")
      NewBox().Parent.Controls.Add(plain)
      Dim e As New KeyPressEventArgs("b"c)
      ' A separate AutoCompleteCombobox only supplies the method here, while the text and
      ' selection change on the plain combo.
      Call New AutoCompleteCombobox().AutoComplete(plain, e)
      Assert.True(e.Handled)
      AssertShows(plain, "Banana", 1)
   End Sub

   <Fact>
   Public Sub AccColKeepsText()
      Dim grid As New DataGridView()
      grid.Columns.Add(New AccCol())
      grid.Rows.Add("Apple")
      Assert.IsType(Of DataGridViewTextBoxCell)(grid.Rows(0).Cells(0))
      Assert.Equal("Apple", grid.Rows(0).Cells(0).Value)
   End Sub
End Class
