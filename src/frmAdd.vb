Public Class frmAdd

    Private pc As Computer

    ''' <summary>
    ''' Loads the computer's owner, IP, MAC and alert flag into the fields and keeps the reference
    ''' for getPC and OK.
    ''' </summary>
    Public Sub setPC(ByRef pc As Computer)
        Me.pc = pc
        inpDescription.Text = pc.getOwner()
        inpComputer.Text = pc.getIP()
        inpMAC.Text = pc.getMac()
        chkStatusAlert.Checked = pc.getEnableAlert()
    End Sub

    ''' <summary>
    ''' Copies the edited text fields back into the stored computer; returns Nothing after Cancel.
    ''' </summary>
    Public Function getPC() As Computer
        If (pc IsNot Nothing) Then
            pc.setOwner(inpDescription.Text)
            pc.setIP(inpComputer.Text)
            pc.setMac(inpMAC.Text)
            Return pc
        Else
            Return Nothing
        End If
    End Function

    Private Sub cmdCancel_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Clearing pc makes a later getPC return Nothing.
        pc = Nothing
        Close()
    End Sub

    Private Sub cmdOk_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' An empty MAC is accepted; only non-empty text must pass isMACvalid, otherwise the form
        ' stays open.
        If inpMAC.Text <> "" AndAlso Not Computer.isMACvalid(inpMAC.Text) Then
            MsgBox("You have entered an invalid MAC address. Either specify nothing, " + vbNewLine + "or specify the correct format. Example: 00-23-44-12-D2-A5", MsgBoxStyle.Information)
            Exit Sub
        End If

        If pc IsNot Nothing Then
            ' The alert flag is applied only here, not in getPC.
            pc.enableAlert(chkStatusAlert.Checked)
        End If

        Close()

    End Sub


End Class
