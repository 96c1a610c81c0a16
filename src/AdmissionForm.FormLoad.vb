' Prepares the admission and discharge form and supplies small lookup helpers for it. On load,
' combo boxes are filled with fixed "code label" entries, some of them only when a setup flag is
' set. Dates get defaults, today's list is loaded, buttons are shown or enabled by setup values
' and the user's Part, a 10-second timer starts, and a login log entry is written. Its id is kept
' in CurrentUser.plogAuto so that closing the form can write the matching logout entry. The
' helpers query the it and wj tables, test digits of a Jumin string, and warn about edits to an
' admitted patient.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar


Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports pelnodexCalculateStructure.clsCal

Imports pelnodexCalculateStructure.pelnodexClass
Imports pelnodexControls
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.clsCalcModule
Imports pelnodexModComSpread.modComSpread
Imports MySql.Data.MySqlClient

Partial Public Class AdmissionForm
  Inherits DevExpress.XtraEditors.XtraForm

#Region "Form Event"
  ''' <summary>
  ''' The logout entry is written only when plogAuto is positive, which is what the LoginLogInsert
  ''' call at the end of Load stores. CurrentUser is then cleared, so it is Nothing for anything
  ''' that runs after close.
  ''' </summary>
  Private Sub FrmIb_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    If CurrentUser.plogAuto > 0 Then
      LoginLogInsert_Out(CInt(CurrentUser.plogAuto))
    End If
    CurrentUser = Nothing
    Me.Dispose()
  End Sub

  Private Sub FrmIb_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
  End Sub

  Private Sub Frm입퇴원등록_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    sprChung.Tag = "-f"
    sprIb.Tag = "-f"
    sprIt.Tag = "-f"

    SpreadSetCursor(Me)

    Call GongSangAdd()
    Call SisulAdd()
    ' JinchalAdd gets today's date as an eight-digit yyyyMMdd string, not the admission date.
    Call JinchalAdd(Format(Now(), "yyyyMMdd"))


    CommonLib.AddComboEdit(EComboEdit.입퇴원등록_결과, cmbResult)

    ' Each entry carries its code as the text before the first space. The SelectedIndex defaults
    ' below refer to list position, not to that code.
    With IbYuhyungComboBox.Items
      .Clear()
      .Add("1 자의입원")
      .Add("2 보호의무자에의한입원")
      .Add("3 시장,군수,구청장에 의한 입원")
      .Add("4 응급입원")
      .Add("9 기타")
    End With

    With cmbIbYuhyung2.Items
      .Clear()
      .Add("11 자의입원")
      .Add("12 동의입원")
      .Add("21 보호입원")
      .Add("22 응급입원")
      .Add("23 행정입원")
    End With

    With TeYuhyungComboBox.Items
      .Clear()
      .Add("1 자의퇴원")
      .Add("2 보호의무자에의한퇴원")
      .Add("3 정신보건심의회의 퇴원명령")
      .Add("9 기타")
    End With

    With cmbAfterPlace.Items
      .Clear()
      .Add("1 자가")
      .Add("2 사회복지시설")
      .Add("9 기타")
    End With

    With cmbChojae.Items
      .Clear()
      .Add("1 초     진")
      .Add("2 재     진")
      .Add("3 심야초진")
      .Add("4 심야재진")
      .Add("5 가산초진")
      .Add("6 가산재진")
      .Add("7 무료진찰")
    End With

    With cmbDo.Items
      .Clear()
      .Add("1 경  유")
      .Add("2 후  송")
      .Add("3 기  타")
    End With
    ' Index 2 is the third entry, code "3". For cmbIB below, index 1 selects code "2".
    cmbDo.SelectedIndex = 2

    With cmbIB.Items
      .Clear()
      .Add("1 응급실")
      .Add("2 외  래")
    End With
    cmbIB.SelectedIndex = 1

    With cmbSjGubun.Items
      .Clear()
      .Add("0 없음")
      .Add("1 특진")
      .Add("2 정밀진단")
      .Add("3 진폐")
      .Add("4 병행진료")
      .Add("5 신체감정")
      .Add("6 1차진폐검진")
      .Add("7 2차진폐검진")
    End With

    With cmbSangGubun.Items
      .Clear()
      .Add("0 상한제적용")
      ' The code 9 entry is added only when Setup242 is "P" in either case. Otherwise the list
      ' holds a single entry.
      If UCase(WSREC.Setup242) = "P" Then .Add("9 상한제미적용")
    End With

    With cmbDayIndex.Items
      .Clear()
      .Add("0 해당없음")
      .Add("1 주단위")
      .Add("2 격주단위")
      .Add("3 월단위")
    End With

    With cmbIndex.Items
      .Clear()
      .Add("0 일반입원")
      .Add("1 정신과정액입원")
      .Add("2 정신과정액낮병동입원")
      .Add("3 낮병동입원")
      .Add("4 DRG입원")
    End With

    With EtcComboBox.Items
      .Clear()
      .Add("0 해당사항없음")
      ' When Setup122 is "Y", codes 5 and 6 sit between 0 and O. The O entry is therefore at index
      ' 3 with the flag and at index 1 without it.
      If UCase(WSREC.Setup122) = "Y" Then
        .Add("5 보훈일반질환") : .Add("6 보훈감면X")
      End If
      .Add("O 분만")
    End With

    With cmbIbIndex.Items
      .Clear()
      .Add("0 일반입원")
      .Add("1 재입원(근일퇴원)")
      .Add("2 유형변경입원")
    End With

    With cmbTeIndex.Items
      .Clear()
      .Add("0 일반퇴원")
      .Add("1 유형변경퇴원")
    End With

    ' The admission date falls back to Dtrim(sIbYmd) when the box is empty or its first four
    ' characters are "9999".
    If IbDateInput.Text = "" Or Strings.Left(IbDateInput.Text, 4) = "9999" Then
      IbDateInput.Text = Dtrim(sIbYmd)
    End If

    dtpYmd1.Text = Format$(Now(), "yyyy-MM-dd")

    Call todayList()

    ' Setup104 is checked first. If both Setup104 and Setup238 are "Y", the checkbox shows with
    ' its designer text, and the relabel happens only when Setup238 alone is "Y".
    If UCase(WSREC.Setup104) = "Y" Then
      LtcDrgCheckBox.Visible = True
    ElseIf UCase(WSREC.Setup238) = "Y" Then
      LtcDrgCheckBox.Visible = True
      LtcDrgCheckBox.Text = "호스피스병동"
    Else
      LtcDrgCheckBox.Visible = False
    End If

    '2009-06-13 퇴원처리완료
    If UCase(WSREC.Setup153) = "Y" Then
      chkEnd.Visible = True
    End If
    ' Part "9" enables chkEnd whatever Setup153 says, but only Setup153 makes it visible.
    If Trim(CurrentUser.Part) = "9" Then
      chkEnd.Enabled = True
    End If
    ' cmdSunap is disabled only when both Setup199 and Setup153 are "Y".
    If UCase(WSREC.Setup199) = "Y" And UCase(WSREC.Setup153) = "Y" Then
      cmdSunap.Enabled = False
    End If

    If UCase(WSREC.Setup238) = "Y" Then
      cmdEtc.Visible = True '2018-07-19 추가
    End If
    '2008-12-24, 다른작업자가 신규환자 입력시 자동 리프레쉬
    Timer1.Enabled = True
    ' The interval is in milliseconds, so the timer ticks every 10 seconds.
    Timer1.Interval = 10000
    Timer1.Start()

    '2013-01-07 세이프라인 인터페이스
    setupSafe = ServerSetupRead("00", "217")
    ' Val gives 0 for an empty or non-numeric setting, which skips the whole block. A value of 2
    ' creates zhrt0010, and any other positive value, such as 1 or 3, creates hrpersontable2.
    If Val(setupSafe) > 0 Then
      If Val(setupSafe) = 2 Then
        Call TableCreate(myCon, "", WSREC.DBDir, "zhrt0010")
      Else
        Call TableCreate(myCon, "", WSREC.DBDir, "hrpersontable2")
      End If

      If CurrentUser.Part = "9" Then
        btnSafeInterface.Visible = True
      Else
        btnSafeInterface.Visible = False
      End If

    End If

    '2018-11-28 일부 신환자명부조회 버튼 임시 삭제하기로 협의하였습니다. 
    '2019-02-22 버튼을 다시 부활함.
    setupNhic = clientSetupRead("0002", "152")
    ' Only the first character is tested, so "YN" also shows the button. Nothing here hides it.
    If Strings.Left(setupNhic, 1) = "Y" Then
      cmdNhic.Visible = True
    End If

    spreadSetting()

    '2022-06-23 로그인 로그
    CurrentUser.plogAuto = LoginLogInsert(CurrentUser, "입퇴원등록")

    ' The flag is set last, after every step above has completed.
    FormLoadChk = True

  End Sub

  Private Sub spreadSetting()

    ' The column's visibility follows 요양병원여부() each time this runs.
    sprChung.ActiveSheet.Columns("임종실").Visible = 요양병원여부()

  End Sub

  ''' <summary>
  ''' Returns "1" only when character 7 is 3, 4, 7 or 8 and characters 8 to 12 are "00000". For
  ''' example, "xxxxxx300000x" gives "1" and "xxxxxx100000x" gives "0". A shorter string cannot
  ''' match "00000" and gives "0".
  ''' </summary>
  Private Function babyCheck(Jumin As String) As String
    Select Case Trim(Mid(Jumin, 7, 1))
      Case "3", "4", "7", "8"
      Case Else
        babyCheck = "0"
        Exit Function
    End Select

    If Mid(Jumin, 8, 5) = "00000" Then
      babyCheck = "1"
    Else
      babyCheck = "0"
    End If

  End Function

  ''' <summary>
  ''' Acts only while lblIb shows the admitted-patient text. Gubun 1, 2 or 3 returns silently when
  ''' its matching box is blank. Any other Gubun goes straight to the message.
  ''' </summary>
  Private Sub bsChk(Gubun As String)
    If lblIb.Text = "☞ 입원처리된 환자입니다." Then
      If Gubun = "1" Then
        If Trim(txtLBs.Text) = "" Then
          Exit Sub
        End If
      ElseIf Gubun = "2" Then
        If Trim(txtMBs.Text) = "" Then
          Exit Sub
        End If
      ElseIf Gubun = "3" Then
        If Trim(txtSBs.Text) = "" Then
          Exit Sub
        End If
      End If
      Msg("오른쪽의 변경&B 를 클릭 하세요.!!!", MessageBoxButtons.OK, 1, "")
    End If
  End Sub

  ''' <summary>
  ''' BsStateLoad is called with today's yyyyMMdd date, and whatever bsCode holds afterwards is
  ''' returned. That value starts as an empty string, and on an exception the message is shown
  ''' before it is returned.
  ''' </summary>
  Private Function bsItLoad() As String
    Dim bsCode As String
    Dim mb As New clsWonmu
    Dim cboDate As String

    bsCode = ""
    cboDate = Format(Now(), "yyyyMMdd")

    Try
      mb.BsStateLoad(myCon, WSREC, "", "", 0, True, bsCode, CurrentUser, Application.StartupPath, cboDate, False)

    Catch ex As Exception
      MessageBoxEx.Show(ex.Message) '//테스트 겸용도        
    Finally
      mb = Nothing
    End Try

    Return bsCode


  End Function

  ''' <summary>
  ''' Dashes are stripped so that yyyy-MM-dd matches it_ibymd as yyyyMMdd. Only the first returned
  ''' row is used. When no row matches or the query fails, bsCode and Jinchal keep the caller's
  ''' values.
  ''' </summary>
  Private Sub bsLoad(ByRef bsCode As String, ByRef Jinchal As String)
    Dim rs As DataTable = Nothing
    Dim SQL As String = ""
    Dim Chart As String = txtChart.Text
    Dim Ymd As String = Replace(IbDateInput.Text, "-", "")

    Try
      SQL = " SELECT it_bscode, it_jinchal FROM it "
      SQL = SQL + " WHERE it_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
      SQL = SQL + " AND it_ibymd = '" & MySqlHelper.EscapeString(Ymd & "") & "' "

      rs = My_SELECT(myCon, SQL, WSREC.DBDir) '2014-07-28
    Catch ex As Exception
      Call ErrLog2(SQL, True)
      Exit Sub
    End Try

    If rs.Rows.Count > 0 Then
      bsCode = Trim(rs.Rows(0)("it_bscode") & "")
      Jinchal = Trim(rs.Rows(0)("it_jinchal") & "")
    End If

    If Not rs Is Nothing Then rs.Dispose()
    rs = Nothing
  End Sub

  ''' <summary>
  ''' Returns True when at least one wj row matches chart, name and the Encryptsql form of Jumin,
  ''' which is inserted without quotes. A query failure is logged and returns False, the same result
  ''' as not found.
  ''' </summary>
  Private Function ChartCheck(ByVal Chart As String, ByVal Suname As String, ByVal Jumin As String) As Boolean
    Dim rs As DataTable = Nothing
    Dim SQL As String = ""

    Try
      SQL = " SELECT * FROM wj "
      SQL = SQL + " WHERE wj_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
      SQL = SQL + " AND wj_suname = '" & MySqlHelper.EscapeString(Suname & "") & "' "
      SQL = SQL + " AND wj_jumin = " & Encryptsql(Jumin) & " "
      rs = My_SELECT(myCon, SQL, WSREC.DBDir) '2014-07-28
    Catch ex As Exception
      Call ErrLog2(SQL, True)
      Return False
    End Try

    If rs.Rows.Count = 0 Then
      ChartCheck = False
    Else
      ChartCheck = True
    End If
    If Not rs Is Nothing Then rs.Dispose()
    rs = Nothing
  End Function


#End Region

End Class
