' Loads the stored billing segments for the current chart and admission date into the sprChung
' grid, one row per segment, and turns coded fields into "code label" text using the global
' settings in WSREC and WKSREC. It then takes the end date of the last filled row (today if
' blank), passes it to IbwonIlsuSeek, and shows the two resulting day counts in txtIlsu and
' txtJungIlsu. chojaeSeek returns "2" when an earlier qualifying record for the same type falls
' inside a 30 or 90 day window, else "1". chungJongblAdd and chungKwamokAdd attach editable combo
' boxes to one grid row. chDisplay reads _billingRecord, so that record must be set first.
Imports pelnodexModels.Models
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModCommon.clsScan
Imports pelnodexModCommon
Imports pelnodexControls.Common
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports welvaVik.modWonmu
Imports pelnodexModels
Imports ConvenientLib
Imports ConvenientLib.ModRecordset
Imports System.Data.SqlTypes
Imports MySql.Data.MySqlClient


Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "클래스전역변수"

#End Region

#Region "전산에 필요한 클래스 설정"
    ''' <summary>
    ''' Segments are sorted by start date, then jabo, then saup, so grid rows follow that order. A
    ''' failed query is logged and the grid is left as it was.
    ''' </summary>
    Private Sub chDisplay()

        Dim DbTables As DataTable = Nothing
        Dim SqlText As String = ""

        Try
            SqlText = " SELECT * FROM ich "
            ' Appending "" turns a Nothing field into an empty string before it is escaped.
            SqlText += " WHERE ch_chart = '" & MySqlHelper.EscapeString(_billingRecord.Chart & "") & "' "
            SqlText += " AND ch_ibymd = '" & MySqlHelper.EscapeString(_billingRecord.Ibymd & "") & "' "
            SqlText += " ORDER BY ch_startymd ASC, ch_jabo ASC, ch_saup ASC "
            DbTables = My_SELECT(myCon, SqlText, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlText, True)
            Exit Sub
        End Try

        ' With no segments the sub exits before the row count is set, so the grid and the
        ' day-count boxes keep their previous contents.
        If DbTables.Rows.Count = 0 Then
            DbTables.Dispose() : DbTables = Nothing
            Exit Sub
        End If

        ' nClass is a plain Object, so ichReadFromRs is bound at run time and its signature is not
        ' checked when compiling.
        Dim nClass As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")
        Dim cRow As Integer = 0
        Dim ichR As ichRecord = New ichRecord
        ' These flags pick which label set fills the 정액 column: iAutoChk4 is tested first, then
        ' iAutoChk1, then iAutoChk0.
        Dim iAutoChk0, iAutoChk1, iAutoChk4 As Boolean
        Dim ToDay As String = Format(Date.Now, "yyyyMMdd")

        With sprChung.ActiveSheet
            ' Ten blank rows follow the loaded segments, so the last row with data later marks the
            ' last segment.
            .Rows.Count = DbTables.Rows.Count + 10

            For Each tmpRow As DataRow In DbTables.Rows
                ichR = CType(nClass.ichReadFromRs(tmpRow), ichRecord)

                iAutoChk0 = CDbl(tmpRow("ch_auto"))
                iAutoChk1 = False
                '정액적용종료 개선수가 적용된 이후에 시작했던 상병이라면
                If UCase(WSREC.Setup104) = "Y" And Trim(ichR.Startymd) > Trim(WSREC.Setup106) Then
                    iAutoChk1 = True
                End If
                iAutoChk0 = False
                ' The value read from ch_auto is replaced here by the Setup238/Setup239 test, so
                ' only that test decides iAutoChk0.
                If UCase(WSREC.Setup238) = "Y" And Trim(ichR.Startymd) > Trim(WSREC.Setup239) Then
                    iAutoChk0 = True
                End If
                iAutoChk4 = False
                ' Example: Np "4", type "04" and start "20120701" set the flag, so Etc4 "1" shows
                ' "1 DRG".
                If Trim(_billingRecord.Np) = "4" And Trim(ichR.Yuhyung) = "04" And Trim(ichR.Startymd) >= "20120701" Then iAutoChk4 = True
                .Cells(CRow, .Columns("유형").Index).Value = ichR.Yuhyung & " " & modWonmu.YuhyungNameSeek(ichR.Yuhyung)
                .Cells(CRow, .Columns("진료시작").Index).Value = ichR.Startymd
                .Cells(CRow, .Columns("진료마감").Index).Value = ichR.Endymd
                ' Only "1" and "2" have their own labels. Anything else, blank included, shows
                ' "0.계속". Only "2" fills the discharge time, e.g. TeTime "1430" becomes "14:30".
                Select Case Trim(ichR.Gubun)
                    Case "1"
                        .Cells(CRow, .Columns("구분").Index).Value = "1.분리"
                    Case "2"
                        .Cells(CRow, .Columns("구분").Index).Value = "2.퇴원"
                        .Cells(CRow, .Columns("퇴원시간").Index).Value = Mid(ichR.TeTime, 1, 2) & ":" & Mid(ichR.TeTime, 3, 2)
                    Case Else
                        .Cells(CRow, .Columns("구분").Index).Value = "0.계속"
                End Select
                .Cells(CRow, .Columns("협진").Index).Value = ichR.Jabo & " " & modWonmu.jaboNameSeek(ichR.Jabo)
                spreadBackColorSet(CRow, 5, ichR.Jabo)
                .Cells(CRow, .Columns("과목").Index).Value = ichR.Kwamok & " " & modWonmu.IbKwamokNameSeek(ichR.Kwamok)
                .Cells(CRow, .Columns("사업").Index).Value = ichR.Saup
                If Trim(ichR.Yuhyung) = "05" Then
                    .Cells(CRow, .Columns("종별").Index).Value = Trim(ichR.Etc2) & " " & JongblNameSeek(ichR.Etc2)
                Else
                    .Cells(CRow, 8).Value = ""
                End If
                ' When a branch's Select finds no matching Etc4, the cell is not written. Only the
                ' final Else clears it.
                If iAutoChk4 Then
                    Select Case Trim(ichR.Etc4)
                        Case "1" : .Cells(CRow, .Columns("정액").Index).Value = "1 DRG"
                    End Select
                ElseIf iAutoChk1 Then   '정액적용종료 개선수가 적용된 이후에 시작했던 상병이라면
                    Select Case Trim(ichR.Etc4)
                        Case "1" : .Cells(CRow, .Columns("정액").Index).Value = "1 정액기간"
                        Case "2" : .Cells(CRow, .Columns("정액").Index).Value = "2 욕창군기간"
                        Case "3" : .Cells(CRow, .Columns("정액").Index).Value = "3 특정기간"
                        Case "9"
                            ' Code "9" also needs Setup238 = "Y" and a start on or after
                            ' "20160901", or nothing is written.
                            If UCase(WSREC.Setup238) = "Y" And Trim(ichR.Startymd) >= "20160901" Then
                                .Cells(CRow, 9).Value = "9 완화의료"
                            End If
                    End Select
                ElseIf iAutoChk0 Then
                    Select Case Trim(ichR.Etc4)
                        Case "1" : .Cells(CRow, .Columns("정액").Index).Value = "1 암질환"
                        Case "2" : .Cells(CRow, .Columns("정액").Index).Value = "2 암외외질환"
                    End Select
                Else
                    .Cells(CRow, .Columns("정액").Index).Value = ""
                End If
                ' For jabo "3", Etc5 is shown raw whenever its trimmed text sorts at or after "1".
                ' Other jabo values get a label only for Etc5 "1", and that label depends on Etc4.
                Select Case Trim(ichR.Jabo)
                    Case "3"
                        If Trim(ichR.Etc5) >= "1" Then .Cells(CRow, .Columns("ing").Index).Value = ichR.Etc5
                    Case Else
                        If iAutoChk1 And (Trim(ichR.Etc4) = "3" Or Trim(ichR.Etc4) = "9") Then
                            Select Case Trim(ichR.Etc5)
                                Case "1"
                                    If Trim(ichR.Etc4) = "9" Then
                                        .Cells(CRow, .Columns("ing").Index).Value = "1 미포함(보조활동)"
                                    Else
                                        .Cells(CRow, .Columns("ing").Index).Value = "1 종료"
                                    End If
                            End Select
                        ElseIf iAutoChk0 Then
                            Select Case Trim(ichR.Etc5)
                                Case "1"
                                    .Cells(CRow, .Columns("ing").Index).Value = "1 미포함(보조활동)"
                            End Select
                        End If
                End Select
                ' Select Case True with one case works like an If: the 임종실 cell is filled only
                ' when 요양병원여부 returns True.
                Select Case True
                    Case clsCalcModule.요양병원여부() : CellX(sprChung.ActiveSheet, CRow, "임종실").Value = If(Trim(ichR.lastRoom) = "1", "1 임종실", "")
                End Select
                '특정질환자 관련사항
                Select Case UCase(ichR.Etc7)
                    Case "Z002", "Z009" '코로나19, 사스-코로나
                        Select Case UCase(ichR.Etc9)
                            Case "A" : sprChung.ActiveSheet.Cells(CRow, .Columns("특정구분").Index).Value = "A 코로나19확진환자"
                            Case "B" : sprChung.ActiveSheet.Cells(CRow, .Columns("특정구분").Index).Value = "B 코로나19의사환자"
                            Case "C" : sprChung.ActiveSheet.Cells(CRow, .Columns("특정구분").Index).Value = "C 코로나19원인미상폐렴"
                            Case "D" : sprChung.ActiveSheet.Cells(CRow, .Columns("특정구분").Index).Value = "D 코로나19유증상자"
                        End Select
                    Case Else
                        ' WKSREC is indexed by the segment's Saup value, so each row can follow a
                        ' different workplace setting.
                        If UCase(WKSREC(ichR.Saup).kSetup4) = "Y" Then
                            If iAutoChk1 And Trim(ichR.Etc4) = "3" Then
                                Select Case Trim(ichR.Etc9)
                                    Case "1", "2", "3", "4", "5", "6"
                                        ' Etc9 values "1" to "6" get their label from the
                                        ' dictionary returned by GetDictOf특정구분.
                                        sprChung.ActiveSheet.Cells(CRow, .Columns("특정구분").Index).Value = String.Format("{0} {1}", ichR.Etc9, ItLookup.GetDictOf특정구분().Item(ichR.Etc9))
                                End Select
                            End If

                        Else
                            '<< 코로나19격리실입원(선별급여)
                            Select Case Trim(ichR.Kwamok) = "03"
                                ' Only 과목 "03" with Etc9 "9" gets the isolation-room label. Other
                                ' combinations leave the cell unwritten.
                                Case True
                                    Select Case UCase(ichR.Etc9)
                                        Case "9" : sprChung.ActiveSheet.Cells(CRow, .Columns("특정구분").Index).Value = "9 코로나19격리실입원(선별급여)"
                                    End Select
                            End Select
                            '>> 코로나19격리실입원(선별급여)
                        End If
                End Select

                '>>선별급여여부(대용량약제 특정기호는 제외)
                .Cells(CRow, .Columns("특정기호").Index).Value = ichR.Etc7
                If Trim(ichR.Etc8) = "1" Then .Cells(CRow, .Columns("급여제한").Index).Value = True
                '>>

                .Cells(CRow, .Columns("투약일수").Index).Value = ichR.ToyakIlsu
                If Trim(ichR.simChk) = "1" Then      '심야가산
                    .Cells(CRow, .Columns("심").Index).Value = True
                Else
                    .Cells(CRow, .Columns("심").Index).Value = False
                End If
                .Cells(CRow, .Columns("대불금").Index).Value = 0
                ' The cell is first reset to 0, so a non-numeric Etc1 shows 0 instead of failing
                ' in CLng.
                If IsNumeric(ichR.Etc1) Then .Cells(CRow, .Columns("대불금").Index).Value = CLng(ichR.Etc1)
                .Cells(CRow, .Columns("본인부담금").Index).Value = ichR.bonKumak

                If Trim(ichR.Sang) = "1" Then .Cells(CRow, .Columns("상").Index).Value = True Else .Cells(CRow, .Columns("상").Index).Value = False

                .Cells(CRow, .Columns("공동시설요양기관").Index).Value = ichR.Etc3 & " " & SisulName(ichR.Etc3)
                .Cells(CRow, .Columns("산재간병범위").Index).Value = ichR.Etc11
                .Cells(CRow, .Columns("chAuto").Index).Value = ichR.Auto
                .Cells(CRow, .Columns("itAuto").Index).Value = ichR.itAuto

                CRow += 1
            Next tmpRow
        End With

        DbTables.Dispose() : DbTables = Nothing


        Dim j As Integer
        Dim cIlsu As Long
        Dim cJungIlsu As Long
        Dim sTakDate As String


        With sprChung.ActiveSheet
            ' The spare rows are empty, so this finds the last loaded segment, as long as the grid
            ' has no data below it.
            j = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            sTakDate = Trim(.Cells(j, .Columns("진료마감").Index).Value)

        End With


        ' An open segment with no end date is counted up to today.
        If Trim(sTakDate) = "" Then sTakDate = ToDay

        ' The chart, admission date, end date and today are passed in, and the counts that end up
        ' in cIlsu and cJungIlsu are shown in the text boxes.
        IbwonIlsuSeek(_billingRecord.Chart, _billingRecord.Ibymd, _billingRecord.Ibymd, sTakDate, ToDay, ToDay, cIlsu, 0, cJungIlsu, 0)
        txtIlsu.Text = cIlsu
        txtJungIlsu.Text = cJungIlsu

        sprChung.ActiveSheet.SetActiveCell(0, 0)
    End Sub

