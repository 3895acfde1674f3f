''' <summary>
''' Shows the program's message boxes. UtlErr is where the catch blocks of the astronomy modules
''' send an exception message and the method name. It wraps both in fixed text and passes them to
''' VALRILINMsg as FatalError. VALRILINMsg picks the icon from msgType and builds the window title.
''' The other members call MsgBox directly or use the same title rule.
''' </summary>
Public Module ValrilinMsg
    Public Enum msgType
        Info = 0
        Warning
        Errors
        FatalError
    End Enum

    Public Sub UtlErr(pErr As String, pMethod As String)

        ' Resets any busy cursor so the modal box appears with the normal pointer.
        System.Windows.Forms.Cursor.Current = Cursors.Default

        Dim lMsg As String = vbCrLf & vbCrLf & pErr & vbCrLf & vbCrLf & "Caught in method: " & pMethod

        VALRILINMsg("The following unexpected error has occurred:" & lMsg, "ERROR", msgType.FatalError)

    End Sub

    ''' <summary>
    ''' Same message as UtlErr, for callers that report a caught error as fatal.
    ''' </summary>
    Public Sub MsgFatal(pMsg As String, pMethod As String)
        UtlErr(pMsg, pMethod)
    End Sub

    Public Sub MsgOK(pMsg As String, pTitle As String)
        ' Unlike the other members, pTitle is used as given, without the product prefix.
        MsgBox(pMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, pTitle)
    End Sub

    Public Sub VALRILINMsg(pMsg As String, Optional pTitle As String = "", Optional pType As msgType = msgType.Errors)
        Dim lTitle As String
        ' An empty title gives just the product name; any other title is appended after " - ".
        If pTitle = "" Then
            lTitle = "VALRILIN Solar System"
        Else
            lTitle = "VALRILIN Solar System - " & pTitle
        End If

        Select Case pType

            Case msgType.FatalError
                MsgBox(pMsg, MsgBoxStyle.Critical, lTitle)

            ' Errors and Warning both use the exclamation icon, so the user sees no difference
            ' between them.
            Case msgType.Errors

                MsgBox(pMsg, MsgBoxStyle.Exclamation, lTitle)

            Case msgType.Warning

                MsgBox(pMsg, MsgBoxStyle.Exclamation, lTitle)

            Case msgType.Info

                MsgBox(pMsg, MsgBoxStyle.Information, lTitle)

        End Select
    End Sub

    Public Function VALRILINMsgOK(pMsg As String, pStyle As MsgBoxStyle, Optional pTitle As String = "") As Short

        Dim lTitle As String
        If pTitle = "" Then
            lTitle = "VALRILIN Solar System"
        Else
            lTitle = "VALRILIN Solar System - " & pTitle
        End If

        ' The MsgBoxResult of the button pressed comes back as a Short, so callers compare it with
        ' the numeric values of that enum.
        Return MsgBox(pMsg, pStyle, lTitle)


    End Function
End Module
