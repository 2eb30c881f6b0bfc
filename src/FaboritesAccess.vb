''' <summary>
''' Where the favorites live: one file per group, beside the ini. Each line is the path, a tab
''' and the date it was added.
''' </summary>
Public Module FaboritesAccess
    ''' <summary>
    ''' id 1 is the input group, 2 the output group.
    ''' </summary>
    Public Function getFavoritesPath(id As Integer) As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(IniContlol.GetIniPath()), $"Favorites{id}.txt")
    End Function
End Module