#End Region

#Region "일부 기능 Function"

    ' 새로 생성된 초재여부 반환
    Private Function chojaeSeek(Saup As String, Chart As String, Yuhyung As String, Ymd As String, Mansung As String, Optional Hanbang As Boolean = False) As String

        Dim DbTables As DataTable = Nothing
        Dim SqlText As String = ""
        Dim MaxDate As String

        ' The table to search depends on the chart and the Hanbang flag.
        Dim ddTname As String = ddTableName(Chart, Hanbang)
        Dim IlsuChk As Integer

        Try
            ' The aggregate always returns one row, and IFNULL makes it '' when nothing matches.
            ' That case reaches the empty MaxDate check and returns "1".
            SqlText = " SELECT IFNULL(MAX(dd_ymd), '') AS maxymd FROM " & ddTname & " "
            SqlText += " WHERE dd_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            '< 2014-09-29
            '>> 전문병원에서 사업장코드 = 0 으로 하면 타 사업장(보통 1사업장) 거주 환자의 조기재원 전산입력시
            '>> 전문병원에서 대불 본인부담관리 등등을 처리하지 못한다. 이의 대응
            If WSREC.HanbangYn = False Then
                SqlText += " AND dd_saup = '" & MySqlHelper.EscapeString(Saup & "") & "' "
            End If
            '> 2014-09-29
            SqlText += " AND dd_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung & "") & "' "
            SqlText += " AND dd_ymd < '" & MySqlHelper.EscapeString(Ymd & "") & "' "
            '>사망 탈원 정지 종결 제외
            SqlText += " AND NOT ( dd_chojae = '7' OR dd_chojae = '8' OR dd_chojae = 'E' OR dd_chojae = 'H' OR dd_chojae = 'I' ) "
            DbTables = My_SELECT(myCon, SqlText, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlText, True)
            ' A query error falls back to "1", the same result as having no earlier record.
            Return "1"
        End Try

        If DbTables.Rows.Count = 0 Then
            DbTables.Dispose() : DbTables = Nothing
            Return "1"
        End If

        MaxDate = Trim(DbTables.Rows(0)("maxymd") & "")

        DbTables.Dispose() : DbTables = Nothing

        If Trim(MaxDate) = "" Then Return "1"

        ' The gap is counted in whole days. A 24-day gap gives "2" in either mode. A 60-day gap
        ' gives "1" when Mansung is "0" and "2" when it is "1". Any other Mansung value always
        ' gives "1".
        IlsuChk = DateDiff("d", Dtrim(MaxDate), Dtrim(Ymd))

        '>일반 30일 이내 초검, 만성 90일 이내 초검
        If (Mansung = "0" And IlsuChk <= 30) Or (Mansung = "1" And IlsuChk <= 90) Then
            chojaeSeek = "2"
        Else
            chojaeSeek = "1"
        End If

    End Function

