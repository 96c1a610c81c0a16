Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon

Module ModSn
    Friend Structure MisuRecord
        Dim Chart As String
        Dim SnAuto As Integer
        Dim Ymd As String ''접수일자
        Dim PrevAuto As Integer ''직전접수번호
        Dim PrevYmd As String '' 직전접수일자
        Dim Gubun As String
        Dim MisuKumak As Double
        Dim RestKumak As Double
        Dim JYmd As String
        Dim JAuto As Integer
        Dim Saup As String
        Dim Weibgu As String
        Dim Yuhuyng As String
        Dim Jinchal As String
        Dim Suname As String
        Dim Fymd As String
        Dim Lymd As String
        Dim SnYmd As String ''접수일자
        Dim msEnd As String
        '' 수납금액
        Dim Cash As Double ''현금
        Dim Card As Double ''카드
        Dim CashYong As Double ''예치금사용
        Dim DcKumak As Double ''할인금액
        Dim Tongjang As Double ''통장금액
        '' 무료,보호의 경우 사용
        Dim Yuhyung As String
        '' 기타항목
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim snNumber As String
        Dim snCash As Double ''현금
        Dim snCard As Double ''카드
        Dim snCashYongKumak As Double ''예치금사용
        Dim snDcKumak As Double ''할인금액
        Dim snUserName As String '' 수납사원
        Dim snSunapgu As String '' 수납구분
    End Structure
    Friend Structure SnRecord
        Dim Saup As String '사업장
        Dim Weibgu As String '외국인내국인코드(I0,I1,I2)
        Dim Ymd As String '수납일자
        Dim Number As Double '수납번호
        Dim Chart As String '챠트번호
        Dim Yuhyung As String '유형
        Dim SunapGu As String '접수구분 A:당일접수,B:종일수납,C:미수금결제,M:전일수납금,N:전일미수결제
        Dim MagamGu As String '마감구분
        Dim Jinchal As String '진찰의사
        Dim Cash As Double '현금
        Dim Card As Double '카드
        Dim Misukumak As Double '미수금액
        Dim Misusayu As String '미수 사유
        Dim DcKumak As Double '할인금액
        Dim Dcsayu As String '할인사유코드
        Dim HbYmd As String '환불일자
        Dim HbKumak As Double '환불금액
        Dim HbSayu As String '환불사유코드
        Dim Fymd As String '최초진료일
        Dim Lymd As String '최종진료일
        Dim WonsunapKumak As Double '원진료비 수납금액
        Dim Misutot As Double '미수잔액
        Dim Time As String '수납시간
        Dim ChongKumak As Double '총진료금액
        Dim ChungKumak As Double '청구금액
        Dim boBonKumak As Double '보호자본인부담금
        Dim BoninKumak As Double '본인부담금
        Dim BigupKumak As Double '비급여금액
        Dim Memoment As String '비고
        Dim UserName As String '사용자
        Dim CashYongKumak As Double '예치금사용금액
        Dim CashYongGubun As String '예치금사용 구분(I:수입,E:지출)
        Dim SinBunNum As String '신분증확인을 위한 번호
        Dim CashYongNum As String ''환자의 예치금을 사용시 부여되는 수납번호
        Dim JangKumak As Double '배경 및 퇴원금액
        Dim DaeBulKumak As Double '대불금액
        Dim SangHanKumak As Double '상한금액
        Dim All100 As Double '전액본인 부담금
        Dim Chong As Double '총금액
        Dim BcHung As Double ''B,C 청구총금액
        Dim AcHong As Double ''A,C 청구총금액
        Dim BcHong As Double ''B,C 총금액
        Dim Auto As Integer ''자동증가번호
        Dim JournalYmd As String ''계산서 발행일자
        Dim jAuto As Integer ''계산서 순번
        Dim Chamgo As String
        '' JD의 전일금액
        Dim PrevChong As Double '총금액
        Dim PrevChung As Double '건강보험청구금액
        Dim PrevBon As Double '보호자본인부담금
        Dim PrevBigup As Double '본인부담금
        Dim PrevJang As Double '배경및퇴원금액
        Dim PrevDeabul As Double '대불금액
        Dim PrevSang As Double '상한금액
        Dim PrevAll100 As Double '전액본인부담금
        Dim PrevAllChong As Double ''전체총금액
        Dim PrevBChung As Double ''B,C 청구총금액
        Dim PrevAchong As Double ''A,C 청구총금액
        Dim PrevBChong As Double ''B,C 총금액
        Dim PrevCash As Double
        Dim PrevCashYong As Double
        Dim PrevCard As Double
        Dim PrevDC As Double
        Dim PrevMisu As Double
        '' 병원일 경우
        Dim Suname As String ''수진자명
        Dim GongHyu As String ''공단유형
        Dim Kwamok As String ''과목코드
        Dim DrgCode As String ''약제사용 명령지사용할 경우(의사코드)
        Dim BsCode As String ''장기요양사용 사업소 기호(사업자등록번호)
        Dim JongBl As String ''종별가산율(노인장기요양)
        Dim Pymd As String '' 처방전 작성일자
        Dim SaupNo As String ''장기요양사용 사업자기호
        Dim SangHo As String ''장기요양사용 상호
        Dim Daepyo As String ''장기요양사용 대표자
        Dim Juso As String ''장기요양사용 사업장주소
        Dim TongYn As String '' 통합청구대상여부
        Dim TongJang As String ''통장현금구분
        '' 기과세 자동계산
        Dim KiCash As Double
        Dim KiCard As Double
        Dim KicashYong As Double '기과세 예치금 사용
        Dim KiDC As Double
        Dim KiHb As Double
        Dim KiMisu As Double
        ''주사제 임의사용금액
        Dim Etc1 As String ''지출일자
        Dim Etc2 As String ''비고1
        Dim Etc3 As String ''비고2
        Dim Etc4 As String ''비고3
        Dim Etc5 As String ''비고4
        Dim DrugMargin As Double '' 약마진(약금액에서 마진을 차감)
        Dim SChong As Double '' 첫번째 수납전 약*에 보험코드가 있을 경우 게산된 약값
        Dim NotNapbu As Double ''미납금액
        Dim Etc6 As String ''비고6
        Dim Etc7 As String ''비고7
        Dim Etc8 As String ''비고8
        Dim Etc9 As String ''비고9
        Dim Etc10 As String ''비고10
        Dim Etc11 As String ''비고11
        Dim Etc12 As String ''비고12
        Dim Etc13 As String ''비고13
        Dim Etc14 As String ''나이스 관리번호
        Dim Etc15 As String ''나이스 관리번호
        Dim Kumak1 As Double '계좌이체금액
        Dim Kumak2 As Double '수입
        Dim Kumak3 As Double '' 지출
        Dim Kumak4 As Double
        Dim Kumak5 As Double '' 해외환자 PCR 금액
        Dim Num1 As String '' 신분증확인번호(수납) - 사업장등록번호(처방)
        Dim Num2 As String '' 신분증유형(수납) - 부가세구분(처방)
        Dim EncType As String '' 암호화여부
        Dim Jumin As String
    End Structure

    Public Function TongJangKumak(Auto As Double, snYmd As String, ByRef InKumak As Double) As Boolean
        Dim SQL As String = " SELECT tj_inkumak FROM tongjang "
        SQL += " WHERE  tj_snauto = " & Auto & " "
        SQL += " AND tj_ymd = '" & snYmd & "' "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            InKumak = CType(dt.Rows(0)("tj_inkumak"), Double)
            TongJangKumak = True
        Else
            TongJangKumak = False
        End If
        dt.Dispose()
        dt = Nothing
    End Function
    Friend Structure slRecord
        Dim SnAuto As Integer
        Dim Seq As Integer
        Dim YsCode As String     ''약 코드
        Dim YCode As String      ''약제분류
        Dim YsMyung As String     ''약 명
        Dim Yakgu As String      ''약 성분
        Dim HCode As String      ''특내코드
        Dim MCode As String      ''일반코드
        Dim Gasan As String      ''가산값
        Dim YsGu As String       ''약 구분
        Dim Gu As String         ''입,원
        Dim WeCode As String     ''청구구분
        Dim ilto As Double        ''1 Times
        Dim Haesu As Integer     ''1일투여회수
        Dim Chongto As Integer   ''총 투여회수
        Dim HToyak As Double  ''급여용량
        Dim Danga As Double       ''진공약 단가
        Dim Kumak As Double       ''진료비(총투여 금액)
        Dim MDanga As Double  ''일반약 단가
        Dim CDanga As Double      ''청구약(급여) 단가
        Dim DrugMargin As Double     ''약마진
        Dim Toyeo As Double      ''처방량
    End Structure

    Public Sub SayuSearch(Gubun As String, Code As String, ByRef Sayu As String)
        Dim SQL As String = " SELECT kt_myung FROM kt "
        SQL += " WHERE LEFT(kt_code, 2) = '" & Gubun & "' "
        SQL += " AND MID(kt_code, 3, 2) = '" & Code & "'  "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Sayu = Trim(Code)
        Else
            Sayu = Trim(dt.Rows(0)("kt_myung") & "")
        End If
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' One row of the type summary (sheet 1) for a range of several days: as SumDisplayBigo, and the first
    ''' row of each type (OldYuhyung still "") shows in its first column the part of the range in SuYear.
    ''' </summary>
    Friend Sub SumDisplay(Spr As FarPoint.Win.Spread.FpSpread, SuYear As String, Key As String, Srec As PaymentForm.SumRecord,
                          StartYmd As String, EndYmd As String, OldYuhyung As String, BackColor As Color)
        Dim Row As Integer = SumDisplayBigo(Spr, Key, Srec, BackColor)
        If Trim(OldYuhyung) = "" Then
            Spr.Sheets(1).Cells(Row, 0).Value = SuYear & " " & Format(myVal(Mid(StartYmd, 5, 4)), "00-00") & "~" & Format(myVal(Mid(EndYmd, 5, 4)), "00-00")
        End If
    End Sub

    ''' <summary>
    ''' Appends one row to the type summary (sheet 1): Key in the room column, then the amounts of Srec in
    ''' the order of the sheet's columns, coloured when BackColor is set. Returns the row.
    ''' </summary>
    Friend Function SumDisplayBigo(Spr As FarPoint.Win.Spread.FpSpread, Key As String, Srec As PaymentForm.SumRecord, BackColor As Color) As Integer
        With Spr.Sheets(1)
            Dim Row As Integer = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            If .RowCount <= Row Then .RowCount += 1000
            ' 본인부담 is the patient's share less the non-covered part; 본인부담계 is the whole share.
            Dim Amounts() As Double = {Srec.DrugMargin, Srec.SchongKumak, Srec.ChongKumak, Srec.ChungKumak, Srec.BoninKumak - Srec.BigupKumak,
                                       Srec.BigupKumak, Srec.BoninKumak, Srec.JangKumak, Srec.JiwonKumak, Srec.PregKumak, Srec.BChungKumak,
                                       Srec.DaebulKumak, Srec.CashKumak, Srec.CashYongKumak, Srec.CardKumak, Srec.SunapGae, Srec.DcKumak,
                                       Srec.MisuKumak, Srec.KitaKumak, Srec.HbKumak}
            .Cells(Row, 1).Value = Key
            For i As Integer = 0 To Amounts.Length - 1
                .Cells(Row, i + 2).Value = Format(Amounts(i), "#,###")
            Next
            If Not BackColor.IsEmpty Then .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = BackColor
            Return Row
        End With
    End Function

    ''' <summary>Adds every amount of Srec into JangRec.</summary>
    Friend Sub PysicalSum(ByRef JangRec As PaymentForm.SumRecord, Srec As PaymentForm.SumRecord)
        JangRec.DrugMargin += Srec.DrugMargin : JangRec.SchongKumak += Srec.SchongKumak
        JangRec.ChongKumak += Srec.ChongKumak : JangRec.ChungKumak += Srec.ChungKumak
        JangRec.BoninKumak += Srec.BoninKumak : JangRec.BigupKumak += Srec.BigupKumak
        JangRec.JangKumak += Srec.JangKumak : JangRec.JiwonKumak += Srec.JiwonKumak
        JangRec.PregKumak += Srec.PregKumak : JangRec.BChungKumak += Srec.BChungKumak
        JangRec.DaebulKumak += Srec.DaebulKumak : JangRec.CashKumak += Srec.CashKumak
        JangRec.CashYongKumak += Srec.CashYongKumak : JangRec.CardKumak += Srec.CardKumak
        JangRec.SunapGae += Srec.SunapGae : JangRec.DcKumak += Srec.DcKumak
        JangRec.MisuKumak += Srec.MisuKumak : JangRec.KitaKumak += Srec.KitaKumak
        JangRec.HbKumak += Srec.HbKumak : JangRec.TongKumak += Srec.TongKumak
    End Sub
End Module
