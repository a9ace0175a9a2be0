Module public_declares
    ''' <summary>
    ''' The event ids written to the bvNetmon log; keep the values fixed.
    ''' </summary>
    Public Const log_user_online As Integer = 1
    Public Const log_user_offline As Integer = 2
    Public Const log_ping_success As Integer = 3
    Public Const log_ping_failure As Integer = 4
End Module
