' Builds the inpatient ward list for this form in two passes. listLoad reads the doctor, ward and
' discharge filters, disables the top panel and tabs, and hands off to the long, short or short-3
' list depending on the selected tab. listOfLong first writes one sheet row per bed valid on the
' date and records each row's bed code in BsRec. It then queries admissions, turns each row into
' an ibwonRecord through ibwonReadFromRs, and writes the patient into the row whose bed code
' matches. The active sheet, the progress bar Bar and the count label lblNum are shared by these
' steps.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports welvaVik.modWonmu

Partial Public Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Copies one admission row into an ibwonRecord; the `&amp; ""` pattern turns null columns into
    ''' empty strings before trimming. Bed and doctor come from the bed history column when it is
    ''' not blank. The query pads the bed code to 9 characters, so "001001202" followed by "03"
    ''' yields bsCode "001001202" and Jinchal "03". Otherwise they come from it_bscode and
    ''' it_jinchal. With nShort set, only the basic fields plus age and sex are filled.
    ''' </summary>
    Private Function ibwonReadFromRs(ByVal dRc As DataRow, ByVal Ymd As String, Optional ByVal nShort As Boolean = False) As ibwonRecord

        Dim myData As New ibwonRecord
        Dim myexp As String = "" '표시명칭

        With dRc
            Dim myVal = Function(sCol As String) As Object
                            Return .Item(sCol)
                        End Function

            myData.Ymd = Ymd

            myData.Chart = Trim(myVal("it_chart") & "")
            myData.Yuhyung = Trim(myVal("ch_yuhyung") & "")
            myData.Suname = Trim(myVal("it_suname") & "")
            ' The stored value is decrypted using its encoding type; Jumin and Ymd must both be
            ' set before NaiGaesan at 40 derives Age and Sex from them.
            myData.Jumin = DecryptValue(Trim(myVal("itjumin") & ""), Trim(myVal("it_enctype") & ""))
            myData.Ibymd = Trim(myVal("it_ibymd") & "")
            myData.Teymd = Trim(myVal("it_teymd") & "")
            Dim bsCodejinchal As String = myVal("bscodejinchal") & ""
            If Trim(bsCodejinchal) = "" Then
                myData.bsCode = Trim(myVal("it_bscode") & "")
                myData.Jinchal = Trim(myVal("it_jinchal") & "")
            Else
                myData.bsCode = Strings.Left(bsCodejinchal, 9)
                myData.Jinchal = Mid(bsCodejinchal, 10, 2)
            End If
            myData.Guardianname = Trim(myVal("it_guardianname") & "")
            myData.GuardianTel = Trim(myVal("it_guardiantel") & "")

            NaiGaesan(myData.Ymd, myData.Jumin, myData.Age, myData.Sex)
            ' The short path skips every later lookup: doctor name, operation data, HD, insured
            ' name, phones and insurer.
            If nShort Then Return myData

            myData.jinchalMyung = jinchalMyungSeek(myData.Jinchal, myData.Ymd, "")
            poReadFromChart(myData.Chart, myData.Ibymd, myData.opDate, myData.POD, myData.Remark, myData.Inymd, myData.Operation, myData.Bigo)
            myData.HD = HDGaesan(myData.Ibymd, myData.Ymd)

            ' PibonameSeek also fills myexp, which the insurer block below depends on.
            myData.Piboname = PibonameSeek(myData.Chart, myData.Yuhyung, myData.Ymd, myexp) '2021-08-02 형태 수정 [명칭]
            myData.Tel = TelSeek(myData.Chart, myData.hpTel)
            ' The insurer code and name are looked up only for type "07" when PibonameSeek
            ' returned a non-blank myexp. The name lookup prefixes the code with "09".
            If Trim(myData.Yuhyung) = "07" And Trim(myexp) <> "" Then   '산재의 경우
                myData.jaboKiho = jaboKihoSeek(myexp)
                myData.jaboName = brNameSeek("09" & myData.jaboKiho)
            End If
        End With

        Return myData
    End Function

    Public Sub listLoad()
        ' The first two characters of the doctor combo are the filter; a value of zero or less
        ' (including non-numeric text) clears it.
        Dim sJinchal As String = Strings.Left(cmbJinchal.Text, 2)
        If Val(sJinchal) <= 0 Then sJinchal = ""
        Dim nYmd As String = Format(Now, "yyyyMMdd")
        Dim subSql As String = ""

        ' The discharged-today switch only applies on tab 0; the other tabs always receive False.
        Dim isTe As Boolean = False
        Dim selectTabN As Integer = tabList.SelectedTabIndex
        If selectTabN = 0 Then
            isTe = TodayDischargeCheck.Checked
        End If

        Dim sCode As String = CStr(pelnodexModCommon.csCombo.SelectedValue(cmbDong, 0))
        spreadClear()

        ' With no ward selected, the station's wards become the filter when Station is positive,
        ' otherwise there is no filter. A selected ward becomes a single quoted value such as
        ' "'001'", used as the body of an SQL IN list.
        If sCode = "" Then
            If Val(Station) > 0 Then
                subSql = stationSeek(Station)
            End If

        Else
            subSql = $"'{sCode}'"

        End If
        Select Case selectTabN
            Case 0 '장기
                Dim BlankShow As Boolean = False
                If chkBlank.Checked = True Then
                    BlankShow = True
                End If
                ' Top panel and tabs stay disabled while the list loads, so filters and tabs
                ' cannot change mid-fill.
                pnlTop.Enabled = False
                tabList.Enabled = False
                listOfLong(nYmd, isTe, sJinchal, subSql)
                If BlankShow = True Then
                    blankRowHidden(True)
                End If

                tabList.Enabled = True
                pnlTop.Enabled = True

            Case 1 '간편
                pnlTop.Enabled = False
                tabList.Enabled = False
                listOfShort(nYmd, isTe, sJinchal, subSql)
                tabList.Enabled = True
                pnlTop.Enabled = True

            Case 2 '간편3
                ' The column combo is rebuilt each time. Index 4 selects "5 개", which matches the
                ' 5 passed to listOfShort3 below.
                tabCheck = 1
                cmbColumn.Items.Clear()
                cmbColumn.Items.Add("1 개")
                cmbColumn.Items.Add("2 개")
                cmbColumn.Items.Add("3 개")
                cmbColumn.Items.Add("4 개")
                cmbColumn.Items.Add("5 개")
                cmbColumn.Items.Add("6 개")
                cmbColumn.Items.Add("7 개")
                cmbColumn.Items.Add("0 전체")

                cmbColumn.SelectedIndex = 4
                cmbColumn.Enabled = True

                pnlTop.Enabled = False
                tabList.Enabled = False
                txt_s3Suname.Text = ""
                pnlS3_top.Enabled = False
                listOfShort3(nYmd, isTe, sJinchal, subSql, 5)
                pnlS3_top.Enabled = True

                tabList.Enabled = True
                pnlTop.Enabled = True

        End Select
    End Sub

    ''' <summary>
    ''' Resets the bar to zero with no text, then shows or hides it.
    ''' </summary>
    Private Sub BarShow(ByVal bool As Boolean)
        Bar.Value = 0
        Bar.Text = Nothing
        Bar.Visible = bool
    End Sub

    ''' <summary>
    ''' Pass one lays out bed rows; pass two fills patients into them. Row positions depend on
    ''' BsRec, which pass one builds.
    ''' </summary>
    Public Sub listOfLong(ByVal Ymd As String, ByVal teTrue As Boolean, Optional ByVal Jinchal As String = "", Optional ByVal subSql As String = "")
        lblNum.Text = ""
        Dim R As DataTable
        Dim BsRec() As BsList = Nothing
        ' BsRec is grown with ReDim Preserve so that BsRec(n) always describes sheet row n.
        ReDim Preserve BsRec(0)

        ' Rooms valid on Ymd satisfy bs_symd <= Ymd <= bs_eymd; because dates are yyyyMMdd
        ' strings, string order matches date order.
        Dim sql As String = " SELECT * FROM bs "
        sql &= " WHERE bs_symd <= '" & Ymd & "' "
        sql &= " AND bs_eymd >= '" & Ymd & "' "
        If subSql <> "" Then
            sql &= " AND bs_dong IN ( " & subSql & " ) "
        End If

        sql &= " ORDER BY bs_dong ASC, bs_sil ASC "

        R = My_SELECT(myCon, sql, WSREC.DBDir)

        ' With no rooms, the sheet stays empty after spreadClear and nothing else runs.
        If R.Rows.Count = 0 Then
            Msg("등록된 병실이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            R.Dispose()
            R = Nothing
            Exit Sub
        End If

        ' Starting at -1 makes the first bed land on row 0.
        Dim idx As Integer = -1
        Dim idxMax As Integer = 0
        Dim bs_dong As String, bs_sil As String
        Dim bed As Integer
        Dim i As Integer

        Dim buCode As String
        Dim nCode As String, sCode As String
        Dim spdSheet As SheetView
        With ResultSheet.ActiveSheet
            spdSheet = ResultSheet.ActiveSheet
            spdSheet.RowCount = 0

            Dim preColor As Color = Nothing

            For Each bsr As DataRow In R.Rows
                bs_dong = Trim(bsr("bs_dong") & "")
                bs_sil = Trim(bsr("bs_sil") & "")
                bed = Val(Trim(bsr("bs_bed") & ""))

                If bed > 0 Then
                    For i = 1 To bed
                        idx = idx + 1

                        ' Rows are added 100 at a time and trimmed back at 218.
                        If idx >= .RowCount Then
                            With spdSheet
                                .RowCount += 100
                            End With
                        End If
                        ' The bed code is 3-digit ward, 4-digit room and 2-digit bed, so ward 1,
                        ' room 12, bed 2 gives "001001202", shown as "001-0012-02". The visible
                        ' label uses the ward's base name in place of the ward digits.
                        nCode = Format(myVal(bs_dong), "000") & Format(myVal(bs_sil), "0000") & Format(myVal(CStr(i)), "00")
                        buCode = bsBaseNameSeek("0", bs_dong)
                        sCode = buCode & "-" & Format(myVal(bs_sil), "0000") & "-" & Format(myVal(CStr(i)), "00")

                        .Cells(idx, .Columns("병실").Index).Value = sCode
                        .Cells(idx, .Columns("병실코드").Index).Value = Format(myVal(nCode), "000-0000-00")
                        ' All beds of one room share preColor. The color flips only once per room
                        ' at 215, giving alternating room bands.
                        .Cells(idx, 0, idx, spdSheet.ColumnCount - 1).BackColor = preColor
                        ReDim Preserve BsRec(idx)
                        BsRec(idx).bsCode = Trim(nCode)
                        BsRec(idx).Row = idx
                        Select Case cmbAlign.SelectedItem
                            Case "상단"
                                .Rows(idx).VerticalAlignment = CellVerticalAlignment.Top
                            Case "가운데"
                                .Rows(idx).VerticalAlignment = CellVerticalAlignment.Center
                            Case "하단"
                                .Rows(idx).VerticalAlignment = CellVerticalAlignment.Bottom
                            Case Else
                                .Rows(idx).VerticalAlignment = CellVerticalAlignment.Center
                        End Select
                    Next
                    idxMax += bed
                End If
                preColor = If(preColor = Nothing, Color.FromArgb(219, 238, 253), Nothing)
            Next

            ' Drops the unused padding rows left by the 100-row growth.
            .RowCount = spdSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
        spdSheet = Nothing

        R.Dispose()
        R = Nothing

        Dim SilCount As Integer = 0 '이전 병실넘버와 실제 검색되는 입원환자의 병실넘버가 다른경우 1씩 증가되는 변수

        ' Selects one row per chart, with the latest bed history entry on or before Ymd attached
        ' as BscodeJinchal (9-character bed code plus doctor code).
        sql = " SELECT it_auto, it_chart, ch_saup, ch_yuhyung, it_suname, it_ibymd, it_teymd, it_bscode, it_jinchal, it_guardianname, it_guardiantel, it_enctype, " & Decryptsql("it_jumin", "itjumin")
        sql &= " ,(SELECT CONCAT(RPAD(bsh_bscode, 9, ' '), bsh_jinchal) FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd AND bsh_ymd <= '" & Ymd & "' ORDER BY bsh_ymd DESC LIMIT 1) BscodeJinchal"
        sql &= " FROM it, ich "
        sql &= " WHERE it_chart = ch_chart "
        sql &= " AND it_ibymd = ch_ibymd "
        sql &= " AND ch_jabo < '1' "
        ' With teTrue, only patients discharged on Ymd are listed. Otherwise, patients discharged
        ' before Ymd are excluded, and chkTeTodayLong decides whether those discharged on Ymd
        ' itself stay (>= instead of >).
        If teTrue Then
            sql &= " AND it_gubun = '2' "
            sql &= " AND it_teymd = '" & Ymd & "' "
        Else
            '20210114 퇴원 당일자 뜨도록 수정
            If chkTeTodayLong.Checked Then
                sql &= " AND (it_gubun <> '2' or (it_gubun = '2' AND it_teymd >= '" & Ymd & "'))"

            Else
                sql &= " AND (it_gubun <> '2' or (it_gubun = '2' AND it_teymd > '" & Ymd & "'))"
            End If

            sql &= " AND ch_startymd <= '" & Ymd & "' "
            sql &= " AND ( ch_endymd = '' OR ( ch_endymd >= '" & Ymd & "' )) "
        End If
        sql &= " GROUP BY it_chart "
        sql &= " HAVING 1=1 "
        ' These filters sit in HAVING because they use the BscodeJinchal alias. COALESCE falls
        ' back to the it_ columns when there is no history row: doctor is characters 10–11 and
        ' ward is the first 3 characters.
        If Jinchal <> "" Then
            sql &= " AND COALESCE(SUBSTRING(BscodeJinchal, 10, 2), TRIM(it_jinchal)) = '" & Jinchal & "' "
        End If
        If subSql <> "" Then
            sql &= " AND COALESCE(LEFT(BscodeJinchal, 3), LEFT(TRIM(it_bscode), 3)) IN ( " & subSql & " ) "
        End If
        ' Sorting by bed code makes patients sharing a bed consecutive. The preBscode check at 281
        ' writes only the first of each such run.
        sql &= " ORDER BY LEFT(BscodeJinchal, 9) ASC, it_chart ASC, it_ibymd DESC "
        R = My_SELECT(myCon, sql, WSREC.DBDir)
        ' With no patients, the bed layout stays, the bar is never shown and lblNum stays blank.
        If R.Rows.Count = 0 Then
            R.Dispose()
            R = Nothing
            Exit Sub
        End If

        Dim IbwonMax As Integer = R.Rows.Count
        Dim IbwonInx As Integer = 0
        Dim preBscode As String = ""

        Dim ibwonRec As ibwonRecord

        BarShow(True)

        Dim opText As New TextCellType With {.Multiline = True}
        ' OperationFind is given the sheet, all admission rows and the date. SetOperation is
        ' called per placed row before the operation cells are written.
        Dim myOp As New OperationFind(ResultSheet.ActiveSheet, R, Ymd)

        With ResultSheet.ActiveSheet
            For Each dRc As DataRow In R.Rows
                ibwonRec = ibwonReadFromRs(dRc, Ymd)
                ibwonRec.Saup = Trim(dRc("ch_saup") & "")
                ' -1 means the patient's bed has no row in BsRec; such records are skipped and do
                ' not advance the progress bar.
                idx = RowSeek(BsRec, ibwonRec.bsCode, False)
                If idx <> -1 Then
                    If Trim(preBscode) <> Trim(ibwonRec.bsCode) Then
                        SilCount = SilCount + 1
                        ' The whole record is kept in the Tag of the row's first cell.
                        .Cells(idx, 0).Tag = ibwonRec

                        .Cells(idx, .Columns("진찰").Index).Value = Trim(ibwonRec.Jinchal)
                        .Cells(idx, .Columns("의사").Index).Value = Trim(ibwonRec.jinchalMyung)
                        .Cells(idx, .Columns("수진자").Index).Value = Trim(ibwonRec.Suname)
                        .Cells(idx, .Columns("차트번호").Index).Value = Trim(ibwonRec.Chart)
                        .Cells(idx, .Columns("유형").Index).Value = YuhyungNameSeek(ibwonRec.Yuhyung)
                        .Cells(idx, .Columns("나이").Index).Value = Val(ibwonRec.Age)
                        .Cells(idx, .Columns("성").Index).Value = Trim(ibwonRec.Sex)
                        .Cells(idx, .Columns("입원일자").Index).Value = Format(myVal(ibwonRec.Ibymd), "0000-00-00")
                        .Cells(idx, .Columns("HD").Index).Value = ibwonRec.HD
                        If ibwonRec.HD = 0 Then
                            .Cells(idx, .Columns("HD").Index).ForeColor = Color.Red
                        End If

                        myOp.SetOperation(idx, ibwonRec)

                        .Cells(idx, .Columns("수술일자").Index).Text = ""
                        If ibwonRec.opDate <> "" Then
                            .Cells(idx, .Columns("수술일자").Index).Text = Format(myVal(ibwonRec.opDate), "0000-00-00")
                        End If
                        ' With an operation date, "#,##0" shows a zero POD as 0. Without one,
                        ' "#,###" leaves a zero POD blank.
                        .Cells(idx, .Columns("POD").Index).Value = Format(myVal(CStr(ibwonRec.POD)), If(Trim(ibwonRec.opDate) <> "", "#,##0", "#,###"))
                        If Trim(ibwonRec.opDate) <> "" And ibwonRec.POD = 0 Then
                            .Cells(idx, .Columns("POD").Index).ForeColor = Color.Red
                        End If
                        .Cells(idx, .Columns("Remark").Index).Value = ibwonRec.Remark

                        .Cells(idx, .Columns("수술명").Index).Value = ibwonRec.Operation
                        .Cells(idx, .Columns("수술명").Index).CellType = opText

                        ' Rows flagged as operation data show their operation fields in blue and
                        ' lock the operation name against editing.
                        If ibwonRec.isOperationData Then
                            .Cells(idx, .Columns("수술일자").Index).ForeColor = Color.Blue
                            .Cells(idx, .Columns("수술명").Index).ForeColor = Color.Blue
                            .Cells(idx, .Columns("POD").Index).ForeColor = Color.Blue
                            .Cells(idx, .Columns("수술명").Index).Locked = True
                        End If

                        .Cells(idx, .Columns("피보명").Index).Value = ibwonRec.Piboname
                        .Cells(idx, .Columns("전화번호").Index).Value = ibwonRec.Tel
                        .Cells(idx, .Columns("휴대전화").Index).Value = ibwonRec.hpTel

                        .Cells(idx, .Columns("보호자").Index).Value = ibwonRec.Guardianname
                        .Cells(idx, .Columns("보호자전화번호").Index).Value = ibwonRec.GuardianTel

                        .Cells(idx, .Columns("적용일자").Index).Value = Trim(ibwonRec.Inymd)

                        ' A blank remark is stored as a single space rather than an empty value.
                        Dim bigoString As String = If(Trim(ibwonRec.Bigo) = "", " ", ibwonRec.Bigo)
                        .Cells(idx, .Columns("비고").Index).Value = bigoString

                        Dim kwamok As String = ""
                        ' Called only for the subject code it writes into kwamok; the returned name
                        ' is not used.
                        jinchalMyungSeek(ibwonRec.Jinchal, Ymd, kwamok)
                        ' The it_auto row id, type and subject code go to jsSeek, which returns
                        ' the diagnosis code and fills diaName.
                        Dim myRowid As Integer = dRc.Item("it_auto")
                        Dim diaName As String = ""
                        Dim diaCode As String = jsSeek(myRowid, ibwonRec.Saup, ibwonRec.Chart, ibwonRec.Yuhyung, kwamok, diaName, "")

                        .Cells(idx, .Columns("상병코드").Index).Value = diaCode
                        .Cells(idx, .Columns("상병명칭").Index).Value = diaName

                        .Cells(idx, .Columns("과목").Index).Value = kwamok

                        .Cells(idx, .Columns("보험회사").Index).Value = (ibwonRec.jaboKiho & " " & ibwonRec.jaboName)

                        Select Case cmbAlign.SelectedItem
                            Case "상단"
                                .Rows(idx).VerticalAlignment = CellVerticalAlignment.Top
                            Case "가운데"
                                .Rows(idx).VerticalAlignment = CellVerticalAlignment.Center
                            Case "하단"
                                .Rows(idx).VerticalAlignment = CellVerticalAlignment.Bottom
                            Case Else
                                .Rows(idx).VerticalAlignment = CellVerticalAlignment.Center
                        End Select

                        preBscode = Trim(ibwonRec.bsCode)
                    End If

                    IbwonInx = IbwonInx + 1
                    ' Percent is truncated: 3 of 40 rows gives Int(7.5) = 7. Only placed records
                    ' count, so the bar may stop short of 100.
                    Bar.Value = Int(IbwonInx / IbwonMax * 100)

                End If
            Next

            ' Sizes the multiline operation name column to its widest content after all rows are
            ' filled.
            .Columns(.Columns("수술명").Index).Width = .GetPreferredColumnWidth(.Columns("수술명").Index)
        End With

        R.Dispose()
        R = Nothing

        BarShow(False)

        ' The discharge view shows the count of patients written. The normal view shows patients
        ' placed over total beds laid out (idxMax).
        If teTrue Then
            lblNum.Text = "* 당일 퇴원환자수 : " & SilCount & " 명"
        Else
            lblNum.Text = "* 재원환자수 : " & SilCount & " / " & idxMax
        End If
    End Sub
End Class
