''' <summary>
''' Runs lookups through CallWebService and shows each result in TextBox_out. Each clickable label
''' reads one or more input boxes: pid_tb for person and employee lookups, hid_tb for house lookups,
''' and month_tb and year_tb for the employee lookups. It calls one CallWebService method and writes
''' the returned object's fields as "Name :value" lines. TextBox_out is the only state the handlers
''' share, and every click handler except the first empties it before writing. Each label also has a
''' MouseMove and MouseLeave handler that give it a link-like hover look.
''' </summary>
Public Class Frmresult

    ''' <summary>
    ''' Unlike the other handlers, this one never clears TextBox_out, so each click adds its output
    ''' below the earlier results, starting on a new line.
    ''' </summary>
    Private Sub apap_lb_Click(sender As Object, e As EventArgs) Handles apap_lb.Click
        Dim apap As New PopService.APopDataOut

        ' pid_tb.Text goes to the service as typed, with no trimming or checking. The returned
        ' IsError and ErrorMessage are printed like any other field, not tested, so the lines
        ' below are written whatever those values are.
        apap = CallWebService.GetAPOPInfoByPID_x(pid_tb.Text)
        ' The leading line break keeps this block apart from the text already in the box. On an
        ' empty box, the output simply starts with an empty line.
        TextBox_out.Text &= Environment.NewLine
        TextBox_out.Text &= "PID :" & apap.PID & Environment.NewLine
        TextBox_out.Text &= "FirstName :" & apap.FirstName & Environment.NewLine
        TextBox_out.Text &= "LastName :" & apap.LastName & Environment.NewLine
        TextBox_out.Text &= "NationalityDescription :" & apap.NationalityDescription & Environment.NewLine
        TextBox_out.Text &= "HouseID :" & apap.HouseID & Environment.NewLine
        TextBox_out.Text &= "IsError :" & apap.IsError & Environment.NewLine
        TextBox_out.Text &= "ErrorMessage :" & apap.ErrorMessage & Environment.NewLine
        TextBox_out.Text &= "DateOfBirth :" & apap.DateOfBirth & Environment.NewLine
        TextBox_out.Text &= "Sex :" & apap.Sex & Environment.NewLine
        TextBox_out.Text &= "Title :" & apap.Title & Environment.NewLine

        ' Refresh makes the form repaint at once, so the new text appears as soon as the handler
        ' finishes building it.
        Me.Refresh()
    End Sub

    Private Sub pidpop_lb_Click(sender As Object, e As EventArgs) Handles pidpop_lb.Click
        Dim pidpop As New PopService.PopDataOut
        ' The person record fetched here is fuller than the one apap_lb_Click shows, for the same
        ' pid_tb value.
        pidpop = CallWebService.GetPOPInfoByPID_x(pid_tb.Text)
        TextBox_out.Text = ""
        ' The first field is assigned rather than appended, and each later field is preceded by a
        ' line break. The block therefore ends without a trailing line break, unlike the other
        ' handlers, which end every line with one.
        TextBox_out.Text = "AddrDescription :" & pidpop.AddrDescription
        TextBox_out.Text &= Environment.NewLine & "Age :" & pidpop.Age
        TextBox_out.Text &= Environment.NewLine & "DateMoveIn :" & pidpop.DateMoveIn
        TextBox_out.Text &= Environment.NewLine & "DateOfBirth :" & pidpop.DateOfBirth
        TextBox_out.Text &= Environment.NewLine & "ErrorMessage :" & pidpop.ErrorMessage
        TextBox_out.Text &= Environment.NewLine & "FatherName :" & pidpop.FatherName
        ' Each label copies its property name as spelled, including FatherNatationality, so a
        ' label in the output can be traced straight to its member.
        TextBox_out.Text &= Environment.NewLine & "FatherNatationality :" & pidpop.FatherNatationality
        TextBox_out.Text &= Environment.NewLine & "FatherPid :" & pidpop.FatherPid
        TextBox_out.Text &= Environment.NewLine & "FirstName :" & pidpop.FirstName
        TextBox_out.Text &= Environment.NewLine & "FlagWorkers :" & pidpop.FlagWorkers
        TextBox_out.Text &= Environment.NewLine & "FullName :" & pidpop.FullName
        TextBox_out.Text &= Environment.NewLine & "HouseID :" & pidpop.HouseID
        TextBox_out.Text &= Environment.NewLine & "IsError :" & pidpop.IsError
        TextBox_out.Text &= Environment.NewLine & "LastName :" & pidpop.LastName
        TextBox_out.Text &= Environment.NewLine & "MiddleName :" & pidpop.MiddleName
        TextBox_out.Text &= Environment.NewLine & "MotherName :" & pidpop.MotherName
        TextBox_out.Text &= Environment.NewLine & "MotherNationality :" & pidpop.MotherNationality
        TextBox_out.Text &= Environment.NewLine & "MotherPid :" & pidpop.MotherPid
        TextBox_out.Text &= Environment.NewLine & "Nationality :" & pidpop.Nationality
        TextBox_out.Text &= Environment.NewLine & "NationalityDescription :" & pidpop.NationalityDescription
        TextBox_out.Text &= Environment.NewLine & "OwnStatus :" & pidpop.OwnStatus
        TextBox_out.Text &= Environment.NewLine & "PID :" & pidpop.PID
        TextBox_out.Text &= Environment.NewLine & "PopStatus :" & pidpop.PopStatus
        TextBox_out.Text &= Environment.NewLine & "PopStatusDescription :" & pidpop.PopStatusDescription
        TextBox_out.Text &= Environment.NewLine & "Sex :" & pidpop.Sex
        TextBox_out.Text &= Environment.NewLine & "TerminateDate :" & pidpop.TerminateDate
        TextBox_out.Text &= Environment.NewLine & "Title :" & pidpop.Title
        Me.Refresh()
    End Sub

    Private Sub changepop_lb_Click(sender As Object, e As EventArgs) Handles changepop_lb.Click
        Dim changepopA As New PopService.ListChanpopDataOut
        Dim changepopB As New PopService.ChanpopDataOut
        ' The result wraps the change records: DataCount gives how many there are and DataList
        ' holds them.
        changepopA = CallWebService.GetChangePop_x(pid_tb.Text)
        TextBox_out.Text = ""
        ' The header shows the count followed by a blank line, so even an empty result leaves
        ' visible output.
        TextBox_out.Text &= "datacount :" & changepopA.DataCount & Environment.NewLine & Environment.NewLine
        ' DataCount, not the length of DataList, bounds the loop, so DataList must hold at least
        ' DataCount entries. With DataCount 3, the loop runs for i = 0, 1, 2. With DataCount 0,
        ' the body never runs and only the header is shown.
        For i = 0 To changepopA.DataCount - 1
            ' Each entry is read into changepopB, and the field lines below take their values from
            ' it.
            changepopB = changepopA.DataList(i)
            ' In VB, + binds tighter than &, so i + 1 is added first and the label shows a 1-based
            ' position. For example, i = 0 prints 1.
            TextBox_out.Text &= "ครั้งที่ :" & i + 1 & Environment.NewLine
            TextBox_out.Text &= "IsError :" & changepopB.IsError & Environment.NewLine
            TextBox_out.Text &= "ErrorMessage :" & changepopB.ErrorMessage & Environment.NewLine
            TextBox_out.Text &= "TypeOfChange :" & changepopB.TypeOfChange & Environment.NewLine
            TextBox_out.Text &= "ADATE :" & changepopB.ADATE & Environment.NewLine
            TextBox_out.Text &= "RcodeDescription :" & changepopB.RcodeDescription & Environment.NewLine
            TextBox_out.Text &= "OldData :" & changepopB.OldData & Environment.NewLine
            ' No blank line follows a change record, so consecutive records are divided only by
            ' the next sequence label. The relocation and house-population handlers add a blank
            ' line instead.
            TextBox_out.Text &= "NewData :" & changepopB.NewData & Environment.NewLine
        Next
        Me.Refresh()
    End Sub

    Private Sub relocate_lb_Click(sender As Object, e As EventArgs) Handles relocate_lb.Click
        Dim relocate As New PopService.ListRelocationDataOut
        ' This handler uses the same DataCount/DataList shape as the change lookup, but indexes
        ' DataList(i) directly for every field.
        relocate = CallWebService.GetRelocation_x(pid_tb.Text)
        TextBox_out.Text = ""
        TextBox_out.Text &= "datacount :" & relocate.DataCount & Environment.NewLine & Environment.NewLine
        ' The same bound applies here: DataCount 2 prints records 1 and 2, and DataCount 0 prints
        ' only the header.
        For i = 0 To relocate.DataCount - 1
            TextBox_out.Text &= "ครั้งที่ :" & i + 1 & Environment.NewLine
            TextBox_out.Text &= "IsError :" & relocate.DataList(i).IsError & Environment.NewLine
            TextBox_out.Text &= "ErrorMessage :" & relocate.DataList(i).ErrorMessage & Environment.NewLine
            TextBox_out.Text &= "DATE_MOVE_IN :" & relocate.DataList(i).DATE_MOVE_IN & Environment.NewLine
            TextBox_out.Text &= "DATE_MOVE_out :" & relocate.DataList(i).DATE_MOVE_OUT & Environment.NewLine
            TextBox_out.Text &= "HID_OLD :" & relocate.DataList(i).HID_OLD & Environment.NewLine
            TextBox_out.Text &= "RCODE_DESCRIPTION :" & relocate.DataList(i).RCODE_DESCRIPTION & Environment.NewLine
            ' A blank line closes each relocation record so that records stay visually apart.
            TextBox_out.Text &= Environment.NewLine
        Next
        Me.Refresh()
    End Sub

    Private Sub house_lb_Click(sender As Object, e As EventArgs) Handles house_lb.Click
        Dim househis As New HouseService.HouseDataOut
        ' This handler clears the box before the service call, while the others clear it after. If
        ' the call throws, the earlier text is already gone.
        TextBox_out.Text = ""
        ' House lookups read hid_tb, not pid_tb, so this handler and hidpop_lb_Click work from a
        ' different input than the person lookups.
        househis = CallWebService.GetHouseByHID_x(hid_tb.Text)
        TextBox_out.Text &= ""
        TextBox_out.Text &= "HID :" & househis.Hid & Environment.NewLine
        TextBox_out.Text &= "HtypeDesc :" & househis.HtypeDesc & Environment.NewLine
        TextBox_out.Text &= "Address :" & househis.Address & Environment.NewLine
        TextBox_out.Text &= "Rcode :" & househis.Rcode & Environment.NewLine
        TextBox_out.Text &= "RcodeDesc :" & househis.RcodeDesc & Environment.NewLine
        TextBox_out.Text &= "IsError :" & househis.IsError & Environment.NewLine
        TextBox_out.Text &= "ErrorMessage :" & househis.ErrorMessage & Environment.NewLine
        TextBox_out.Text &= "TermDate :" & househis.TermDate & Environment.NewLine
        Me.Refresh()
    End Sub

    Private Sub hidpop_lb_Click(sender As Object, e As EventArgs) Handles hidpop_lb.Click
        Dim hidpop As New HouseService.ListPopInHouseDataOut
        hidpop = CallWebService.GetPopInHouse_x(hid_tb.Text)
        TextBox_out.Text = ""
        ' Both the header and the loop use ListPopInHouse.Length, so the printed count always
        ' matches the number of records written. A zero-length array prints "length :0" and no
        ' records.
        TextBox_out.Text &= "length :" & hidpop.ListPopInHouse.Length & Environment.NewLine & Environment.NewLine
        For i = 0 To hidpop.ListPopInHouse.Length - 1
            ' The sequence label gives each resident's 1-based position in the returned array.
            TextBox_out.Text &= "ครั้งที่ :" & i + 1 & Environment.NewLine
            TextBox_out.Text &= "IsError :" & hidpop.ListPopInHouse(i).IsError & Environment.NewLine
            TextBox_out.Text &= "ErrorMessage :" & hidpop.ListPopInHouse(i).ErrorMessage & Environment.NewLine
            TextBox_out.Text &= "PID :" & hidpop.ListPopInHouse(i).PID & Environment.NewLine
            TextBox_out.Text &= "FirstLName :" & hidpop.ListPopInHouse(i).FirstLName & Environment.NewLine
            TextBox_out.Text &= "Age :" & hidpop.ListPopInHouse(i).Age & Environment.NewLine
            TextBox_out.Text &= "NatDesc :" & hidpop.ListPopInHouse(i).NatDesc & Environment.NewLine
            TextBox_out.Text &= "OwnStatusDesc :" & hidpop.ListPopInHouse(i).OwnStatusDesc & Environment.NewLine
            TextBox_out.Text &= "PopStatusDesc :" & hidpop.ListPopInHouse(i).PopStatusDesc & Environment.NewLine
            TextBox_out.Text &= Environment.NewLine
        Next
        Me.Refresh()
    End Sub

    Private Sub listemp_lb_Click(sender As Object, e As EventArgs) Handles listemp_lb.Click
        Dim listemp As New govservice.DataModel
        ' The person ID, month and year are all passed as raw text from their boxes. Any
        ' conversion or validation is left to CallWebService.
        listemp = CallWebService.Getlistemp_x(pid_tb.Text, month_tb.Text, year_tb.Text)
        TextBox_out.Text = ""
        TextBox_out.Text &= "office_name :" & listemp.office_name & Environment.NewLine
        TextBox_out.Text &= "total_officer :" & listemp.total_officer & Environment.NewLine
        TextBox_out.Text &= "isError :" & listemp.isError & Environment.NewLine
        TextBox_out.Text &= "isErrordescription :" & listemp.isErrorDescription & Environment.NewLine
        TextBox_out.Text &= Environment.NewLine & Environment.NewLine
        ' The active list is printed as a count line and then one block per entry, each block
        ' ending with a blank line. No sequence label is printed, unlike the population lists.
        TextBox_out.Text &= "active :" & listemp.active.Length & Environment.NewLine
        ' The loop runs to Length - 1, so an empty active array prints only "active :0".
        For i = 0 To listemp.active.Length - 1
            TextBox_out.Text &= "pid :" & listemp.active(i).pid & Environment.NewLine
            TextBox_out.Text &= "real_name :" & listemp.active(i).real_name & Environment.NewLine
            TextBox_out.Text &= "position :" & listemp.active(i).position & Environment.NewLine
            TextBox_out.Text &= "sub_office :" & listemp.active(i).sub_office & Environment.NewLine
            TextBox_out.Text &= "status :" & listemp.active(i).status & Environment.NewLine
            TextBox_out.Text &= "to_use :" & listemp.active(i).to_use & Environment.NewLine
            TextBox_out.Text &= Environment.NewLine
        Next
        TextBox_out.Text &= Environment.NewLine

        ' The deactive list gets the same layout as the active one, and the two are separated by
        ' the blank line just above.
        TextBox_out.Text &= "deactive :" & listemp.deactive.Length & Environment.NewLine
        ' This is the same bound as the active loop: a three-entry array prints three blocks.
        For i = 0 To listemp.deactive.Length - 1
            TextBox_out.Text &= "pid :" & listemp.deactive(i).pid & Environment.NewLine
            TextBox_out.Text &= "real_name :" & listemp.deactive(i).real_name & Environment.NewLine
            TextBox_out.Text &= "position :" & listemp.deactive(i).position & Environment.NewLine
            TextBox_out.Text &= "sub_office :" & listemp.deactive(i).sub_office & Environment.NewLine
            TextBox_out.Text &= "status :" & listemp.deactive(i).status & Environment.NewLine
            TextBox_out.Text &= "to_use :" & listemp.deactive(i).to_use & Environment.NewLine
            TextBox_out.Text &= Environment.NewLine
        Next
        TextBox_out.Text &= Environment.NewLine
        Me.Refresh()
    End Sub

    Private Sub detailemp_lb_Click(sender As Object, e As EventArgs) Handles detailemp_lb.Click
        Dim detail As New govservice.DetailEmployee
        ' This lookup takes the person ID and year but not month_tb. All twelve month values come
        ' back in the one result and are printed in calendar order.
        detail = CallWebService.Getdetailemp_x(pid_tb.Text, year_tb.Text)
        TextBox_out.Text = ""
        TextBox_out.Text &= "Names :" & detail.Names & Environment.NewLine
        TextBox_out.Text &= "Position :" & detail.Position & Environment.NewLine
        TextBox_out.Text &= "OfficeName :" & detail.OfficeName & Environment.NewLine
        TextBox_out.Text &= "January :" & detail.January & Environment.NewLine
        TextBox_out.Text &= "February :" & detail.February & Environment.NewLine
        TextBox_out.Text &= "March :" & detail.March & Environment.NewLine
        TextBox_out.Text &= "April :" & detail.April & Environment.NewLine
        TextBox_out.Text &= "May :" & detail.May & Environment.NewLine
        TextBox_out.Text &= "June :" & detail.June & Environment.NewLine
        TextBox_out.Text &= "July :" & detail.July & Environment.NewLine
        ' Both the label and the property keep the spelling Augeust as the service type declares
        ' it.
        TextBox_out.Text &= "Augeust :" & detail.Augeust & Environment.NewLine
        TextBox_out.Text &= "September :" & detail.September & Environment.NewLine
        TextBox_out.Text &= "October :" & detail.October & Environment.NewLine
        TextBox_out.Text &= "November :" & detail.November & Environment.NewLine
        TextBox_out.Text &= "December :" & detail.December & Environment.NewLine
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' MouseMove fires on every pointer movement over the label and re-applies the same blue color
    ''' and hand cursor. The cursor is set on the form (Me), not the label, so it stays a hand until
    ''' the matching MouseLeave handler resets it.
    ''' </summary>
    Private Sub apap_lb_MouseMove(sender As Object, e As MouseEventArgs) Handles apap_lb.MouseMove
        apap_lb.ForeColor = Color.Blue
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub changepop_lb_MouseMove(sender As Object, e As MouseEventArgs) Handles changepop_lb.MouseMove
        Me.Cursor = Cursors.Hand
        changepop_lb.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Each label's MouseMove handler differs only in the label whose color it changes.
    ''' </summary>
    Private Sub pidpop_lb_MouseMove(sender As Object, e As MouseEventArgs) Handles pidpop_lb.MouseMove
        Me.Cursor = Cursors.Hand
        pidpop_lb.ForeColor = Color.Blue
    End Sub
    Private Sub relocate_lb_MouseMove(sender As Object, e As MouseEventArgs) Handles relocate_lb.MouseMove
        Me.Cursor = Cursors.Hand
        relocate_lb.ForeColor = Color.Blue
    End Sub
    Private Sub house_lb_MouseMove(sender As Object, e As MouseEventArgs) Handles house_lb.MouseMove
        Me.Cursor = Cursors.Hand
        house_lb.ForeColor = Color.Blue
    End Sub
    Private Sub hidpop_lb_MouseMove(sender As Object, e As MouseEventArgs) Handles hidpop_lb.MouseMove
        Me.Cursor = Cursors.Hand
        hidpop_lb.ForeColor = Color.Blue
    End Sub
    Private Sub detailemp_lb_MouseMove(sender As Object, e As MouseEventArgs) Handles detailemp_lb.MouseMove
        Me.Cursor = Cursors.Hand
        detailemp_lb.ForeColor = Color.Blue
    End Sub
    Private Sub listemp_lb_MouseMove(sender As Object, e As MouseEventArgs) Handles listemp_lb.MouseMove
        Me.Cursor = Cursors.Hand
        listemp_lb.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' MouseLeave undoes its label's MouseMove effect: it sets the text back to black and the form
    ''' cursor back to Default.
    ''' </summary>
    Private Sub apap_lb_MouseLeave(sender As Object, e As EventArgs) Handles apap_lb.MouseLeave
        Me.Cursor = Cursors.Default
        apap_lb.ForeColor = Color.Black
    End Sub
    Private Sub changepop_lb_MouseLeave(sender As Object, e As EventArgs) Handles changepop_lb.MouseLeave
        Me.Cursor = Cursors.Default
        changepop_lb.ForeColor = Color.Black
    End Sub
    Private Sub pidpop_lb_MouseLeave(sender As Object, e As EventArgs) Handles pidpop_lb.MouseLeave
        Me.Cursor = Cursors.Default
        pidpop_lb.ForeColor = Color.Black
    End Sub
    Private Sub relocate_lb_MouseLeave(sender As Object, e As EventArgs) Handles relocate_lb.MouseLeave
        Me.Cursor = Cursors.Default
        relocate_lb.ForeColor = Color.Black
    End Sub
    Private Sub house_lb_MouseLeave(sender As Object, e As EventArgs) Handles house_lb.MouseLeave
        Me.Cursor = Cursors.Default
        house_lb.ForeColor = Color.Black
    End Sub
    Private Sub hidpop_lb_MouseLeave(sender As Object, e As EventArgs) Handles hidpop_lb.MouseLeave
        Me.Cursor = Cursors.Default
        hidpop_lb.ForeColor = Color.Black
    End Sub
    Private Sub detailemp_lb_MouseLeave(sender As Object, e As EventArgs) Handles detailemp_lb.MouseLeave
        Me.Cursor = Cursors.Default
        detailemp_lb.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Every label has this MouseMove/MouseLeave pair. A new link label needs both handlers, or the
    ''' form's cursor stays a hand after the pointer leaves it.
    ''' </summary>
    Private Sub listemp_lb_MouseLeave(sender As Object, e As EventArgs) Handles listemp_lb.MouseLeave
        Me.Cursor = Cursors.Default
        listemp_lb.ForeColor = Color.Black
    End Sub

End Class
