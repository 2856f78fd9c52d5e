''' <summary>
''' A dialog that shows a bit-flag event filter as five checkboxes and, on OK, turns the checkboxes
''' back into flags and reports whether any control changed. Before showing the form, the caller
''' sets iFiltertype; afterwards it reads iFiltertype and somethingchanged. Load sets the checkboxes
''' from the flags and then snapshots every control into oldStat. OK rebuilds the flags, snapshots
''' the controls into newStat and compares the two snapshots. Cancel leaves both public fields as
''' Load left them.
''' </summary>
Public Class Dialog1
    ''' <summary>
    ''' Bit flags: &amp;H1 Error, &amp;H2 Warning, &amp;H4 Information, &amp;H8 AuditSuccess,
    ''' &amp;H10 AuditFailure; for example, 5 means Error plus Information.
    ''' </summary>
    Public iFiltertype As Integer
    Public somethingchanged As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        ' Runs before Close so that the controls are still read in their final state.
        Returnvalues()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clear bits leave their checkbox at whatever state it already had rather than unchecking
        ' it.
        If (iFiltertype And &H1) = &H1 Then chk_Error.Checked = True
        If (iFiltertype And &H2) = &H2 Then chk_Warning.Checked = True
        If (iFiltertype And &H4) = &H4 Then chk_Information.Checked = True
        If (iFiltertype And &H8) = &H8 Then chk_AuditSuccess.Checked = True
        If (iFiltertype And &H10) = &H10 Then chk_AuditFailure.Checked = True

        ' The snapshot is taken after the flags are applied, so the loaded values never count as a
        ' change.
        GetStatus(oldStat)
        somethingchanged = False

    End Sub

    Private Sub Returnvalues()
        Dim tmp As Integer = 0
        ' Each checked box adds its bit, so Error plus AuditFailure gives 1 + 16 = 17.
        If chk_Error.Checked = True Then tmp = tmp + &H1
        If chk_Warning.Checked = True Then tmp = tmp + &H2
        If chk_Information.Checked = True Then tmp = tmp + &H4
        If chk_AuditSuccess.Checked = True Then tmp = tmp + &H8
        If chk_AuditFailure.Checked = True Then tmp = tmp + &H10
        iFiltertype = tmp
        GetStatus(newStat)
        ' This is True when any snapshot field differs, including the radio buttons and text boxes
        ' that never affect iFiltertype.
        somethingchanged = CompareStatus(oldStat, newStat)

    End Sub
#Region "somethingchanged"
    Structure TDialogStatus
        Dim bError As Boolean
        Dim bWarning As Boolean
        Dim bInformation As Boolean
        Dim bAuditSuccess As Boolean
        Dim bAuditFailure As Boolean
        Dim bFilterOn As Boolean
        Dim bFilterOff As Boolean
        Dim sInclude As String
        Dim sExclude As String
        Dim sMark As String
    End Structure

    Private oldStat As TDialogStatus
    Private newStat As TDialogStatus

    Private Sub GetStatus(ByRef s As TDialogStatus)
        s.bError = chk_Error.Checked
        s.bWarning = chk_Warning.Checked
        s.bInformation = chk_Information.Checked
        s.bAuditSuccess = chk_AuditSuccess.Checked
        s.bAuditFailure = chk_AuditFailure.Checked
        s.bFilterOn = rdo_ON.Checked
        s.bFilterOff = rdo_OFF.Checked
        s.sExclude = txt_Exclude.Text
        s.sInclude = txt_Include.Text
        s.sMark = txt_Mark.Text
    End Sub

    Private Function CompareStatus(ByVal a As TDialogStatus, ByVal b As TDialogStatus) As Boolean
        Dim tmp As Boolean = False

        ' The chain stops at the first field that differs; tmp stays False only when all ten
        ' fields match.
        If a.bError <> b.bError Then
            tmp = True
        ElseIf a.bWarning <> b.bWarning Then
            tmp = True
        ElseIf a.bInformation <> b.bInformation Then
            tmp = True
        ElseIf a.bAuditSuccess <> b.bAuditSuccess Then
            tmp = True
        ElseIf a.bAuditFailure <> b.bAuditFailure Then
            tmp = True
        ElseIf a.bFilterOff <> b.bFilterOff Then
            tmp = True
        ElseIf a.bFilterOn <> b.bFilterOn Then
            tmp = True
        ElseIf a.sExclude <> b.sExclude Then
            tmp = True
        ElseIf a.sInclude <> b.sInclude Then
            tmp = True
        ElseIf a.sMark <> b.sMark Then
            tmp = True
        End If
        Return tmp
    End Function
#End Region

End Class
