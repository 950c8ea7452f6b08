Imports System.Windows.Forms
Imports UserCtr

''' <summary>
''' Grid and combo box both share the one form, so autocomplete can be tried in a standalone list
''' and in a grid column.
''' </summary>
Module Example
   Sub Main()
      Dim cb As New AutoCompleteCombobox() With {.Dock = DockStyle.Top}
      cb.Items.AddRange("Apple Apricot Banana Cherry Date Fig Grape Kiwi Lemon Mango Orange Pear".Split())
      Dim grid As New DataGridView() With {.Dock = DockStyle.Fill}
      grid.Columns.Add(New AccCol() With {.HeaderText = "Text"})
      Dim f As New Form() With {.Text = "UserCtr example"}
      ' Grid goes in before the combo box because WinForms docks from the back of the collection,
      ' which puts the combo on top and lets the grid fill the rest.
      f.Controls.AddRange(New Control() {grid, cb})
      Application.Run(f)
   End Sub
End Module
