<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoCompleteCombobox

   Private Sub InitializeComponent()
      Me.SuspendLayout()
      '
      'AutoCompleteCombobox
      '
      Me.MaxDropDownItems = 10
      Me.ResumeLayout(False)

   End Sub
End Class
