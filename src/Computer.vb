''' <summary>
''' Holds the state of one networked machine: owner name, MAC and IP strings, an online flag, two
''' alert flags and a change timestamp, each read and written through paired get/set methods. setMac
''' stores any string, and format checking is left to the shared isMACvalid. Both constructors start
''' the machine offline.
''' </summary>
Public Class Computer

    Private owner As String
    Private mac As String
    Private ip As String
    Private online As Boolean
    Private enabledAlert As Boolean
    Private alertToShow As Boolean
    ''' <summary>
    ''' Stays DateTime.MinValue until setLastChange is called.
    ''' </summary>
    Private lastChange As DateTime


    ''' <summary>
    ''' Accepts six dash-separated groups of exactly two hexadecimal digits, 0-9 or A-F after
    ''' upper-casing. "aa-bb-cc-dd-ee-ff" passes, while colon separators fail. Null input throws at
    ''' ToUpper.
    ''' </summary>
    Public Shared Function isMACvalid(ByVal MAC As String) As Boolean
        MAC = MAC.ToUpper
        Dim mac_array() As String = MAC.Split("-"c)
        ' UBound is 5 only when the text holds exactly five dashes, so "aa-bb" gives 1 and returns
        ' False.
        If UBound(mac_array) = 5 Then
            Dim valid As Boolean = True
            For i As Integer = 0 To 5
                ' The anchored pattern rejects one- or three-character groups such as "A" or
                ' "ABC".
                If Not System.Text.RegularExpressions.Regex.IsMatch(mac_array(i), "^[0-9A-F][0-9A-F]$") Then
                    valid = False
                End If
            Next
            Return valid
        Else
            Return False
        End If
    End Function

    Sub setMac(ByVal mac As String)
        Me.mac = mac
    End Sub

    Function getMac() As String
        Return mac
    End Function

    Sub setAlertToShow(ByVal enabled As Boolean)
        alertToShow = enabled
    End Sub

    Function getAlertToShow() As Boolean
        Return alertToShow
    End Function

    Sub enableAlert(ByVal enabled As Boolean)
        enabledAlert = enabled
    End Sub

    Function getEnableAlert() As Boolean
        Return enabledAlert
    End Function

    Sub setLastChange(ByVal lastChange As DateTime)
        Me.lastChange = lastChange
    End Sub

    ''' <summary>
    ''' The DateTime is returned boxed as Object, so callers must cast it back to use it as a date.
    ''' </summary>
    Function getLastChange() As Object
        Return lastChange
    End Function
    Sub New(ByVal owner As String, ByVal ip As String)
        setOwner(owner)
        setIP(ip)
        setAlertToShow(False)
        enableAlert(False)
        setOnline(False)
    End Sub

    ''' <summary>
    ''' The alert flags keep their Boolean default of False, and the owner is an empty string rather
    ''' than Nothing.
    ''' </summary>
    Sub New(ByVal ip As String)
        setOwner("")
        setIP(ip)
        setOnline(False)
    End Sub


    Sub setOwner(ByVal owner As String)
        Me.owner = owner
    End Sub

    Sub setIP(ByVal ip As String)
        Me.ip = ip
    End Sub

    Sub setOnline(ByVal online As Boolean)
        Me.online = online
    End Sub

    Function getOwner() As String
        Return owner
    End Function

    Function getIP() As String
        Return ip
    End Function

    Function getOnline() As Boolean
        Return online
    End Function
End Class
