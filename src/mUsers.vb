''' <summary>
''' Registers this machine and a new user in the workgroup and links the two.
''' </summary>
Module mUsers

    ''' <summary>
    ''' Returns the new user's ID after setting its Computer_ID to the computer entry just added.
    ''' </summary>
    Public Function Add_User(ByVal strUserName As String, ByVal strPassword As String, ByVal strRole As String) As String
        Dim str_UserID As String
        Dim str_ComputerId As String
        With WorkGroup
            str_ComputerId = .Computers.Add(My.Computer.Name, Get_LAN_IP(My.Computer.Name), "")
            str_UserID = .Users.Add(strUserName, strPassword, strRole)
            .Users.Computer_ID(str_UserID) = str_ComputerId
        End With
        Return str_UserID
    End Function

End Module
