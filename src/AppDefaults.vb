''' <summary>
''' Holds program-wide defaults as public module fields: three strings that start empty and eight
''' integers that start at 2, 0 or 1, which any code can read or reassign.
''' </summary>
Module AppDefaults

   Public TextSettingOne As String = ""
   Public TextSettingTwo As String = ""
   Public TextSettingThree As String = ""
   Public NumericSettingOne As Integer = 2
   Public NumericSettingTwo As Integer = 2
   Public NumericSettingThree As Integer = 0
   Public NumericSettingFour As Integer = 2
   Public NumericSettingFive As Integer = 0
   Public NumericSettingSix As Integer = 1
   Public NumericSettingSeven As Integer = 0
   Public NumericSettingEight As Integer = 0

End Module
