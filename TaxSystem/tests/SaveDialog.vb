''' <summary>
''' Answers the save dialog a step shows: under Mono a SaveFileDialog is a form of its own (a
''' DialogForm) with a file-name box and a Save button.
''' </summary>
Friend Module SaveDialog
    ''' <summary>Types fileName into open and saves, when open is a save dialog; True if it was one.</summary>
    Friend Function AnswerSaveDialog(open As Form, fileName As String) As Boolean
        If open.GetType().Name <> "DialogForm" Then Return False
        open.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
        open.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
        Return True
    End Function
End Module
