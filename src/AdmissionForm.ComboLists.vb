' Wires combo boxes and grid cells on the admission form to database lookups. A user's change to
' cmbJin rewrites the business and subject codes of one claim row in sprChung. cmbIntroducer is
' rebuilt from distinct database values every time it drops down. Rows dated on or after 20240801
' get a combo cell in the "임종실" column. A button passes the current billing record's chart and
' admission date to dischargeOrderArrangeShow.
Imports System.Data.OleDb
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.JsonFunction
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.Cs2002

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private Structure bohojaRecord
        Dim Auto As Integer
        Dim Seq As Integer
        Dim Name As String
        Dim Tel As String
        Dim Kwange As String
        Dim Sms As String
    End Structure

    Private Structure patientStatusRecord
        Dim Auto As Double
        Dim Index As String
        Dim Chart As String
        Dim Status As String
        Dim sDate As String
        Dim eDate As String
        Dim Dc As String
        Dim inDate As String
        Dim upDate As String
        Dim dcDate As String
        Dim inUser As String
        Dim upUser As String
        Dim dcUser As String
        Dim inSign As String
        Dim upSign As String
        Dim dcSign As String
        Dim inCert As String
        Dim upCert As String
        Dim dcCert As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
    End Structure

    ''' <summary>
    ''' Acts only after load and only while cmbJin has focus, so selections made in code never
    ''' rewrite rows. DoctorSaupSeek3 gets the first two characters of the combo text and the
    ''' admission date as yyyyMMdd. It returns the new business code and fills NewKwamok through its
    ''' ByRef argument.
    ''' </summary>
    Private Sub cmbJin_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbJin.SelectedIndexChanged
        If FormLoadChk = False Then Exit Sub
        If cmbJin.Focused = False Then Exit Sub

        Dim Saup As String = Strings.Left(cmbJin.Text, 2)
        Dim NewKwamok As String = Nothing
        Dim ToSaup As String = DoctorSaupSeek3(Saup, Format(IbDateInput.Value, "yyyyMMdd"), NewKwamok)
        If ToSaup <> "" And NewKwamok <> "" Then
            With sprChung.Sheets(0)
                For i As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                    Dim Yuhyeng As String = Trim(.Cells(i, .Columns("유형").Index).Value)
                    Dim Sumso As String = Strings.Left(.Cells(i, .Columns("협진").Index).Value, 1)

                    ' Val of an empty or non-numeric "협진" prefix is 0, so such rows qualify, while
                    ' "2..." gives 2 and is skipped. Exit For means only the first qualifying row
                    ' changes.
                    If Yuhyeng <> "" AndAlso Val(Sumso) < 1 Then
                        .Cells(i, .Columns("사업").Index).Value = ToSaup
                        .Cells(i, .Columns("과목").Index).Value = NewKwamok & " " & IbKwamokNameSeek(NewKwamok)
                        Exit For
                    End If
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Clears the list and refills it on each call. The leading blank item lets the user clear the
    ''' field. If the query returns no rows, the list stays completely empty, without even the blank
    ''' item.
    ''' </summary>
    Private Sub IntroducerComboSet()
        cmbIntroducer.Items.Clear()

        Dim dt As DataTable
        Dim SQL As String = " SELECT it_etc21 FROM it "
        SQL &= vbLf & " WHERE it_etc21 <> ''"
        SQL &= vbLf & " GROUP BY it_etc21 ASC"
        SQL &= vbLf & " ORDER BY it_etc21 ASC"
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dt.Rows.Count < 1 Then
            dt = Nothing
            Exit Sub
        End If

        csCombo.ItemsAdd(cmbIntroducer, "", {""})

        For Each D As DataRow In dt.Rows
            Dim ItemString As String = Trim(D("it_etc21") & "")

            csCombo.ItemsAdd(cmbIntroducer, ItemString, {ItemString})
        Next

        dt = Nothing
    End Sub

    Private Sub cmbIntroducer_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIntroducer.DropDown
        IntroducerComboSet()
    End Sub

    ''' <summary>
    ''' Builds the "임종실" combo with a blank entry and one fixed option, and leaves it editable for
    ''' free text.
    ''' </summary>
    Private Sub lastRoomComboAdd(ByVal Row As Integer)
        Dim AddedDate As String

        Dim ctCombo As FarPoint.Win.Spread.CellType.ComboBoxCellType
        ctCombo = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Lst As New List(Of String)

        With sprChung.ActiveSheet
            Dim Yuhyeng As String = Strings.Left(.Cells(Row, .Columns("유형").Index).Value, 2)
            AddedDate = Trim(.Cells(Row, .Columns("진료시작").Index).Value)

            Dim Kwamok As String = Strings.Left(.Cells(Row, .Columns("과목").Index).Value, 2)
            Dim Saup As String = Strings.Left(.Cells(Row, .Columns("사업").Index).Value, 2)

            ' The date check is a string comparison, which orders yyyyMMdd values correctly. For
            ' example, "20240731" < "20240801" exits. An empty date is also less than "20240801",
            ' so it exits too.
            If Trim(Yuhyeng) = "" Then Exit Sub
            If Trim(AddedDate) < "20240801" Then Exit Sub

            Lst.Add(" ")
            Lst.Add("1 임종실")
            ctCombo.Editable = True
            ctCombo.Items = Lst.ToArray

            If ctCombo.Items IsNot Nothing Then
                ctCombo.ListWidth = 120
                ctCombo.MaxDrop = 20
                .Cells(Row, .Columns("임종실").Index).CellType = ctCombo
            End If
        End With
    End Sub

    Private Function getIbwonLater(ByVal Chart As String, ByVal Ymd As String) As Boolean
        Dim SQL As String = " SELECT it_ibymd FROM it 
      WHERE it_chart = @Chart
      AND it_ibymd >= @Ymd "
        Return DpQueryFirst(Of It)(myCon, SQL, New With {Chart, Ymd}, WSREC.DBDir) IsNot Nothing
    End Function

    Private Sub btn퇴원환자데이터정리_Click(sender As Object, e As EventArgs) Handles btn퇴원환자데이터정리.Click
        ' Requires a chart and a Teymd value. Or evaluates both sides, so neither value may be
        ' Nothing.
        If Trim(_billingRecord.Chart) = "" Or Trim(_billingRecord.Teymd) = "" Then
            Exit Sub
        End If

        dischargeOrderArrangeShow(_billingRecord.Chart, _billingRecord.Ibymd)
    End Sub

End Class
