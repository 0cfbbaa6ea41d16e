' Stand-in for the maker's NextComponents library (FormControls and ValidateType), which no
' registry serves: the text boxes that ReportEInvRegister's designer creates, as plain members.
Public Enum ValidateType
    Text
End Enum

Namespace FormControls

    Public Class WaterTextBox
        Inherits TextBox

        Public Enum CCase
            Normal
        End Enum

        ''' <summary>
        ''' Shadows hides TextBox.CharacterCasing, so setting this stub property never changes the
        ''' casing the TextBox applies.
        ''' </summary>
        Public Shadows Property CharacterCasing As CCase
        Public Property FocusBackColor As Color
        Public Property FocusForeColor As Color
        Public Property NormalBackColor As Color
        Public Property NormalForeColor As Color
        Public Property MustField As Boolean
        Public Property MustFieldCaption As String
        Public Property PassExtraTabKey As Boolean
        Public Property ValidationType As ValidateType
        Public Property WaterColor As Color
        Public Property WaterText As String
        Public Property WaterTextNeeded As Boolean
    End Class

    Public Class DBTextBoxMultiKey
        Inherits WaterTextBox

        Public Property ButtonFont As Font
        Public Property ButtonImage As Image
        Public Property CallMasterForm As Boolean
        Public Property ComboStyle As Boolean
        Public Property DAL As DatabaseObjects.DAL
        Public Property GetHelp As Boolean
        Public Property MultySelectedColumn2 As String
        Public Property MultySelectedIDs As String
        Public Property MultySelectedIDsKey As String
        Public Property MultySelection As Boolean
        Public Property SelectAllRows As Boolean
        Public Property ShowButton As Boolean
        Public Property ShowMasterButton As Boolean
    End Class

End Namespace
