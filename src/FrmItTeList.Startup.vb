' Sets up a report form: on load it fills a selection list, sets all three date pickers to today,
' tags five spreadsheets and records a login log entry that the close handler later logs out.
' Three groups of six Long counters hold per-category tallies. NumClear zeroes all eighteen, and
' SumQuery appends one summary row to sprSum from the group chosen by its ItGubun argument.
' SumQuery reads whatever the counters hold, so totals carry over between calls until NumClear
' runs.
Imports pelnodexControls

Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports pelnodexRefInterface
Imports pelnodexModels
Imports pelnodexVarSetup.clsVarSetup
Imports FarPoint.Excel

Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Imports pelnodexDrawPrint.clsPrintTitle
Imports pelnodexDrawPrint.clsPageSetInfo
Imports DevExpress.Utils
Imports FarPoint.Win.Spread.CellType


Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Holds plogAuto, which is set at load and read at close to log the session out.
    ''' </summary>
    Friend _userRecord As userRecord = New userRecord

    ''' <summary>
    ''' Counters written by SumQuery when ItGubun is neither "퇴원환자" nor "입원환자"; the six values fill
    ''' columns 1 to 6 in declaration order.
    ''' </summary>
    Dim Bohum As Long : Dim Boho As Long : Dim ILban As Long : Dim Jabo As Long : Dim Sanjae As Long : Dim FullyCoveredTotal As Long
    ''' <summary>
    ''' Counters written by SumQuery for "퇴원환자" rows.
    ''' </summary>
    Dim TeBohum As Long : Dim TeBoho As Long : Dim TeILban As Long : Dim TeJabo As Long : Dim TeSanjae As Long : Dim DischargeFullyCoveredTotal As Long
    ''' <summary>
    ''' Counters written by SumQuery for "입원환자" rows.
    ''' </summary>
    Dim IBBohum As Long : Dim IBBoho As Long : Dim IBILban As Long : Dim IBJabo As Long : Dim IBSanjae As Long : Dim AdmissionFullyCoveredTotal As Long
    Public Sub New()

        InitializeComponent()

        sprSum.ClipboardOptions = 0

    End Sub

    ''' <summary>
    ''' Eight-digit year, month and day text, so date strings compare in date order.
    ''' </summary>
    Private ReadOnly Property Symd As String
        Get
            Return dtpSymd.Value.ToString("yyyyMMdd")
        End Get
    End Property

    Private ReadOnly Property Eymd As String
        Get
            Return dtpEymd.Value.ToString("yyyyMMdd")
        End Get
    End Property

    ''' <summary>
    ''' The logout entry is written only when the load-time login insert returned a positive id.
    ''' </summary>
    Private Sub FrmItTeList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        If _userRecord.plogAuto > 0 Then Call LoginLogInsert_Out(CInt(_userRecord.plogAuto))
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' SaupAdd runs before optSaup is checked. The login insert comes last, so plogAuto is set only
    ''' once setup has finished.
    ''' </summary>
    Private Sub FrmIbTe_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        SaupAdd()

        optSaup.Checked = True
        cmbGubun.SelectedIndex = 0

        dtpSymd.Value = Date.Now
        dtpEymd.Value = Date.Now
        dtpYm.Value = Date.Now

        sprBs.Tag = "-f"
        AdmissionSheet.Tag = "-f"
        DischargeSheet.Tag = "-f"
        sprSum.Tag = "-f"
        StayingSheet.Tag = "-f"

        ' The tags are assigned first, and this call then receives the whole form.
        Call SpreadSetCursor(Me)

        '로그인로그
        _userRecord.plogAuto = LoginLogInsert(_userRecord, "입퇴원현황")

    End Sub

    ''' <summary>
    ''' Rebuilds the combo list. It starts with "   전체", then adds one "station name" entry per
    ''' bsbase row with bsb_index '0', in station order. On a query error it logs the command and
    ''' returns, leaving only the first entry.
    ''' </summary>
    Private Sub bsLoad(ByVal cmbObj As DevComponents.DotNetBar.Controls.ComboBoxEx)

        Dim myCmd As String = ""
        Dim myDs As DataTable


        With cmbObj.Items
            .Clear()

            .Add("   전체")

        End With

        Try

            myCmd = " SELECT bsb_station, bsb_stationname FROM bsbase "
            myCmd += " WHERE bsb_index = '0' "
            myCmd += " ORDER BY bsb_station ASC "

            myDs = My_SELECT(myCon, myCmd, WSREC.DBDir)
        Catch ex As Exception

            Call ErrLog2(myCmd, False)

            Exit Sub
        End Try


        ' myDs is always set here, because a failed query has already returned.
        If myDs.Rows.Count > 0 Then

            For Each myDr As DataRow In myDs.Rows
                ' Both parts are trimmed before joining: station "  A1 " and name "East " become
                ' "A1 East".
                cmbObj.Items.Add(Trim((myDr("bsb_station") & "")) + " " + Trim(myDr("bsb_stationname") & ""))
            Next

        End If

        myDs.Dispose()
        myDs = Nothing

    End Sub

    Private Sub NumClear()
        Bohum = 0 : Boho = 0 : ILban = 0 : Jabo = 0 : Sanjae = 0 : FullyCoveredTotal = 0
        TeBohum = 0 : TeBoho = 0 : TeILban = 0 : TeJabo = 0 : TeSanjae = 0 : DischargeFullyCoveredTotal = 0
        IBBohum = 0 : IBBoho = 0 : IBILban = 0 : IBJabo = 0 : IBSanjae = 0 : AdmissionFullyCoveredTotal = 0
    End Sub

    ''' <summary>
    ''' Writes the new row right after the last row holding data. RowCount is first raised to 100 so
    ''' that row exists, then trimmed to end just after it. Example: if data ends at row 3, the
    ''' values go in row 4 and RowCount ends at 5.
    ''' </summary>
    Private Sub SumQuery(ByVal ItGubun As String, ByVal Gubun As String)

        Dim myLast As Integer = 0 : Dim myRow As Integer = 0

        With sprSum.Sheets(0)

            myLast = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

            myRow = myLast + 1

            .RowCount = 100
            .Rows.Get(myRow).Height = 29

            .RowHeader.Cells(myRow, 0).Value = ""

            ' Only "입원환자" rows get a label, made of Gubun plus a suffix chosen by the option
            ' button; other rows get a single space. If neither option is checked, the label stays
            ' empty.
            If optSaup.Checked = True Then
                If ItGubun = "입원환자" Then
                    .RowHeader.Cells(myRow, 0).Value = Gubun + " 사업자"
                Else
                    .RowHeader.Cells(myRow, 0).Value = " "
                End If
            ElseIf optJinchal.Checked = True Then
                If ItGubun = "입원환자" Then
                    .RowHeader.Cells(myRow, 0).Value = Gubun + " 진료실"
                Else
                    .RowHeader.Cells(myRow, 0).Value = " "
                End If
            End If

            .Cells(myRow, 0).Value = ItGubun

            If ItGubun = "퇴원환자" Then

                ' Zero counts leave their cells blank, but column 7 always gets the sum. Example:
                ' counts 2,0,1,0,0,0 fill columns 1 and 3, and column 7 shows 3.
                If TeBohum > 0 Then .Cells(myRow, 1).Value = TeBohum
                If TeBoho > 0 Then .Cells(myRow, 2).Value = TeBoho
                If TeILban > 0 Then .Cells(myRow, 3).Value = TeILban
                If TeJabo > 0 Then .Cells(myRow, 4).Value = TeJabo
                If TeSanjae > 0 Then .Cells(myRow, 5).Value = TeSanjae
                If DischargeFullyCoveredTotal > 0 Then .Cells(myRow, 6).Value = DischargeFullyCoveredTotal

                If TeBohum + TeBoho + TeILban + TeJabo + TeSanjae + DischargeFullyCoveredTotal > 0 Then
                    .Cells(myRow, 7).Value = TeBohum + TeBoho + TeILban + TeJabo + TeSanjae + DischargeFullyCoveredTotal

                Else
                    .Cells(myRow, 7).Value = 0
                End If

            ElseIf ItGubun = "입원환자" Then

                If IBBohum > 0 Then .Cells(myRow, 1).Value = IBBohum
                If IBBoho > 0 Then .Cells(myRow, 2).Value = IBBoho
                If IBILban > 0 Then .Cells(myRow, 3).Value = IBILban
                If IBJabo > 0 Then .Cells(myRow, 4).Value = IBJabo
                If IBSanjae > 0 Then .Cells(myRow, 5).Value = IBSanjae
                If AdmissionFullyCoveredTotal > 0 Then .Cells(myRow, 6).Value = AdmissionFullyCoveredTotal

                If IBBohum + IBBoho + IBILban + IBJabo + IBSanjae + AdmissionFullyCoveredTotal > 0 Then
                    .Cells(myRow, 7).Value = IBBohum + IBBoho + IBILban + IBJabo + IBSanjae + AdmissionFullyCoveredTotal


                Else
                    .Cells(myRow, 7).Value = 0
                End If

            Else

                ' Any other ItGubun value falls through to the first counter group.
                If Bohum > 0 Then .Cells(myRow, 1).Value = Bohum
                If Boho > 0 Then .Cells(myRow, 2).Value = Boho
                If ILban > 0 Then .Cells(myRow, 3).Value = ILban
                If Jabo > 0 Then .Cells(myRow, 4).Value = Jabo
                If Sanjae > 0 Then .Cells(myRow, 5).Value = Sanjae
                If FullyCoveredTotal > 0 Then .Cells(myRow, 6).Value = FullyCoveredTotal


                If Bohum + Boho + ILban + Jabo + Sanjae + FullyCoveredTotal > 0 Then
                    .Cells(myRow, 7).Value = Bohum + Boho + ILban + Jabo + Sanjae + FullyCoveredTotal


                Else
                    .Cells(myRow, 7).Value = 0
                End If

            End If

            .RowCount = myLast + 2

        End With

    End Sub

End Class
