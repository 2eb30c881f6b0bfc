''' <summary>
''' Keeps a form's position and size in the ini, in a section named after the form.
''' </summary>
Public Module WinPos
    Private ReadOnly keys As String() = {"Left", "Top", "Width", "Height"}

    ''' <summary>
    ''' With nothing stored the form keeps its own position and size.
    ''' </summary>
    Public Sub LoadWinPos(form As Form)
        Dim values(keys.Length - 1) As Integer
        For i As Integer = 0 To keys.Length - 1
            If Not Integer.TryParse(IniContlol.GetIniData(IniContlol.GetIniPath(), form.Name, keys(i), ""), values(i)) Then Exit Sub
        Next
        form.StartPosition = FormStartPosition.Manual
        form.Bounds = New Rectangle(values(0), values(1), values(2), values(3))
    End Sub

    Public Sub SaveWinPos(form As Form)
        Dim values As Integer() = {form.Left, form.Top, form.Width, form.Height}
        For i As Integer = 0 To keys.Length - 1
            IniContlol.SetIniData(IniContlol.GetIniPath(), form.Name, keys(i), values(i).ToString())
        Next
    End Sub
End Module
