' A user control that stacks a head grid (dgvHead) over a one-row footer grid (dgvFoot) and shows
' per-column totals in that footer, with the label lblSumme in the row-header area beside it.
' Columns added to or removed from the head are mirrored into the footer by Name, and the footer's
' column widths follow the head's. Size changes, horizontal scrolling and row-header width changes
' all go through DgvFooter_SizeChanged, which shifts the footer so its columns line up with the
' scrolled head. Totals are recomputed after data binding completes, which first adds the single
' footer row, and again whenever a head cell value changes.
Imports System.ComponentModel

Public Class DGVFooter

    ''' <summary>
    ''' Liefert das enthaltene, obere DataGridView
    ''' </summary>
    <Description("Ruft das obere DataGridView ab.")> _
    Public ReadOnly Property Dgv As DataGridView
        Get
            ' Callers add columns and bind data through this grid; the handlers attached in Load
            ' pass those changes on to the footer.
            Return dgvHead
        End Get
    End Property

    ''' <summary>
    ''' get or set summary description
    ''' </summary>
    <Description("get or set summary description.")> _
    <Category("DGVFooter")> _
    Public Property Summary As String
        Get
            Return lblSumme.Text
        End Get
        Set(value As String)
            lblSumme.Text = value
        End Set
    End Property

    ''' <summary>
    ''' get or set Headernames of allowed calc rows. 
    ''' </summary>
    <Category("DGVFooter")> _
    <Description("get or set Headernames of allowed calc rows.")> _
    Public Property CalcHeaderInt As String()

    ''' <summary>
    ''' get or set Headernames of allowed calc rows for String vaules thats follow this format hh:mm.
    ''' </summary>
    <Description("get or set Headernames of allowed calc rows for String vaules thats follow this format hh:mm.")> _
    <Category("DGVFooter")> _
    Public Property CalcHeaderStringHourMinutes As String()

    ''' <summary>
    ''' get or set Headernames of allowed calc rows for String vaules thats follow this format hh,mm (decimal).
    ''' </summary>
    <Description("get or set Headernames of allowed calc rows for String vaules thats follow this format hh,mm (decimal).")> _
    <Category("DGVFooter")> _
    Public Property CalcHeaderStringHourMinutesDec As String()

    ''' <summary>
    ''' get or set if Calculation should be depending on selected Headers.
    ''' </summary>
    <Category("DGVFooter")> _
    <Description("get or set if Calculation should be depending on selected Headers.")> _
    Public Property CalcOnlyAllowed As Boolean = False

    ''' <summary>
    ''' The footer holds a single row, and every total is written to row 0 of it.
    ''' </summary>
    Private Const firstRow = 0

    ''' <summary>
    ''' col and dgc are scratch references that only Columns_CollectionChanged uses, and they are
    ''' reassigned on every event.
    ''' </summary>
    Private col As DataGridViewColumn
    Private dgc As DataGridViewColumn

    ''' <summary>
    ''' Same signature as DataGridView.CellValidating, so the head grid's own event arguments can be
    ''' passed straight through.
    ''' </summary>
    Public Delegate Sub DGV_CellValidatingEventHandler(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

    <Description("Started if the cell is validating.")> _
    <Category("DGVFooter")> _
    Public Event DGV_CellValidating As DGV_CellValidatingEventHandler


    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Footer columns are appended, so a total written by head column index lands in the matching
    ''' footer column only while both collections keep the same order.
    ''' </summary>
    Private Sub Columns_CollectionChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        Select Case e.Action
            Case CollectionChangeAction.Add
                dgc = TryCast(e.Element, DataGridViewColumn)
                If dgc IsNot Nothing Then
                    ' A new column is built from the head column's cell template because a
                    ' DataGridViewColumn can belong to only one grid.
                    col = New DataGridViewColumn(dgc.CellTemplate)
                    col.Name = dgc.Name
                    col.DataPropertyName = dgc.DataPropertyName
                    col.ValueType = dgc.ValueType
                    dgvFoot.Columns.Add(col)
                End If
            Case CollectionChangeAction.Remove
                dgc = TryCast(e.Element, DataGridViewColumn)
                ' The footer column has the head column's Name.
                col = dgvFoot.Columns(dgc.Name)
                dgvFoot.Columns.Remove(col)
            Case Else
                ' Other actions, such as Refresh, only repaint the footer and do not rebuild its
                ' columns.
                dgvFoot.Invalidate() 'Refresh headers
        End Select
    End Sub

    ''' <summary>
    ''' Mehtode um die Auswahl in der Fußzeile aufzuheben
    ''' </summary>
    Private Sub dgvFoot_SelectionChanged(sender As Object, e As EventArgs) Handles dgvFoot.SelectionChanged
        ' Any selection in the footer is undone at once; ClearSelection raises SelectionChanged
        ' again, but the count is then 0, so it stops there.
        If dgvFoot.SelectedCells IsNot Nothing AndAlso dgvFoot.SelectedCells.Count > 0 Then
            dgvFoot.ClearSelection()
        End If
    End Sub

    Private Sub DgvFooter_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The footer title shows only in the designer.
        If Me.DesignMode = False Then lbFootTitel.Visible = False
        AddHandler dgvHead.Columns.CollectionChanged, AddressOf Columns_CollectionChanged
        AddHandler dgvHead.ColumnWidthChanged, AddressOf dgvHead_ColumnWidthChanged
        AddHandler dgvHead.CellValueChanged, AddressOf dgvHead_CellValueChanged
        AddHandler dgvHead.DataBindingComplete, AddressOf dgvHead_DataBindingComplete
        AddHandler dgvHead.HScrollBarValueChanged, AddressOf dgvHead_HScrollBarValueChanged
        AddHandler dgvFoot.SelectionChanged, AddressOf dgvFoot_SelectionChanged

        ' Puts the label directly under the head grid at its left edge, on the same line as the
        ' footer.
        lblSumme.Location = New Point(dgvHead.Left, dgvHead.Top + dgvHead.Height)

    End Sub

    Private Sub DgvFooter_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Dim hs As HScrollBar = dgvHead.HorizontScrollBar
        ' Forces the head's horizontal scrollbar to be shown before its Value, Minimum and Maximum
        ' are read below.
        hs.Show()
        lblSumme.Location = New Point(dgvHead.Left, dgvHead.Top + dgvHead.Height)


        ' The label covers the row-header area but never goes below its MinimumSize width; for
        ' example, row headers 41 wide with a minimum of 60 give a label 60 wide.
        If dgvHead.RowHeadersWidth <> lblSumme.Width Then
            If dgvHead.RowHeadersWidth > lblSumme.MinimumSize.Width Then
                lblSumme.Width = dgvHead.RowHeadersWidth
            Else
                lblSumme.Width = lblSumme.MinimumSize.Width
            End If

        End If


        ' hscroll is how far the head has scrolled. With row headers 41 wide and hscroll 100, the
        ' footer's Left is -59, and its width grows by 100 so its right edge stays in place.
        Dim hscroll As Integer = hs.Value - hs.Minimum

        dgvFoot.Left = dgvHead.RowHeadersWidth - hscroll
        dgvFoot.Top = dgvHead.Top + dgvHead.Height
        dgvFoot.Width = dgvHead.Width + hscroll

        ' Clamps Value so that Value + LargeChange does not pass Maximum; for example, Maximum
        ' 500, LargeChange 200 and Value 350 become 300. Setting Value fires ValueChanged and runs
        ' this method again, and on that second pass no clamp is needed.
        If hs.LargeChange + hs.Value > hs.Maximum Then
            hs.Value = hs.Maximum - hs.LargeChange
        End If

    End Sub

    Private Sub dgvHead_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHead.CellValueChanged
        ' Only Integer, Decimal and String columns are recomputed; the footer cells of other
        ' columns keep whatever they held.
        If dgvHead.Columns(e.ColumnIndex).ValueType Is GetType(Integer) OrElse dgvHead.Columns(e.ColumnIndex).ValueType Is GetType(Decimal) OrElse dgvHead.Columns(e.ColumnIndex).ValueType Is GetType(String) Then
            AlleZellenInFooterAddieren(e.ColumnIndex)
        End If

    End Sub

    Private Sub dgvHead_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgvHead.ColumnWidthChanged
        ' Found by Name as on removal; the footer has resizing switched off and follows the
        ' head's widths.
        dgvFoot.Columns(e.Column.Name).Width = e.Column.Width
    End Sub

    ''' <summary>
    ''' The footer row is created here, so totals can be written only after binding has completed at
    ''' least once. If the footer has no columns, nothing happens.
    ''' </summary>
    Private Sub dgvHead_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvHead.DataBindingComplete
        ' Kopiere Spalten in erste Zeile der dgvFooter
        If dgvFoot.Columns IsNot Nothing AndAlso dgvFoot.Columns.Count <> 0 Then
            If dgvFoot.Rows.Count = 0 Then
                dgvFoot.Rows.Add()
            End If

            For Each dgvc As DataGridViewColumn In dgvHead.Columns
                AlleZellenInFooterAddieren(dgvc.Index)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Sums one head column into footer row 0. The Integer/Decimal mode, the h:mm mode and the
    ''' decimal-hours mode are tried in that order, and the first one that writes a value exits.
    ''' Every exception is swallowed, so a bad cell leaves the footer value as it was.
    ''' </summary>
    Private Sub AlleZellenInFooterAddieren(columnIndex As Integer)

        Try
            Dim typeheader As Type = dgvHead.Columns(columnIndex).ValueType
            ' A header list left at Nothing names no column. With CalcOnlyAllowed False, every
            ' Integer and Decimal column is totalled.
            If (CalcHeaderInt IsNot Nothing AndAlso CalcHeaderInt.Contains(dgvHead.Columns(columnIndex).Name)) OrElse Not CalcOnlyAllowed Then
                Try
                    If typeheader Is GetType(Integer) Then
                        Dim gesamt As Integer = 0
                        For Each dgvr As DataGridViewRow In dgvHead.Rows
                            Dim InterValue As Object = dgvr.Cells(columnIndex).Value
                            ' Cells must have exactly the column's runtime type: Nothing, DBNull
                            ' and values of any other type are skipped, not converted.
                            If InterValue IsNot Nothing AndAlso InterValue IsNot DBNull.Value AndAlso InterValue.GetType Is GetType(Integer) Then
                                ' An Integer sum that overflows throws, and the catch below leaves
                                ' the footer cell unchanged.
                                gesamt += dgvr.Cells(columnIndex).Value
                            End If
                        Next

                        dgvFoot.Item(columnIndex, firstRow).Value = gesamt
                        ' Exiting here keeps the string modes below from running for this column.
                        Exit Sub


                    ElseIf typeheader Is GetType(Decimal) Then
                        Dim gesamt As Decimal = 0
                        For Each dgvr As DataGridViewRow In dgvHead.Rows
                            Dim InterValue As Object = dgvr.Cells(columnIndex).Value
                            If InterValue IsNot Nothing AndAlso InterValue IsNot DBNull.Value AndAlso InterValue.GetType Is GetType(Decimal) Then
                                gesamt += dgvr.Cells(columnIndex).Value
                            End If
                        Next

                        dgvFoot.Item(columnIndex, firstRow).Value = gesamt
                        Exit Sub


                    End If

                Catch ex As Exception

                End Try


            End If


            ' Names in this list are totalled as h:mm strings whatever CalcOnlyAllowed is set to.
            If CalcHeaderStringHourMinutes IsNot Nothing AndAlso CalcHeaderStringHourMinutes.Contains(dgvHead.Columns(columnIndex).Name) Then
                Try
                    If typeheader Is GetType(String) Then
                        ' Nothing for a TimeSpan is TimeSpan.Zero.
                        Dim hour As TimeSpan = Nothing
                        For Each dgvr As DataGridViewRow In dgvHead.Rows
                            Dim InterValue As Object = dgvr.Cells(columnIndex).Value
                            If InterValue IsNot Nothing AndAlso InterValue IsNot DBNull.Value AndAlso InterValue.GetType Is GetType(String) Then

                                ' Every "-" is removed and the time is subtracted; for example,
                                ' "-1:15" takes 1 hour and 15 minutes off the total.
                                If dgvr.Cells(columnIndex).Value.ToString.Contains("-") Then
                                    ' DateTime.Parse accepts only valid times of day, so an entry
                                    ' such as "25:00" throws, and the column falls through to the
                                    ' next mode with its footer unchanged.
                                    Dim time As DateTime = DateTime.Parse(dgvr.Cells(columnIndex).Value.ToString.Replace("-", ""))
                                    hour = hour.Subtract(TimeSpan.FromHours(time.Hour))
                                    hour = hour.Subtract(TimeSpan.FromMinutes(time.Minute))
                                Else
                                    Dim time As DateTime = DateTime.Parse(CStr(dgvr.Cells(columnIndex).Value))
                                    hour = hour.Add(TimeSpan.FromHours(time.Hour))
                                    hour = hour.Add(TimeSpan.FromMinutes(time.Minute))

                                End If
                            End If
                        Next

                        ' Hours are Days*24 + Hours, so totals past a day keep counting. For
                        ' example, 20:30 + 5:45 is 1 day 2:15 and shows as "26:15". A negative
                        ' span gets one "-" in front, so -0:30 shows as "-0:30".
                        dgvFoot.Item(columnIndex, firstRow).Value = If(hour < TimeSpan.Zero, "-", "") & Math.Abs(hour.Days * 24 + hour.Hours).ToString & ":" & Math.Abs(hour.Minutes).ToString("00")

                        Exit Sub
                    End If


                Catch ex As Exception

                End Try
            End If

            ' Decimal-hours mode. CDbl and ToString("0.00") both follow the current culture, so
            ' under a comma-decimal culture "7,5" and "1,25" total "8,75".
            If CalcHeaderStringHourMinutesDec.Contains(dgvHead.Columns(columnIndex).Name) Then
                Try
                    If typeheader Is GetType(String) Then
                        ' Nothing for a Double is 0.
                        Dim time As Double = Nothing
                        For Each dgvr As DataGridViewRow In dgvHead.Rows
                            Dim InterValue As Object = dgvr.Cells(columnIndex).Value
                            If InterValue IsNot Nothing AndAlso InterValue IsNot DBNull.Value AndAlso InterValue.GetType Is GetType(String) Then
                                time += CDbl(dgvr.Cells(columnIndex).Value)
                            End If
                        Next


                        dgvFoot.Item(columnIndex, firstRow).Value = time.ToString("0.00")

                        Exit Sub
                    End If


                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub

#Region "Scrollbars"

    ''' <summary>
    ''' HeadDgv publishes DataGridView's protected HorizontalScrollBar as a public field and
    ''' re-raises its ValueChanged, so the control can track scrolling.
    ''' </summary>
    Private Class HeadDgv : Inherits DataGridView

        Public Event HScrollBarValueChanged As EventHandler
        Public HorizontScrollBar As HScrollBar

        Public Sub New()
            AddHandler Me.HorizontalScrollBar.ValueChanged, AddressOf HorizontalScrollBar_ValueChanged
            Me.HorizontScrollBar = HorizontalScrollBar

        End Sub

        Private Sub HorizontalScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            ' The scrollbar itself is passed as the sender.
            RaiseEvent HScrollBarValueChanged(HorizontalScrollBar, EventArgs.Empty)
        End Sub

    End Class

    Private Sub dgvHead_HScrollBarValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvHead.HScrollBarValueChanged

        ' Scrolling reruns the layout so the footer moves with the head's columns.
        Me.DgvFooter_SizeChanged(Me, EventArgs.Empty)

    End Sub

    Private Sub dgvHead_RowHeadersWidthChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvHead.RowHeadersWidthChanged
        ' A new row-header width moves where the footer starts and changes how wide the label is.
        Me.DgvFooter_SizeChanged(Me, EventArgs.Empty)

    End Sub

    Private Sub dgvHead_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgvHead.CellValidating
        ' The same event-arguments object is passed on, so a subscriber that sets e.Cancel cancels
        ' validation of the head cell.
        RaiseEvent DGV_CellValidating(sender, e)

    End Sub

#End Region

End Class
