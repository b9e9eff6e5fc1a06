''' <summary>
''' A weekly planner: a header with previous, next and new buttons, the week range and a title sits
''' above a grid. Moving by 7 days redraws the range and raises NTSRequestData, and assigning
''' PlaningTable redraws the grid filtered to the shown week. Editing a start or stop saves the
''' change through the menu or rolls it back. A double click or "+" raise NTSEditAppointmentFormShow
''' for the host.
''' </summary>
Public Class NTSXXPLA2
    Inherits UserControl

    Private oMenu As CLE__MENU
    Private oPar As CLE__CLDP
    Private strUtente As String = ""
    Private strNomeProgr As String = ""
    ''' <summary>
    ''' Weekday with Monday as the first day gives 1 for Monday through 7 for Sunday, so stepping
    ''' back n - 1 days lands on Monday: a Thursday gives 4 and steps back 3 days.
    ''' </summary>
    Private dtInizio As Date = Date.Today.AddDays(-(Weekday(Date.Today, FirstDayOfWeek.Monday) - 1))
    Private dttPlan As DataTable

    Private ReadOnly pnTop As New Panel
    Private ReadOnly lbTitolo As New Label
    Private ReadOnly lbPeriodo As New Label
    Private ReadOnly cmdPrec As New Button
    Private ReadOnly cmdSucc As New Button
    Private ReadOnly cmdNuovo As New Button
    Public ReadOnly grPlan As New DataGridView

    Public Event NTSRequestData(ByVal sender As Object, ByRef e As NTSEventArgs)
    Public Event NTSEditAppointmentFormShow(ByVal sender As Object, ByRef e As NTSEventArgs)
    Public Event NTSModifiedData(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public NTSMenu As CLE__MENU
    Public strNomeCampo As String = ""

    Public Sub New()
        pnTop.Dock = DockStyle.Top
        pnTop.Height = 26
        cmdPrec.Text = "<"
        cmdPrec.Width = 26
        cmdPrec.Dock = DockStyle.Left
        cmdSucc.Text = ">"
        cmdSucc.Width = 26
        cmdSucc.Dock = DockStyle.Left
        cmdNuovo.Text = "+"
        cmdNuovo.Width = 26
        cmdNuovo.Dock = DockStyle.Right
        lbPeriodo.Dock = DockStyle.Left
        lbPeriodo.AutoSize = True
        lbPeriodo.TextAlign = ContentAlignment.MiddleLeft
        lbTitolo.Dock = DockStyle.Fill
        lbTitolo.TextAlign = ContentAlignment.MiddleRight
        ' Docking follows reverse add order: cmdPrec takes the far left, then cmdSucc and
        ' lbPeriodo; cmdNuovo takes the right, and lbTitolo fills the space between them.
        pnTop.Controls.AddRange(New Control() {lbTitolo, cmdNuovo, lbPeriodo, cmdSucc, cmdPrec})
        grPlan.Dock = DockStyle.Fill
        grPlan.AllowUserToAddRows = False
        grPlan.AllowUserToDeleteRows = False
        grPlan.RowHeadersVisible = False
        grPlan.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grPlan.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Controls.Add(grPlan)
        Controls.Add(pnTop)
        AddHandler cmdPrec.Click, Sub(s, ea) Sposta(-7)
        AddHandler cmdSucc.Click, Sub(s, ea) Sposta(7)
        AddHandler cmdNuovo.Click, AddressOf cmdNuovo_Click
        AddHandler grPlan.CellDoubleClick, AddressOf grPlan_CellDoubleClick
        AddHandler grPlan.CellValueChanged, AddressOf grPlan_CellValueChanged
        MostraPeriodo()
    End Sub

    Public Property PlaningTable As DataTable
        Get
            Return dttPlan
        End Get
        Set(ByVal value As DataTable)
            dttPlan = value
            MostraPeriodo()
        End Set
    End Property

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strUser As String, ByVal strProgr As String, ByVal bCaricaDati As Boolean, ByVal Par As CLE__CLDP)
        oMenu = Menu
        NTSMenu = Menu
        lbTitolo.Text = strTitle.Replace("|", "")
        strUtente = strUser
        strNomeProgr = strProgr
        oPar = Par
        If bCaricaDati Then GetData()
    End Sub

    Public Sub GetData()
        ' The argument is start;end;True;True;True;user, where end is start plus 6 days and both
        ' dates are in the current culture's short format.
        Dim e As New NTSEventArgs("GETDATA", dtInizio.ToShortDateString & ";" & dtInizio.AddDays(6).ToShortDateString & ";True;True;True;" & strUtente)
        RaiseEvent NTSRequestData(Me, e)
    End Sub

    Private Sub Sposta(ByVal nGiorni As Integer)
        dtInizio = dtInizio.AddDays(nGiorni)
        MostraPeriodo()
        GetData()
    End Sub

    Private Sub MostraPeriodo()
        lbPeriodo.Text = dtInizio.ToShortDateString & " - " & dtInizio.AddDays(6).ToShortDateString
        ' Without a table, or without a DATAORASTART column, the table is bound as it is:
        ' unfiltered, with every column shown.
        If dttPlan Is Nothing OrElse Not dttPlan.Columns.Contains("DATAORASTART") Then
            grPlan.DataSource = dttPlan
            Return
        End If
        Dim dv As New DataView(dttPlan)
        ' RowFilter date literals use #MM/dd/yyyy# whatever the culture; the range runs from the
        ' start inclusive to seven days later exclusive, so all of Sunday is kept.
        dv.RowFilter = "DATAORASTART >= #" & dtInizio.ToString("MM/dd/yyyy") & "# AND DATAORASTART < #" & dtInizio.AddDays(7).ToString("MM/dd/yyyy") & "#"
        dv.Sort = "DATAORASTART"
        grPlan.DataSource = dv
        For Each c As DataGridViewColumn In grPlan.Columns
            ' Only start, stop, subject, place and user are visible, and only start and stop are
            ' editable.
            c.Visible = c.DataPropertyName = "DATAORASTART" OrElse c.DataPropertyName = "DATAORASTOP" OrElse c.DataPropertyName = "OGGETTO" OrElse c.DataPropertyName = "LUOGO" OrElse c.DataPropertyName = "UTENTE"
            c.ReadOnly = c.DataPropertyName <> "DATAORASTART" AndAlso c.DataPropertyName <> "DATAORASTOP"
        Next
        ' The subject takes the width that is left, so that its long texts cannot push start and stop out of view.
        grPlan.Columns("OGGETTO").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        grPlan.AutoResizeColumns()
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As Object, ByVal ea As EventArgs)
        ' A new appointment starts at 9:00 today when today is in the shown week, and otherwise at
        ' 9:00 on that week's Monday.
        Dim dtInizioAttivita As Date = If(Date.Today >= dtInizio AndAlso Date.Today < dtInizio.AddDays(7), Date.Today, dtInizio).AddHours(9)
        Dim e As New NTSEventArgs("NEW", dtInizioAttivita.ToString & "|1|" & strUtente)
        RaiseEvent NTSEditAppointmentFormShow(Me, e)
    End Sub

    ' A new start moves the appointment and keeps its length; a new stop changes its length. Done ones (STATUS 1) stay.
    Private Sub grPlan_CellValueChanged(ByVal sender As Object, ByVal ea As DataGridViewCellEventArgs)
        If ea.RowIndex < 0 Then Return
        Dim drv As DataRowView = TryCast(grPlan.Rows(ea.RowIndex).DataBoundItem, DataRowView)
        If drv Is Nothing Then Return
        ' EndEdit commits the cell into the row, so that its current version can be compared with
        ' its original version.
        drv.EndEdit()
        Dim dr As DataRow = drv.Row
        ' A row with no original version, such as one added and never accepted, is left as it is.
        If Not dr.HasVersion(DataRowVersion.Original) Then Return
        If grPlan.Columns(ea.ColumnIndex).DataPropertyName = "DATAORASTART" Then
            ' For example, moving the start from 9:00 to 10:30 shifts a stop of 11:00 to 12:30.
            dr("DATAORASTOP") = CDate(dr("DATAORASTOP")).Add(CDate(dr("DATAORASTART")) - CDate(dr("DATAORASTART", DataRowVersion.Original)))
        End If
        ' KEY holds two parts split at ';': the save receives the first as text and the second as
        ' an integer.
        Dim aKey() As String = CLN__STD.NTSCStr(dr("KEY")).Split(";"c)
        If CLN__STD.NTSCInt(dr("STATUS")) = 1 OrElse CDate(dr("DATAORASTOP")) < CDate(dr("DATAORASTART")) OrElse _
           Not oMenu.SocialSalvaAttivita(aKey(0), CLN__STD.NTSCInt(aKey(1)), CDate(dr("DATAORASTART")), CDate(dr("DATAORASTOP"))) Then
            ' RejectChanges restores the original start and stop, which also undoes the edit shown
            ' in the grid.
            dr.RejectChanges()
            Return
        End If
        ' AcceptChanges makes the saved values the new originals, so the next shift is measured
        ' from them.
        dr.AcceptChanges()
        Dim e As New NTSEventArgs("MODIFY", CLN__STD.NTSCStr(dr("KEY")))
        RaiseEvent NTSModifiedData(Me, e)
    End Sub

    Private Sub grPlan_CellDoubleClick(ByVal sender As Object, ByVal ea As DataGridViewCellEventArgs)
        If ea.RowIndex < 0 Then Return
        Dim drv As DataRowView = TryCast(grPlan.Rows(ea.RowIndex).DataBoundItem, DataRowView)
        If drv Is Nothing OrElse Not drv.Row.Table.Columns.Contains("KEY") Then Return
        Dim e As New NTSEventArgs("EDIT", drv("KEY").ToString)
        RaiseEvent NTSEditAppointmentFormShow(Me, e)
    End Sub
End Class
