' Lists the monthly .WT1 files in the configured database folder, loads the chosen one into a grid
' for editing, and writes it back. Report_Load fills the combo box and preselects the current
' month. ButtonSelectMonth_Click loads the file into the shared MyReportDB and binds its first
' table. Cell validation checks edited times and pauses, then CalcTimeUpdate refills the computed
' columns. Saving writes MyReportDB and passes it to SplashScreen.MyDB when the loaded month is
' the current one, so a month must be loaded first.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.DataGridViewCellStyle
Imports System.Windows.Forms.DataGridViewContentAlignment


Public Class Report
    ''' <summary>
    ''' A single XMLDB instance is reused for every month loaded, so Save writes whichever file was
    ''' loaded last.
    ''' </summary>
    Dim MyReportDB As New XMLDB
    ''' <summary>
    ''' Holds the yyyyMM name of the loaded file. It is set only after binding succeeds, and
    ''' ButtonSave compares it with the current month.
    ''' </summary>
    Dim myReportMonth As String
    Dim myReportFilename As String

    Private Sub Report_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim di As New IO.DirectoryInfo(SplashScreen.myConfiguration.Worktimer.DBpath)
            Dim aryFi As IO.FileInfo() = di.GetFiles("*.WT1")

            ComboBoxSelectReport.Items.Clear()
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                ComboBoxSelectReport.Items.Add(IO.Path.GetFileNameWithoutExtension(fi.Name))
            Next

            For i As Integer = 0 To ComboBoxSelectReport.Items.Count - 1
                Dim myItemMonth As String = ComboBoxSelectReport.Items(i).ToString
                ' File names are matched as year plus two-digit month, e.g. March 2013 gives
                ' "2013" & "03" = "201303". If no file matches, nothing is preselected.
                If myItemMonth = ((Now.Year.ToString) & Now.Month.ToString("00")) Then
                    ComboBoxSelectReport.SelectedIndex = i
                    Exit For
                End If
            Next
            DataGridViewReport.Dgv.DataSource = Nothing
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "Report_Load")
        End Try
    End Sub

    Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

    Private Sub ButtonSelectMonth_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectMonth.Click
        Try
            myReportFilename = SplashScreen.myConfiguration.Worktimer.DBpath + "\" + ComboBoxSelectReport.SelectedItem + ".WT1"
            MyReportDB.LoadDB(myReportFilename)
            DataGridViewReport.Dgv.AutoSizeColumnsMode = Windows.Forms.DataGridViewAutoSizeColumnsMode.None
            ' Columns are addressed by position: 0 is read-only, 1 (start, shown in short time
            ' format "t"), 2 (end) and 3 (pause) are editable, and 4–7 hold computed values.
            ' Autosizing is off while these are set and switches to Fill afterwards.
            DataGridViewReport.Dgv.DataSource = (MyReportDB._MyDataSet.Tables(0))
            DataGridViewReport.Dgv.Columns(0).ReadOnly = True

            DataGridViewReport.Dgv.Columns(1).DefaultCellStyle.Format = "t"

            DataGridViewReport.Dgv.Columns(4).ReadOnly = True
            DataGridViewReport.Dgv.Columns(5).ReadOnly = True
            DataGridViewReport.Dgv.Columns(6).ReadOnly = True
            DataGridViewReport.Dgv.Columns(7).ReadOnly = True
            DataGridViewReport.Dgv.AutoSizeColumnsMode = Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            myReportMonth = ComboBoxSelectReport.SelectedItem.ToString
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "ButtonSelectMonth_Click")
        End Try
    End Sub

    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        Try
            MyReportDB.Save()
            Dim myCurrentMonth As String = (Now.Year.ToString) & Now.Month.ToString("00")
            If myCurrentMonth = myReportMonth Then
                ' SplashScreen.MyDB is replaced only when the saved month is the current month, so
                ' other months never take its place.
                SplashScreen.MyDB = MyReportDB
            End If
        Catch ex As Exception
            SplashScreen.log.WriteToLog(ex, "ButtonSave_Click")
        End Try
    End Sub


    ''' <summary>
    ''' Returns end minus pause minus start as hh:mm, e.g. "08:00", "17:00", "30" gives "08:30". Any
    ''' parse failure yields "00:00". Only the Hours and Minutes components are used, so whole days
    ''' are dropped.
    ''' </summary>
    Private Function CalcTime(ByVal myStartTime As String, ByVal myEndTime As String, ByVal mypause As String) As String
        Dim myTime As TimeSpan
        Dim myTimeStart As Date = New Date
        Dim myTimeEnd As New Date
        Dim myPauseMinutes As Integer
        Try
            myPauseMinutes = CInt(mypause)
            myTimeStart = Date.Parse(myStartTime)
            myTimeEnd = (Date.Parse(myEndTime)).AddMinutes(-myPauseMinutes)
            myTime = myTimeEnd - myTimeStart
            Return (myTime.Hours.ToString("00") + ":" + myTime.Minutes.ToString("00"))
        Catch ex As Exception
            Return "00:00"
        End Try
    End Function


    Private Sub DataGridViewReport_DGV_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridViewReport.DGV_CellValidating
        Dim timeformat As String = "^([01][0-9]|2[0-3]):[0-5][0-9]$"
        Dim myPause As Integer
        Try
            ' The row error is cleared first so that a corrected value removes the old message.
            ' The Save button state at the end depends on this text.
            DataGridViewReport.Dgv.Rows(e.RowIndex).ErrorText = ""
            'Prüfe ob Variable myPause eine Zahl ist
            If e.ColumnIndex = 3 Then
                ' The pause must be a non-negative integer. The candidate value comes from
                ' e.FormattedValue because it is not yet committed to the cell, while start and
                ' end are read from the row.
                If Integer.TryParse(e.FormattedValue.ToString, myPause) = False OrElse myPause < 0 Then
                    e.Cancel = True
                    DataGridViewReport.Dgv.Rows(e.RowIndex).ErrorText = "The value must be integer"
                    'Berechne Pausezeit
                Else
                    CalcTimeUpdate(DataGridViewReport.Dgv.Rows(e.RowIndex), DataGridViewReport.Dgv.Rows(e.RowIndex).Cells(1).Value.ToString, DataGridViewReport.Dgv.Rows(e.RowIndex).Cells(2).Value.ToString, e.FormattedValue.ToString, SplashScreen.myConfiguration.Worktimer.TimeDefault)
                End If
            End If

            'Prüfe ob Startzeit im Format 00:00 ist
            Dim timeregex As Regex
            If e.ColumnIndex = 1 Then
                timeregex = New Regex(timeformat)
                ' The pattern takes only times from 00:00 to 23:59, so Date.Parse in CalcTimeUpdate
                ' accepts every value it lets through.
                If timeregex.IsMatch(e.FormattedValue.ToString) Then
                    CalcTimeUpdate(DataGridViewReport.Dgv.Rows(e.RowIndex), e.FormattedValue.ToString, DataGridViewReport.Dgv.Rows(e.RowIndex).Cells(2).Value.ToString, DataGridViewReport.Dgv.Rows(e.RowIndex).Cells(3).Value.ToString, SplashScreen.myConfiguration.Worktimer.TimeDefault)
                Else
                    e.Cancel = True
                    DataGridViewReport.Dgv.Rows(e.RowIndex).ErrorText = "The value must be in 00:00 format"
                End If
            End If

            'Prüfe ob Endzeit im Format 00:00 ist
            If e.ColumnIndex = 2 Then
                timeregex = New Regex(timeformat)
                If timeregex.IsMatch(e.FormattedValue.ToString) Then
                    CalcTimeUpdate(DataGridViewReport.Dgv.Rows(e.RowIndex), DataGridViewReport.Dgv.Rows(e.RowIndex).Cells(1).Value.ToString, e.FormattedValue.ToString, DataGridViewReport.Dgv.Rows(e.RowIndex).Cells(3).Value.ToString, SplashScreen.myConfiguration.Worktimer.TimeDefault)
                Else
                    e.Cancel = True
                    DataGridViewReport.Dgv.Rows(e.RowIndex).ErrorText = "The value must be in 00:00 format"
                End If
            End If
            ' The Save button follows the error state of the row just validated, so a clean edit
            ' re-enables it.
            If DataGridViewReport.Dgv.Rows(e.RowIndex).ErrorText = "" Then
                ButtonSave.Enabled = True
            Else
                ButtonSave.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CalcTimeUpdate(ByRef myRow As DataGridViewRow, ByVal myStartTime As String, ByVal myEndTime As String, ByVal mypause As String, ByVal myTimeDefault As Date)
        Dim myTime As TimeSpan
        Dim myTimeStart As Date = New Date
        Dim myTimeEnd As New Date
        Dim myPauseMinutes As Integer
        Dim addTime As TimeSpan
        Try
            ' Any parse failure is swallowed by the empty Catch, leaving the computed cells
            ' unchanged.
            myPauseMinutes = CInt(mypause)
            myTimeStart = Date.Parse(myStartTime)
            myTimeEnd = (Date.Parse(myEndTime))
            myTime = myTimeEnd.AddMinutes(-myPauseMinutes) - myTimeStart

            ' Only the hour and minute of TimeDefault are used, as the expected daily time. With
            ' 08:00, a worked time of 08:30 gives addTime 00:30, and 07:15 gives -00:45.
            addTime = New TimeSpan(myTimeDefault.Hour, myTimeDefault.Minute, 0)
            addTime = myTime - addTime

            myRow.Cells("CalcTime").Value = (myTime.Hours.ToString("00") + ":" + System.Math.Abs(myTime.Minutes).ToString("00"))
            ' Decimal hours are hours plus minutes/60, e.g. 8h30m gives 8 + 0.5, formatted "08.50"
            ' using the current culture's decimal separator.
            myRow.Cells("CalcTimeDec").Value = (myTime.Hours + (myTime.Minutes / 60)).ToString("00.00")
            ' The sign is added explicitly and both components are made absolute, so -45 minutes
            ' becomes "-00:45".
            myRow.Cells("AddTime").Value = (If(addTime < TimeSpan.Zero, "-", "") + System.Math.Abs(addTime.Hours).ToString("00") + ":" + System.Math.Abs(addTime.Minutes).ToString("00"))
            ' The decimal form keeps the sign from the TimeSpan components, e.g. -45 minutes gives
            ' -0.75, formatted "-00.75".
            myRow.Cells("AddTimeDec").Value = (addTime.Hours + (addTime.Minutes / 60)).ToString("00.00")

        Catch ex As Exception

        End Try
    End Sub

End Class