#End Region

#Region "종별, 과목 넣기 함수"

    ''' <summary>
    ''' Only rows whose 유형 starts with "05" get the combo. The chart number comes from txtChart, not
    ''' from _billingRecord.
    ''' </summary>
    Public Sub chungJongblAdd(Row As Integer)

        Dim DbTables As DataTable = Nothing
        Dim SqlText As String = ""
        Dim vChart As String
        Dim j As Integer
        Dim cTmp As String

        Dim cboJ As ComboBoxCellType = New ComboBoxCellType
        vChart = Trim(txtChart.Text)
        Dim strArr() As String


        With sprChung.ActiveSheet
            If Trim(Strings.Left(.GetText(Row, .Columns("유형").Index), 2)) <> "05" Then Exit Sub
        End With


        If Trim(vChart) = "" Then Exit Sub

        Try
            SqlText = " SELECT DISTINCT bh_jongbl FROM bh "
            SqlText += " WHERE bh_chart = '" & MySqlHelper.EscapeString(vChart) & "' "
            SqlText += " ORDER BY bh_chymd DESC "
            ' A failed query or an empty result leaves the cell's existing type unchanged.
            DbTables = My_SELECT(myCon, SqlText, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlText, True)
            Exit Sub
        End Try

        If DbTables.Rows.Count = 0 Then
            DbTables.Dispose() : DbTables = Nothing
            Exit Sub
        End If

        ReDim strArr(0)

        j = 0

        For Each tmpRow As DataRow In DbTables.Rows
            cTmp = Trim(tmpRow("bh_jongbl") & "")
            ' ReDim Preserve grows the array one element per row, so the items keep the query's
            ' row order.
            ReDim Preserve strArr(j)
            strArr(j) = cTmp & " " & modWonmu.JongblNameSeek(cTmp)
            j += 1
        Next tmpRow

        DbTables.Dispose() : DbTables = Nothing

        ' With Editable set, users can type a value that is not in the list.
        cboJ.Editable = True
        cboJ.Items = strArr
        cboJ.ListWidth = 80
        cboJ.AutoSearch = False

        ' 콤보박스 추가
        sprChung.ActiveSheet.Cells(Row, sprChung.ActiveSheet.Columns("종별").Index).CellType = cboJ

    End Sub

    ''' <summary>
    ''' Any row with a non-blank 유형 gets the subject combo. It is built from the kt code table, not
    ''' from patient data.
    ''' </summary>
    Public Sub chungKwamokAdd(Row As Integer)

        Dim DbTables As DataTable = Nothing
        Dim SqlText As String = ""
        Dim j As Integer

        Dim cboK As ComboBoxCellType = New ComboBoxCellType
        Dim strArr() As String


        With sprChung.ActiveSheet
            If Trim(.GetText(Row, .Columns("유형").Index)) = "" Then Exit Sub
        End With


        Try
            ' The string range is exclusive, so "1600" and "1700" themselves are left out. MID
            ' takes characters 3–4 as the subject code, e.g. "1603" gives "03".
            SqlText = " SELECT MID(kt_code, 3, 2) AS kwamok, kt_myung FROM kt "
            SqlText += " WHERE kt_code > '1600' "
            SqlText += " AND kt_code < '1700' "
            SqlText += " ORDER BY kt_code ASC "
            DbTables = My_SELECT(myCon, SqlText, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlText, True)
            Exit Sub
        End Try

        If DbTables.Rows.Count = 0 Then
            DbTables.Dispose() : DbTables = Nothing
            Exit Sub
        End If

        ReDim strArr(0)

        j = 0

        For Each tmpRow As DataRow In DbTables.Rows
            ReDim Preserve strArr(j)
            ' The column is read as "Kwamok" although its alias is "kwamok". DataRow column lookup
            ' falls back to a case-insensitive match, so the name still resolves.
            strArr(j) = Trim(tmpRow("Kwamok") & "") & " " & Trim(tmpRow("kt_myung") & "")
            j += 1
        Next tmpRow

        DbTables.Dispose() : DbTables = Nothing

        ' The wider list (100 against 80 for 종별) leaves room for the subject names that follow
        ' each code.
        cboK.Editable = True
        cboK.Items = strArr
        cboK.ListWidth = 100
        cboK.AutoSearch = False

        ' 콤보박스 추가
        sprChung.ActiveSheet.Cells(Row, sprChung.ActiveSheet.Columns("과목").Index).CellType = cboK

    End Sub


#End Region

End Class
