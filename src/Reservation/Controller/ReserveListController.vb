' Drives a day's reservation list form. It reads the yk table, left-joined to wj, for one date and
' lays the bookings into a spreadsheet by fixed time slots. From that sheet it also cancels,
' re-books, edits reason text and prints. Callers set the shared g_ fields through SetVariables
' before SetTitle or ListLoad, because both read them. ListLoad writes the columns and Tags (Auto,
' 차트번호, 진료실, 처리, 구분, 예약분류) that the cancel, change, new-booking and context-menu methods later
' read back from the active row. A single hidden rich text box rescales reason RTF to the chosen
' font size and is released by Dispose.
Imports pelnodexCalculateStructure.YeyakCalculate
Imports pelnodexModCommon
Imports pelnodexModCommon.BhData
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.DoctorData
Imports pelnodexModCommon.DoctorData.Find
Imports pelnodexModCommon.ExamYk
Imports pelnodexModCommon.ExamYk.FindNaewon
Imports pelnodexModCommon.SilData
Imports pelnodexModCommon.YkData
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports welvaVik.modWonmu
Imports DevComponents.DotNetBar
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports pelnodexRefInterface.Interfaces

Namespace Reservation.Controller
Friend Class ReserveListController
    ''' <summary>
    ''' Created in the constructor and bound to the same form, so loading and saving persisted
    ''' settings acts directly on that form's controls.
    ''' </summary>
    Private _Setting As MySetting

    ''' <summary>
    ''' Field for Setting
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Setting As MySetting
        Get
            Return _Setting
        End Get
    End Property

    ''' <summary>
    ''' Booking record whose Chart, Yuhyung, Suname, Jumin, Jinchal and ykTime feed ShowYeyakForm.
    ''' ShowYeyakFormWithSpreadCombo and the row-header context menu overwrite ykTime before a
    ''' booking is checked or opened.
    ''' </summary>
    Friend g_ykR As ModReserve.YkRecord

    Friend g_ykUsrR As clsVarSetup.userRecord
    ''' <summary>
    ''' Reservation date as a yyyyMMdd string. It is compared as text against today's date and is
    ''' also used as the query key in ListLoad.
    ''' </summary>
    Friend g_ymd As String
    Friend g_gubun As String
    Friend g_jinchal As String
    ''' <summary>
    ''' When non-empty, it turns on the gubun filter through GetGubun, is prefixed to the title, and
    ''' hides the 예약분류 column unless g_showBunryu is set.
    ''' </summary>
    Friend g_bunryu As String
    Friend g_showBunryu As Boolean
    Friend g_pJinchal As String
    ''' <summary>
    ''' g_sTime and g_eTime bound the time slots that ListLoad generates, and g_eTime is inclusive.
    ''' </summary>
    Friend g_sTime As Date
    Friend g_eTime As Date
    ''' <summary>
    ''' When set, the 예약분류 combo offers only the current g_gubun code.
    ''' </summary>
    Friend g_endoYk As Boolean

    ''' <summary>
    ''' Returns the gubun filter only while a bunryu is set. Otherwise it returns "", which makes
    ''' ListLoad skip the yk_gubun condition and list every category.
    ''' </summary>
    Public ReadOnly Property GetGubun As String
        Get
            If g_bunryu = "" Then
                Return ""
            Else
                Return g_gubun
            End If
        End Get
    End Property

    ReadOnly view As FrmReserveList

    ''' <summary>
    ''' The form is kept so that every method reads and writes the same sheet, labels and menu
    ''' items.
    ''' </summary>
    Sub New(view As FrmReserveList)
        Me.view = view
        _Setting = New MySetting(view)
    End Sub

    ''' <summary>
    ''' Every parameter is optional and each call overwrites all the fields. A Boolean left as
    ''' Nothing becomes False, and a Date left as Nothing becomes Date.MinValue, so callers must
    ''' pass sTime and eTime for ListLoad to produce slots.
    ''' </summary>
    Sub SetVariables(
        Optional ykR As ModReserve.YkRecord = Nothing, 
        Optional ykUsrR As clsVarSetup.userRecord = Nothing, 
        Optional ymd As String = "", Optional gubun As String = "", 
        Optional jinchal As String = "", Optional bunryu As String = "" ,
        Optional showBunryu As Boolean = Nothing,
        Optional pJinchal As String = "",
        Optional sTime As Date = Nothing, Optional eTime As Date = Nothing,
        Optional endoYk As Boolean = Nothing
    )
        g_ykR = ykR
        g_ykUsrR = ykUsrR
        g_ymd = ymd
        g_gubun = gubun
        g_jinchal = jinchal
        g_bunryu = bunryu
        g_showBunryu = showBunryu
        g_pJinchal = pJinchal
        g_sTime = sTime
        g_eTime = eTime
        g_endoYk = endoYk
    End Sub


    ''' <summary>
    ''' 타이틀
    ''' </summary>
    ''' <remarks></remarks>
    Sub SetTitle()
        ' The bunryu prefix goes in front of the existing caption text, and then the formatted
        ' date goes at the end.
        If g_bunryu <> "" Then view.pnlTitle.Text = " " & g_bunryu & "  " & view.pnlTitle.Text
        ' myVal turns the yyyyMMdd text into a number, and the numeric mask splits its eight
        ' digits into four, two and two, each followed by its Korean unit.
        view.pnlTitle.Text &= "( " & Format(myVal(g_ymd), "0000년 00월 00일") & " )"
    End Sub

    ''' <summary>
    ''' 예약 취소
    ''' </summary>
    ''' <param name="ykAuto"></param>
    Shared Sub DeleteYk(ByVal ykAuto As Long, userId As String)
        ' Cancelling is a soft update. The row stays in yk with yk_dc = '1', the cancelling user
        ' and a timestamp, which is why ListLoad can still show cancelled rows with a strikeout.
        Dim strSql As String = String.Format(" UPDATE yk SET 
                           yk_canceluser = '{0}', 
                           yk_dc = '1', 
                           yk_canceldate = DATE_FORMAT(Now(),'%Y%m%d%H%i%s'), 
                           yk_cancelcert = '' 
                           WHERE yk_auto = {1} ", SqlStr(userId), ykAuto)
        My_EXECUTE(myCon, strSql, WSREC.DBDir)

        ' The cancellation is logged against the same yk_auto condition right after the update.
        CsLog.Save(WSREC.DBDir, "yk", SaveLogKind.취소, userId, String.Format("AND yk_auto = {0}", ykAuto))

        ' The record is reread after the update so the follow-up cleanup can branch on its gubun,
        ' chart, date and etc fields.
        Dim ykInfo As YkModel = YkData.GetModel("*", String.Format("AND yk_auto = {0}", ykAuto))

        Select Case ykInfo.gubun
            Case "2" '신규 환자
                Dim emrSignAuto As Double = Val(ykInfo.etc1)
                ' etc1 holds a record id only for this gubun. A value of zero or non-numeric text
                ' means there is no record to delete.
                If emrSignAuto > 0 Then        '진료기록지
                    With DllRef("cspEMRJiwon.dll", "OpController")
                        .Delete(userId, , emrSignAuto)
                    End With
                End If
            Case "3" '내시경예약
                ' Only endo rows for this chart and this booking whose endo_check is still '0' are
                ' removed. Rows with any other check value are kept.
                strSql = " DELETE  FROM   endo   WHERE   endo_chart = '" & SqlStr(ykInfo.chart) & "'  "
                strSql &= "  AND  endo_ykauto = " & ykAuto
                strSql &= "  AND  endo_check =  '0'  "
                My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End Select

        '검진
        If BaseListR.검진실.검진사용 Then
            Dim iRepo As IExamYkRepository = Ref.ChsMain.ExamYkRepository

            ' Deletion through the exam repository runs only if an entry exists for this booking
            ' id and date.
            If iRepo.IsExist(ykAuto, ykInfo.ykymd) Then
                iRepo.Delete(ykAuto, ykInfo.ykymd)
            End If
        End If

        '예약상태(취소/완료) 전송.2018-02-12----------->
        If ykInfo.etc6 = "1" Then
            ' When etc6 is "1", the status change is also sent through a broker component loaded
            ' from a DLL. The workstation flag picks which of its two calls carries the etc9 key.
            Dim qQ As Object = DllReflection("cspGDbroker.dll", "clsGDbroker")
            If WSREC.DdocdocUsePC = "Y" Then
                qQ.YeyakCancelRequest(ykInfo.etc9, False)
            Else
                qQ.Goodoc_DataInput(210, ykInfo.etc9, "", "", "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' 새로 예약
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly Property IsPossibleReservation As Boolean
        Get
            ' Both sides are fixed-width yyyyMMdd strings, so plain string comparison orders them
            ' the same way as calendar dates.
            If g_ymd < Format(Date.Now, "yyyyMMdd") Then
                Msg("과거 날짜에는 예약을 잡을 수 없습니다!")
                Return False
            End If
            ' Once the date passes, the decision goes to modWonmu with the current gubun, reason
            ' code and time, so g_gubun and g_ykR.ykTime must be set first.
            Return modWonmu.IsPossibleReservation(g_gubun, g_ykR.SayuCode, g_ykR.ykTime)
        End Get
    End Property

    ''' <summary>
    ''' Opens a booking form from the g_ykR record at g_ymd, then reloads the sheet with the current
    ''' filter.
    ''' </summary>
    Sub ShowYeyakForm()
        If IsPossibleReservation = False Then Exit Sub

        With New clsWonmu
            .YeyakInsert(WSREC, WKSREC, myCon, g_ykR.Chart, g_ykR.Yuhyung, g_ymd, g_ykR.Suname, g_ykR.Jumin, g_ykR.Jinchal, g_gubun, g_ykR.ykTime, g_ykUsrR, tappPath:=BasePath)
        End With
        ListLoad(GetGubun)
    End Sub

    ''' <summary>
    ''' Re-books the patient on the active row. Chart, name, room and reason are copied from the
    ''' row's cells, and the saved RTF is read back from yk by Auto.
    ''' </summary>
    Sub showNewYeyakForm()
        If IsPossibleReservation = False Then Exit Sub

        Dim wonmu As New clsWonmu
        With view.sprList.Sheets(0)
            Dim curRow As Integer = .ActiveRowIndex
            Dim chart As String = CellX(view.sprList.Sheets(0), curRow, "차트번호").Value
            Dim jumin As String = JuminSeek(chart)

            Dim jinchal As String = CellX(view.sprList.Sheets(0), curRow, "진료실").Value
            Dim yuhyung As String = CellX(view.sprList.Sheets(0), curRow, "차트번호").Tag
            Dim suname As String = CellX(view.sprList.Sheets(0), curRow, "이름").Value
            Dim auto As String = CellX(view.sprList.Sheets(0), curRow, "Auto").Value
            Dim ykDate As String
            Dim ykTime As String
            ' An empty chart cell means a free slot. In that case the time comes from the row
            ' header label ("09:30" becomes "0930") rather than the 시간 cell.
            If chart = "" Then
                ykDate = g_ymd
                ykTime = Replace(.RowHeader.Rows(.ActiveRowIndex).Label, ":", "")
            Else
                ykTime = Replace(CellX(view.sprList.Sheets(0), curRow, "시간").Value, ":", "")
                ykDate = g_ymd
            End If

            ' ListLoad stores the room code in the 진료실 Tag, so it goes into the same argument slot
            ' that ShowYeyakForm fills with Jinchal. The 예약분류 value is the combo's code and fills
            ' the gubun slot.
            Dim gubun As String = CellX(view.sprList.Sheets(0), curRow, "진료실").Tag
            Dim sayuGubun As String = CellX(view.sprList.Sheets(0), curRow, "예약분류").Value
            Dim sayu As String = CellX(view.sprList.Sheets(0), curRow, "사유상세").Value
            Dim yAuto As Integer = CellX(view.sprList.Sheets(0), curRow, "Auto").Value
            Dim rtf As String = GetRtf(yAuto)

            ' ListLoad keeps yuhyung in the 차트번호 Tag. When that Tag is blank, the value is taken
            ' from the patient's latest visit record on or before the booking date.
            If Trim(yuhyung) = "" Then
                Dim bR As BhModel = GetModel_LastYmd(chart, ykDate)
                yuhyung = bR.yuhyung
            End If

            wonmu.YeyakInsert(WSREC, WKSREC, myCon, chart, yuhyung, ykDate, suname, jumin, gubun, sayuGubun, ykTime, g_ykUsrR, tappPath:=BasePath, SayuText:=sayu, sayuRtf:=rtf, reReserve:=True)
            ListLoad(GetGubun)
        End With
    End Sub

    ''' <summary>
    ''' Returns yk_rtf for one booking, or "" when no row matches. Appending "" turns a DBNull
    ''' column into an empty string.
    ''' </summary>
    Function GetRtf(pAuto As Integer) As String
        Dim strSql As String = String.Format("
  SELECT yk_rtf FROM yk where yk_auto = {0}", pAuto)
        Dim dt As DataTable = My_SELECT(myCon, strSql, WSREC.DBDir)
        If dt.Rows.Count <> 0 Then Return dt.Rows(0)("yk_rtf") & "" Else Return ""
    End Function

    ''' <summary>
    ''' Handles a booking started from a filled cell. The slot time and category are copied into the
    ''' shared state because IsPossibleReservation reads them from there.
    ''' </summary>
    Sub ShowYeyakFormWithSpreadCombo()
        With view.sprList.Sheets(0)
            Dim curRow As Integer = .ActiveRowIndex
            Dim curCol As Integer = .ActiveColumnIndex
            If Trim(.Cells(curRow, curCol).Value) = "" Then Exit Sub
            ' The seconds are padded onto the header time, so "09:30" becomes "093000".
            Dim ykTime As String = Replace(.RowHeader.Cells(curRow, .Columns("시간").Index).Value, ":", "") & "00"
            Dim gubun As String = .Cells(curRow, .Columns("예약분류").Index).Value

            g_ykR.ykTime = ykTime
            g_gubun = gubun

            If IsPossibleReservation = False Then Exit Sub

            If Msg("예약하시겠습니까?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The active cell is set again after the Yes/No dialog before ShowYeyakForm runs.
                .SetActiveCell(curRow, curCol)
                ShowYeyakForm()
            End If
        End With
    End Sub


    ''' <summary>
    ''' 출력
    ''' </summary>
    ''' <remarks></remarks>
    Sub Print(Optional LengthPrint As Boolean = False)
        ' These strings are FarPoint print header codes for font name, size and bold, italic and
        ' underline flags. Below, /c, /l and /r place text center, left and right, /n breaks a
        ' line and /p inserts the page number.
        Dim fstyleTitle As String = "/fn""돋움""/fz""18""/fb1/fi0/fu1/fk0/fs1"
        Dim fstyleContent As String = "/fn""돋움""/fz""10""/fb0/fi0/fu0/fk0/fs2"
        Dim titleHeader As String = String.Format("/f1/c{0}{1}/n /n",
                                          fstyleTitle,
                                          view.pnlTitle.Text
        )

        Dim spread As New FpSpread() With {
            .Font = view.sprList.Font
        }

        ' Printing works on a clone inside a throwaway FpSpread, so the column type change and
        ' print settings never touch the on-screen sheet.
        Dim es = view.sprList.Sheets(0).Clone()

        spread.Sheets.Add(es)
        ' The 사유상세 texts are captured before the column becomes a plain multiline text cell and
        ' are written back afterwards. This way the RTF content prints as wrapped plain text.
        Dim s As New VoidCallback(Sub()
                                      Dim texts As New List(Of String)
                                      For n = 0 To es.RowCount - 1
                                          texts.Add(CellX(es, n, "사유상세").Text)
                                      Next
                                      Dim col As Column = es.Columns("사유상세")
                                      col.CellType = New CellType.TextCellType() With {
                                          .Multiline = True,
                                          .ReadOnly = True,
                                          .WordWrap = True
                                      }
                                      For n = 0 To es.RowCount - 1
                                          CellX(es, n, "사유상세").Value = texts(n)
                                      Next
                                  End Sub)
        With es
            Dim rule As New SmartPrintRulesCollection()
            ' The scale rule lets smart print shrink from 100% down to 30% in 1% steps to fit one
            ' page wide. The page count in height is left effectively open at 1000.
            Dim r1 As New ScaleRule(ResetOption.Current, 1.0F, 0.3F, 0.01F)
            rule.Add(r1)
            .PrintInfo = New PrintInfo() With {
                .Header = titleHeader & "/l" & fstyleContent & "출력일자 " & Format(DateTime.Now, "yyyy-MM-dd") & "/r" & fstyleContent & "#Page :/p/n ",
                .UseMax = False,
                .SmartPrintRules = rule,
                .SmartPrintPagesWide = 1,
                .SmartPrintPagesTall = 1000,
                .Centering = Centering.Horizontal,
                .UseSmartPrint = True,
                .Margin = New PrintMargin(20, 30, 20, 30, 0, 0)
            }
            If LengthPrint Then
                es.PrintInfo.Orientation = PrintOrientation.Portrait
            Else
                es.PrintInfo.Orientation = PrintOrientation.Landscape
            End If
            s.Invoke()
            ' Smart print rules, orientation and the converted column are all in place before this
            ' call. The clone and the temporary spread are disposed only afterwards.
            spread.SafePrint(spread, 0)

            es.Dispose()
        End With

        spread.Dispose()

    End Sub

    ''' <summary>
    ''' Set Spread 폰트
    ''' </summary>
    ''' <remarks></remarks>
    Sub SetSpreadFontSize()
        ' Only the control font changes here. RTF reason cells keep their own size until
        ' SetFontSizeInSheetView rewrites them.
        view.sprList.Font = New Font("돋움", view.iiFontSize.Value)
    End Sub

    Sub SetVisibleCancelPatientControls()
        ' The three cancel-count labels follow the checkbox, which also decides in ListLoad
        ' whether cancelled rows are queried.
        view.lblCancelText.Visible = view.chkCancelVisible.Checked
        view.lblCancel.Visible = view.chkCancelVisible.Checked
        view.lblCancelText2.Visible = view.chkCancelVisible.Checked
    End Sub

    ''' <summary>
    ''' 예약 사유/내용 수정
    ''' </summary>
    ''' <remarks></remarks>
    Sub UpdateYeyakSayu()
        With view.sprList.Sheets(0)
            Dim pRow As Integer = .ActiveRowIndex
            Dim pCol As Integer = .ActiveColumnIndex
            ' Runs only when the active cell is in the 사유상세 column and the row carries a non-zero
            ' Auto. Empty slot rows therefore write nothing.
            If pCol <> .Columns("사유상세").Index Then Exit Sub
            Dim auto As Integer = Val(CellX(view.sprList.Sheets(0), pRow, "Auto").Value)
            If auto <> 0 Then
                Dim sayu As String = CellX(view.sprList.Sheets(0), pRow, "사유상세").Text
                ' The cell's Text goes to yk_sayu as plain text, and its Value, the RTF, goes to
                ' yk_rtf, keeping both forms in step.
                Dim sayuR As Object = CellX(view.sprList.Sheets(0), pRow, "사유상세").Value
                Dim strSql As String = String.Format("
  UPDATE yk SET
     yk_sayu = '{0}'
   , yk_rtf = '{1}'
   WHERE yk_auto = {2}", SqlStr(sayu), SqlStr(sayuR), auto)
                My_EXECUTE(myCon, strSql, WSREC.DBDir)
            End If
        End With
    End Sub

    ''' <summary>
    ''' 예약 분류
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetSpreadComboCellTypeOf예약분류() As CellType.ComboBoxCellType
        ' Builds the category combo from enabled labbase rows with index 'S', sorted by code.
        ' Names are shown, and codes are kept as item data.
        Dim cbo As New CellType.ComboBoxCellType
        Dim dArr As New List(Of String)
        Dim dArrCode As New List(Of String)
        Dim strSql As String = "
  SELECT lb_code, lb_myung FROM labbase 
  WHERE lb_index = 'S' 
  AND lb_enable = '0' "

        ' With the endo flag on, the list is narrowed to the single code in g_gubun.
        If g_endoYk Then
            strSql &= String.Format("
  AND lb_code = '{0}' ", SqlStr(g_gubun))
        End If

        strSql &= "
  ORDER BY lb_code "


        Dim dt As DataTable = My_SELECT(myCon, strSql, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                dArr.Add(Trim(dr("lb_myung")))
                dArrCode.Add(Trim(dr("lb_code")))
            Next

            cbo.Items = dArr.ToArray
            cbo.ItemData = dArrCode.ToArray
            ' With ItemData as the editor value, the cell holds the code. That is why ListLoad
            ' writes ykR.gubun into this column and other methods read a code back out.
            cbo.EditorValue = CellType.EditorValue.ItemData
        End If

        dt.Dispose()

        Return cbo
    End Function

    ''' <summary>
    ''' 예약목록 출력
    ''' </summary>
    ''' <param name="Code">The code.</param>
    ''' <remarks></remarks>
    Sub ListLoad(ByVal Code As String)
        ' sIdx and eIdx delimit the booking rows not yet placed. eIdx stays -1 when the query
        ' returns nothing, so the inner loop never runs.
        Dim sIdx As Integer = 0
        Dim eIdx As Integer = -1
        Dim t3Dt As DataTable = Nothing
        Dim strSql As String
        Dim jinchal As String
        Dim allCnt As Integer
        Dim comCnt As Integer
        Dim dCnt As Integer
        Dim yktermR = YkTermRead()      '예약 현황 시간 간격
        ' Loads the category name table once. It is looked up per row further down to fill 사유분류.
        ModReserve.YkGubunMyungSeek(t3Dt)

        strSql = "
  SELECT yk_yktime, yk_dymd, yk_check, yk_dc, yk_auto, yk_gubun, yk_chart, yk_suname, yk_jinchal, yk_sayu, yk_rtf, yk_sayucode, yk_yuhyung,   
  yk_chojin, yk_hptel, wj_hptel, wj_sex, wj_birthday
  FROM yk as ykTable
  LEFT JOIN wj as wjTable ON wj_chart = yk_chart
  WHERE yk_ykymd = '" & SqlStr(g_ymd) & "' "

        If Code <> "" Then
            strSql &= String.Format("
  AND yk_gubun = '{0}' ", SqlStr(Code))
        End If

        ' A set g_pJinchal takes priority over g_jinchal. If both are empty, no room condition is
        ' added.
        If g_pJinchal <> "" Or g_jinchal <> "" Then
            If g_pJinchal <> "" Then
                jinchal = g_pJinchal
            Else
                jinchal = g_jinchal
            End If
            If jinchal <> "" Then
                strSql &= String.Format("
  AND yk_jinchal = '{0}' ", SqlStr(jinchal))
            End If
        End If

        ' Cancelled bookings, where yk_dc = '1', are excluded unless the cancel checkbox is
        ' ticked.
        If view.chkCancelVisible.Checked = False Then
            strSql &= " 
  AND yk_dc <> '1' "
        End If

        ' Slot placement below depends on this ascending time order.
        strSql &= "
  ORDER BY  yk_yktime, yk_jinchal "

        Dim t1Dt As DataTable = My_SELECT(myCon, strSql, WSREC.DBDir)

        If t1Dt.Rows.Count > 0 Then eIdx = t1Dt.Rows.Count - 1

        Dim tmpIdx As Integer = Nothing
        Dim cbo예약분류 As CellType.ComboBoxCellType = GetSpreadComboCellTypeOf예약분류()

        Dim doctor = New DoctorData.Find
        doctor.SetData()

        Dim rc = New ReservationCheck(GetGubun)

        With view.sprList.Sheets(0)
            ' The rows are cleared and then over-allocated so slots can be written by index.
            ' RowCount is trimmed to the rows actually used at the end.
            .RowCount = 0
            .RowCount = 9999

            If g_bunryu <> "" And g_showBunryu = False Then
                .Columns(.Columns("예약분류").Index).Visible = False
                .Columns(.Columns("사유상세").Index).Width = 450
            Else
                .Columns(.Columns("처리").Index).Visible = False
                .Columns(.Columns("사유상세").Index).Width = 285
            End If
            .Columns(.Columns("Auto").Index, .ColumnCount - 1).Visible = False

            .Columns(.Columns("예약분류").Index).CellType = cbo예약분류
            Dim ykTime As Date = g_sTime

            ' Each pass is one slot of yktermR minutes. With a 09:00 start and a 30-minute term,
            ' the first slot takes bookings timed from 09:00 up to but not including 09:30.
            While ykTime <= g_eTime
                .RowHeader.Cells(tmpIdx, 0).Value = Format(ykTime, "HH:mm")

                ' Slots that ReservationCheck disallows are greyed and locked. The context menu
                ' later checks this exact grey colour to refuse header bookings.
                If rc.Enable(Format(ykTime, "HHmm")) = False Then
                    .Rows(tmpIdx).BackColor = Color.FromArgb(226, 226, 226)
                    .Rows(tmpIdx).Locked = True
                End If

                Dim addRowCount As Integer = 0

                ' The loop bounds are fixed when it starts. sIdx grows by one per placed booking,
                ' so the next slot starts scanning after the rows already placed.
                For n = sIdx To eIdx
                    Dim tR As DataRow = t1Dt.Rows(n)
                    Dim ykR As New YkModel(tR)
                    Dim wjR As New WjModel(tR)
                    ' Stored times like "0930" are turned into "09:30" so they can be compared as
                    ' Date values against the slot start and end.
                    ykR.yktime = String.Format("{0}:{1}", Mid(ykR.yktime, 1, 2), Mid(ykR.yktime, 3, 2))
                    If CDate(ykTime) <= CDate(ykR.yktime) Then
                        If CDate(ykTime.AddMinutes(yktermR)) > CDate(ykR.yktime) Then
                            ' When yk_chojin is not "1", the phone number comes from the joined wj
                            ' row instead of the booking.
                            If ykR.chojin <> "1" Then
                                ykR.hpTel = wjR.hptel
                            End If

                            ' Only up to the first three characters of the age text are kept, and
                            ' Val reads the leading number from them.
                            Dim ag As Integer = Val(Left(AgeCalculate(g_ymd, wjR.birthday), 3))

                            CellX(view.sprList.Sheets(0), tmpIdx, "시간").Value = ykR.yktime
                            ' Cancelled rows are struck through and counted separately.
                            ' Non-cancelled rows are marked by yk_check, and only the completed
                            ' ones count toward comComplete.
                            If ykR.dc = "1" Then
                                CellX(view.sprList.Sheets(0), tmpIdx, "구분").Value = "취소"
                                .Rows(tmpIdx).Font = New Font("돋움", view.iiFontSize.Value, FontStyle.Strikeout)
                                dCnt += 1
                            Else
                                If ykR.check = "0" Then
                                    CellX(view.sprList.Sheets(0), tmpIdx, "구분").Value = "내원 전"
                                Else
                                    CellX(view.sprList.Sheets(0), tmpIdx, "구분").Value = "내원완료"
                                    comCnt += 1
                                End If
                            End If

                            ' A JupsuCheck result of "1" puts an image cell in 처리. CancelYk tests
                            ' for that image type to warn that the booking is already processed.
                            If ModReserve.JupsuCheck(ykR.chart, g_ymd, ykR.jinchal) = "1" Then
                                Dim imgType As New CellType.ImageCellType
                                CellX(view.sprList.Sheets(0), tmpIdx, "처리").CellType = imgType
                                CellX(view.sprList.Sheets(0), tmpIdx, "처리").Value = My.Resources.검사완료1
                            End If
                            CellX(view.sprList.Sheets(0), tmpIdx, "예약분류").Value = ykR.gubun
                            CellX(view.sprList.Sheets(0), tmpIdx, "차트번호").Value = ykR.chart
                            CellX(view.sprList.Sheets(0), tmpIdx, "차트번호").Tag = ykR.yuhyung
                            CellX(view.sprList.Sheets(0), tmpIdx, "이름").Value = ykR.suname


                            ' Numeric numbers are hyphenated by length. "0123456789" becomes
                            ' "012-345-6789", while any other length such as "01234567890" becomes
                            ' "012-3456-7890". Non-numeric text is shown as stored.
                            If IsNumeric(ykR.hpTel) Then
                                If Len(ykR.hpTel) = 10 Then
                                    CellX(view.sprList.Sheets(0), tmpIdx, "핸드폰번호").Value = Left(ykR.hpTel, 3) & "-" & Mid(ykR.hpTel, 4, 3) & "-" & Mid(ykR.hpTel, 7)
                                Else
                                    CellX(view.sprList.Sheets(0), tmpIdx, "핸드폰번호").Value = Left(ykR.hpTel, 3) & "-" & Mid(ykR.hpTel, 4, 4) & "-" & Mid(ykR.hpTel, 8)
                                End If
                            Else
                                CellX(view.sprList.Sheets(0), tmpIdx, "핸드폰번호").Value = ykR.hpTel
                            End If

                            CellX(view.sprList.Sheets(0), tmpIdx, "성나이").Value = wjR.sex & "/" & ag

                            CellX(view.sprList.Sheets(0), tmpIdx, "생년월일").Value = sFormat(wjR.birthday, "0000-00-00")

                            ' The room cell shows the doctor's name for that date, and the Tag
                            ' keeps the raw room code for re-booking.
                            CellX(view.sprList.Sheets(0), tmpIdx, "진료실").Value = doctor.GetDoctorModel(ykR.jinchal, g_ymd).myung
                            CellX(view.sprList.Sheets(0), tmpIdx, "진료실").Tag = ykR.jinchal
                            If ykR.gubun <> "" Then
                                CellX(view.sprList.Sheets(0), tmpIdx, "사유분류").Value = ModReserve.YkGubunMyungSeek(t3Dt, ykR.gubun, ykR.sayucode)
                            End If
                            CellX(view.sprList.Sheets(0), tmpIdx, "사유상세").Value = GetRtfTextConvertSize(ykR.sayu, ykR.rtf)
                            CellX(view.sprList.Sheets(0), tmpIdx, "예약한날짜").Value = sFormat(ykR.dymd, "0000-00-00")
                            CellX(view.sprList.Sheets(0), tmpIdx, "Auto").Value = ykR.auto

                            ' Rows with reason text are given 10% more than their preferred height
                            ' so wrapped reason text fits.
                            If ykR.sayu <> "" Then .SetRowHeight(tmpIdx, .GetPreferredRowHeight(tmpIdx) * 1.1)

                            ' allCnt counts only placed rows that have a chart number.
                            If ykR.chart <> "" Then allCnt += 1
                            tmpIdx += 1
                            addRowCount += 1
                            sIdx += 1
                        End If
                    End If
                Next

                ' Two or more bookings in one slot share a single merged row header cell showing
                ' the slot time.
                If addRowCount >= 2 Then
                    .AddRowHeaderSpanCell(tmpIdx - addRowCount, 0, addRowCount, 1)
                End If

                If addRowCount > 0 Then
                    ' The row just above the slot's group and the group's last row get a border,
                    ' so each slot is visibly separated.
                    If tmpIdx - addRowCount > 0 Then
                        .Cells(tmpIdx - 1 - addRowCount, 0, tmpIdx - 1 - addRowCount, .ColumnCount - 1).Border = New ComplexBorder(Nothing, Nothing, New ComplexBorderSide(Color.LightGray, 1), New ComplexBorderSide(Color.Black, 1))
                    End If
                    If tmpIdx > 0 Then
                        .Cells(tmpIdx - 1, 0, tmpIdx - 1, .ColumnCount - 1).Border = New ComplexBorder(Nothing, Nothing, New ComplexBorderSide(Color.LightGray, 1), New ComplexBorderSide(Color.Black, 1))
                    End If
                Else
                    ' An empty slot still takes one blank row carrying only its header time. That
                    ' row is what a right-click on the header uses to start a booking.
                    tmpIdx += 1
                End If

                ykTime = ykTime.AddMinutes(yktermR)
                ' The loop stops once a slot lands on 00:00, so it never carries on into the next
                ' day.
                If Format(ykTime, "HHmm") = "0000" Then Exit While
            End While

            .RowCount = tmpIdx
        End With
        view.lblAll.Text = allCnt
        view.lblComplete.Text = comCnt
        view.lblCancel.Text = dCnt
        t3Dt = Nothing
    End Sub

    ''' <summary>
    ''' 윈폼 폰트 변경시 SpreadList 폰트 크기도 변경
    ''' </summary>
    Sub SetFontSizeInSheetView()
        With view.sprList.Sheets(0)
            ' Rewrites every reason cell at the current font size. The cell Text is passed as the
            ' fallback if the stored RTF cannot be parsed.
            For n = 0 To .RowCount - 1
                Dim cell = CellX(view.sprList.Sheets(0), n, "사유상세")
                cell.Value = GetRtfTextConvertSize(cell.Text, cell.Value)
            Next
        End With
    End Sub

    ''' <summary>
    ''' 예약 화면 시간간격을 읽어온다 default 30
    ''' </summary>
    ''' <returns>System.Int32.</returns>
    Private Function YkTermRead() As Integer
        ' An empty setting gives a 30-minute interval. Any other value must parse as an integer.
        If BaseListR.접수실.예약현황시간간격 = "" Then
            YkTermRead = 30
        Else
            YkTermRead = CInt(BaseListR.접수실.예약현황시간간격)
        End If
    End Function

    ''' <summary>
    ''' Cancels the yk.
    ''' </summary>
    ''' <returns>System.Boolean.</returns>
    Public Function CancelYk() As Boolean
        ' Cancels the booking on the active row after a Yes/No prompt. It returns False when no
        ' patient row is selected or the user declines.
        With view.sprList.Sheets(0)
            Dim curRow As Integer = .ActiveRowIndex
            Dim chart As String = CellX(view.sprList.Sheets(0), curRow, "차트번호").Value
            Dim suname As String = CellX(view.sprList.Sheets(0), curRow, "이름").Value
            Dim auto As String = CellX(view.sprList.Sheets(0), curRow, "Auto").Value

            ' A free slot row has no chart, name or Auto, so all three being empty means nothing
            ' is selected.
            If chart = "" And suname = "" And auto = "" Then
                Msg("환자를 선택해주세요.")
                Return False
            Else
                Dim isChoice As Boolean
                Dim isChoiceMsg As String
                ' The image cell type is the marker ListLoad sets for processed bookings. It
                ' switches to the stronger confirmation wording.
                If TypeOf CellX(view.sprList.Sheets(0), curRow, "처리").CellType Is CellType.ImageCellType Then
                    If chart = "" Then
                        isChoiceMsg = $"{suname}님은 이미 예약이 처리 완료되었습니다.{vbCrLf}{vbCrLf}그래도 취소하시겠습니까?"
                    Else
                        isChoiceMsg = $"{suname}({chart})님은 이미 예약이 처리 완료되었습니다.{vbCrLf}{vbCrLf}그래도 취소하시겠습니까?"

                    End If
                Else
                    If chart = "" Then
                        isChoiceMsg = $"{suname}님의 예약을 취소하시겠습니까?"
                    Else
                        isChoiceMsg = $"{suname}({chart})님의 예약을 취소하시겠습니까?"
                    End If
                End If

                If Msg(isChoiceMsg, MessageBoxButtons.YesNo) = DialogResult.No Then
                    isChoice = False
                    Return isChoice
                End If

                ' The Auto text is converted to the Long id that DeleteYk expects, and the cancel
                ' is recorded under the current user's ID.
                DeleteYk(auto, g_ykUsrR.ID)

                Return True
            End If
        End With
    End Function

    ''' <summary>
    ''' 예약 변경: the row's booking opens in its booking form as Job; a first-visit booking opens in the first-visit form.
    ''' </summary>
    Public Function ChangeYk() As Boolean
        Dim sheet = view.sprList.Sheets(0)
        Dim auto As String = CellX(sheet, sheet.ActiveRowIndex, "Auto").Value & ""
        ' Val of an empty or non-numeric Auto cell is 0, which covers clicks on free slot rows.
        If Val(auto) = 0 Then
            Msg("환자를 선택해주세요.")
            Return False
        End If
        ' The booking is fetched again from yk by its id with a parameterized query, so the form
        ' opens with stored values rather than the sheet's display text.
        Dim ykR As YkModel = DpQueryFirst(Of YkModel)(myCon, "SELECT * FROM yk WHERE yk_auto = @auto", New With {.auto = Val(auto)}, WSREC.DBDir)
        If Msg($"{ykR.suname}({ykR.chart})님의 예약을 변경하시겠습니까?", MessageBoxButtons.YesNo) = DialogResult.No Then Return False
        If ykR.chojin = "1" Then
            ' The booking id is passed through so the first-visit form edits this booking rather
            ' than creating a new one.
            Call New clsWonmu().YeyakInsertChoJin(WSREC, WKSREC, myCon, ykR.ykymd, ykR.yktime, ykR.jinchal, ykR.suname, ykR.hpTel, auto, ykR.sayu, True)
        Else
            Call New clsWonmu().YeyakInsert(WSREC, WKSREC, myCon, ykR.chart, ykR.yuhyung, ykR.ykymd, ykR.suname, JuminSeek(ykR.chart), ykR.jinchal, ykR.gubun, ykR.yktime, g_ykUsrR, JobGubun:=auto, tappPath:=BasePath)
        End If
        Return True
    End Function

    ''' <summary>
    ''' 스프레드에서 우클릭시 나오는 메뉴
    ''' </summary>
    ''' <param name="e">Click event arguments including information for the event</param>
    Sub ShowContextMenuFromSpread(e As CellClickEventArgs)
        ' Only right-clicks are handled. The clicked cell is made active first so the menu actions
        ' read the right row.
        If e.Button = MouseButtons.Right Then
            With view.sprList.Sheets(0)
                .SetActiveCell(e.Row, e.Column)

                If e.RowHeader Then
                    ' Header clicks start a new booking at the slot time, so past dates are
                    ' refused, and so are headers that are not times.
                    If g_ymd < Format(Date.Now, "yyyyMMdd") Then
                        Msg("과거 날짜에는 예약을 잡을 수 없습니다!")
                        Exit Sub
                    End If

                    If IsDate(.RowHeader.Cells(e.Row, 0).Value) = False Then Exit Sub
                    ' The slot time is stored in shared state before the locked-slot colour check,
                    ' and the 예약 menu item is tagged "header".
                    g_ykR.ykTime = CDate(.RowHeader.Cells(e.Row, 0).Value).ToString("HHmm")
                    If .Rows(e.Row).BackColor = Color.FromArgb(226, 226, 226) Then Exit Sub
                    view.예약.Text = "예약(" & CDate(.RowHeader.Cells(e.Row, 0).Value).ToString("HH:mm") & ")"
                    view.예약.Tag = "header"

                    view.예약.Visible = True
                    view.예약취소.Visible = False
                    view.예약변경.Visible = False
                    view.새로예약.Visible = False
                    view.검진예약.Visible = BaseListR.검진실.검진사용
                Else
                    With view.sprList.Sheets(0)
                        Dim curRow As Integer = .ActiveRowIndex
                        Dim kind As String = CellX(view.sprList.Sheets(0), curRow, "구분").Value
                        view.예약.Text = "예약"

                        ' For completed visits the plain booking item and exam booking are hidden,
                        ' and re-booking is offered instead. For every other row, booking, cancel
                        ' and change are shown.
                        If kind = "내원완료" Then
                            view.예약.Visible = False
                            view.예약취소.Visible = True
                            view.예약변경.Visible = True
                            view.새로예약.Visible = True
                            view.검진예약.Visible = False
                        Else
                            view.예약.Visible = True
                            view.예약취소.Visible = True
                            view.예약변경.Visible = True
                            view.새로예약.Visible = False
                            view.검진예약.Visible = BaseListR.검진실.검진사용
                        End If
                        view.예약.Tag = ""
                    End With
                End If
                view.ctmsYK.Show(Cursor.Position)

            End With
        End If
    End Sub


    ''' <summary>
    ''' Returns the text unchanged when there is no RTF or the RTF fails to load. Otherwise it sets
    ''' the whole content to the spread's font family and style at the selected size and returns the
    ''' new RTF.
    ''' </summary>
    Private Function GetRtfTextConvertSize(text As String, rtf As String) As String
        If rtf = "" Then Return text
        Try
            rTxt.Rtf = rtf
        Catch
            Return text
        End Try
        Dim font As Font = view.sprList.Font
        rTxt.SelectAll()
        rTxt.SelectionFont = New Font(font.FontFamily, view.iiFontSize.Value, font.Style, font.Unit, font.GdiCharSet, font.GdiVerticalFont)
        Return rTxt.Rtf
    End Function

    ''' <summary>
    ''' A single hidden RichTextBox is reused for every conversion and released in Dispose. It is the
    ''' RichTextBoxEx, whose RTF keeps Korean text under Mono.
    ''' </summary>
    Private rTxt As New DevComponents.DotNetBar.Controls.RichTextBoxEx

    Public Sub Dispose()
        rTxt.Dispose()
    End Sub

#Region "프로퍼티에 저장 Class"

    ''' <summary>
    ''' Persists and restores the form's font size, cancel-visibility flag and control layout
    ''' through the application settings. Each kind is handled separately.
    ''' </summary>
    Public Class MySetting
        Private ReadOnly mySet As New My.MySettings

        Private ReadOnly view As FrmReserveList

        Public Sub New(view As FrmReserveList)
            Me.view = view
        End Sub

        Sub Load(kind As ReserveListSetting)
            Select Case kind

                Case ReserveListSetting.fontSize
                    ' Load has no case for 화면초기화, so a reset only takes effect through Save.
                    view.iiFontSize.Value = mySet.reserveList_FontSize

                Case ReserveListSetting.viewCancelPatient
                    view.chkCancelVisible.Checked = mySet.ReserveList_Cancel

                Case ReserveListSetting.화면저장
                    ControlsSize_Load(view, mySet.ReserveList_DispSetting)


            End Select
        End Sub

        Sub Save(kind As ReserveListSetting)
            Select Case kind
                Case ReserveListSetting.fontSize
                    ' After the control font changes, any row with a cell reading "취소" gets its
                    ' strikeout font again at the new size. Without this, those rows would keep
                    ' the old size.
                    view.sprList.Font = New Font("돋움", view.iiFontSize.Value)
                    For Each r As FarPoint.Win.Spread.Row In view.sprList.Sheets(0).Rows
                        For c As Integer = 0 To view.sprList.Sheets(0).ColumnCount - 1
                            If view.sprList.Sheets(0).Cells(r.Index, c).Text = "취소" Then
                                view.sprList.Sheets(0).Rows(r.Index).Font = New Font("돋움", view.iiFontSize.Value, FontStyle.Strikeout)
                            End If
                        Next
                    Next
                    mySet.reserveList_FontSize = view.iiFontSize.Value

                Case ReserveListSetting.viewCancelPatient
                    ' The checkbox state is stored as 1 or 0.
                    mySet.ReserveList_Cancel = If(view.chkCancelVisible.Checked, 1, 0)

                Case ReserveListSetting.화면저장
                    ControlsSize_MakeCollection(view, mySet.ReserveList_DispSetting)

                Case ReserveListSetting.화면초기화
                    mySet.ReserveList_DispSetting = Nothing
            End Select
            ' The settings are saved after every call, including kinds that change nothing.
            mySet.Save()
        End Sub
    End Class

#End Region
End Class
End Namespace
