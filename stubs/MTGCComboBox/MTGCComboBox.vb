' Stand-in for the MTGCComboBox control, a combo box that can show several columns. The form that
' holds it uses only what every combo box has (SelectedIndex, SelectedValue, Text, Enabled and its
' events), so the stand-in is a plain combo box. The class stands in the global namespace, as the
' files name it both as a type and in Imports, so the root namespace holds nothing.
Namespace Global

    Public Class MTGCComboBox
        Inherits ComboBox
    End Class

End Namespace
