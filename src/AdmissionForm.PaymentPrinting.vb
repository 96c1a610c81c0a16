Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

' The members the other pieces call and none of them holds: payment and receipt requests handed to
' the host's loader (as frmChungit does), the name band, the discharge clean-up and the CAPS
' interface row.
Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Asks the host's loader for the inpatient payment screen of the loaded stay:
    ''' "입원수납,user,chart,admission date,BasePath".
    ''' </summary>
    Private Sub itSunapLoad()
        If Trim(_billingRecord.Chart) = "" Then
            Msg("차트번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            txtChart.Focus()
            Exit Sub
        End If
        Try
            Shell(BasePath & "\prjLoading.exe " & "입원수납," & CurrentUser.ID & "," & _billingRecord.Chart & "," & _billingRecord.Ibymd & "," & BasePath, AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reissues the receipt of a sprSunap row through the host's loader, as frmChungit does: the
    ''' receipt key is column 15, the date column 0, and a subject from "80" on marks oriental medicine.
    ''' </summary>
    Private Sub yongsuPrint(ByVal Row As Integer)
        If Trim(_billingRecord.Chart) = "" Then
            Msg("차트번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            txtChart.Focus()
            Exit Sub
        End If
        If Row < 0 OrElse Row >= sprSunap.ActiveSheet.RowCount Then Exit Sub

        Dim Auto As Double = 0
        Dim suDrug As String
        Dim suIchung As String
        With sprSunap.ActiveSheet
            suDrug = Replace(.Cells(Row, 0).Value & "", "-", "")
            If IsNumeric(.Cells(Row, 15).Value) Then Auto = CDec(.Cells(Row, 15).Value)
            suIchung = Strings.Left(.Cells(Row, 16).Value & "", 2)
        End With
        If Auto = 0 Then Exit Sub

        Try
            Dim clparam As String = "영수증재발행," & CurrentUser.ID & "," & Auto & "," & suDrug & "," & (Trim(suIchung) >= "80") & "," & BasePath
            Shell(BasePath & "\prjLoading.exe " & clparam, AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the patient's name band on the default printer. For a new admission the evacuation
    ''' grade and status are asked first (clsWonmu.NameBandSend); otherwise the ones saved are used.
    ''' </summary>
    Private Sub nameBandPrint(ByVal itR As itRecord, ByVal newAdmission As Boolean)
        If Trim(itR.Chart) = "" Then
            Msg("차트번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim esGrade As String = "", patStatus As String = ""
        If newAdmission Then
            Call New clsWonmu().NameBandSend(itR.Chart, esGrade, patStatus)
            itR.Age = NaiGaesan(itR.Ibymd, itR.Jumin)
        Else
            Dim where As String = " AND sjc_chart = '" & MySqlHelper.EscapeString(itR.Chart) & "' AND sjc_index = "
            esGrade = SjcData.GetModel("sjc_jc", where & "'2'").jc & ""
            patStatus = SjcData.GetModel("sjc_jc", where & "'3'").jc & ""
        End If

        Dim lines As New List(Of String) From {
            itR.Suname & "  (" & itR.Sex & "/" & itR.Age & ")  " & itR.Chart,
            "생년월일 " & If(Trim(itR.birthDay) = "", "", Format(myVal(itR.birthDay), "0000-00-00")) & "   입원일 " & Format(myVal(itR.Ibymd), "0000-00-00"),
            "병실 " & If(Len(itR.bsCode) = 9, Format(myVal(itR.bsCode), "000/0000/00"), itR.bsCode) & "   주치의 " & itR.Jinchal & " " & jinchalMyungSeek(itR.Jinchal, itR.Ibymd),
            "피난등급 " & esGrade & "   " & patStatus}

        Using doc As New PrintDocument(), bandFont As New Font("NanumGothic", 11)
            doc.DocumentName = "이름표 " & itR.Chart
            AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                          Dim y As Single = e.MarginBounds.Top
                                          For Each line As String In lines
                                              e.Graphics.DrawString(line, bandFont, Brushes.Black, e.MarginBounds.Left, y)
                                              y += bandFont.GetHeight(e.Graphics) * 1.4!
                                          Next
                                      End Sub
            Try
                doc.Print()
            Catch ex As Exception
                Msg("이름표를 인쇄할 수 없습니다.!!" & vbCrLf & ex.Message, MessageBoxButtons.OK, 1, "")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tidies a discharged stay: completes its open PRN and insulin orders (prnEnd) and its open
    ''' leave records (StayoverListEnd), each after asking. A stay not discharged is left alone.
    ''' </summary>
    Private Sub dischargeOrderArrangeShow(ByVal Chart As String, ByVal Ibymd As String)
        Dim itR As New itRecord
        If itReadFromChart(itR, Chart, Ibymd) = False OrElse Trim(itR.Teymd) = "" Then Exit Sub

        prnEnd(Chart, Ibymd, itR.Teymd)
        StayoverListEnd(Chart, Ibymd, itR.Teymd, itR.TeTime)
    End Sub

    ''' <summary>
    ''' The CAPS counterpart of SECOMInterface: one row per patient in zhrt0010, keyed by the chart,
    ''' with the card number, name, ward and the discharge date ("" while admitted).
    ''' </summary>
    Private Sub CAPSInterface(ByVal Chart As String, ByVal Suname As String, ByVal Teymd As String, ByVal bsCode As String)
        Dim SQL As String = " REPLACE INTO zhrt0010 ( emp_key, emp_code, emp_name, emp_dept, emp_enddate ) " &
                            " VALUES ( @Chart, @CardNo, @Suname, @Dept, @Teymd ) "
        DpExecute(myCon, SQL, New With {Chart, .CardNo = "10000" & Chart, Suname, .Dept = bsBaseNameSeek("0", Strings.Left(bsCode, 3)), Teymd}, WSREC.DBDir)
    End Sub

End Class
