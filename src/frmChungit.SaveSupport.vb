' Supports saving on the inpatient form: spotting whether the current inpatient differs from a
' loaded record, removing a grid row's ich and ichlog entries, and collecting a bed reason through
' a modal dialog. bedReasonShow takes both strings by reference, so the caller receives the
' dialog's values.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModels
Imports pelnodexModCommon
Imports FarPoint.Win
Imports DevExpress.XtraEditors

Partial Public Class frmChungit
	Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True when any compared field of CurrentInpatient differs from titR. Text fields are
    ''' trimmed first, so "A " equals "A", while sangKumak is compared as is. Or rather than OrElse
    ''' evaluates every comparison.
    ''' </summary>
    Private Function itChangingCheck(titR As itRecord) As Boolean
        itChangingCheck = False

        With CurrentInpatient
            If Trim(.IbTime) <> Trim(titR.IbTime) Or Trim(.Fymd) <> Trim(titR.Fymd) Or Trim(.Chojae) <> Trim(titR.Chojae) Or
                Trim(.Chamoney) <> Trim(titR.Chamoney) Or Trim(.Sikdae) <> Trim(titR.Sikdae) Or Trim(.doLoad) <> Trim(titR.doLoad) Or
                Trim(.ibLoad) <> Trim(titR.ibLoad) Or Trim(.Chamgo) <> Trim(titR.Chamgo) Or Trim(.Gongsang) <> Trim(titR.Gongsang) Or
                Trim(.Gongje) <> Trim(titR.Gongje) Or Trim(.drgCode) <> Trim(titR.drgCode) Or Trim(.Etc1) <> Trim(titR.Etc1) Or
                Trim(.Etc2) <> Trim(titR.Etc2) Or Trim(.Etc3) <> Trim(titR.Etc3) Or Trim(.Etc4) <> Trim(titR.Etc4) Or Trim(.Etc5) <> Trim(titR.Etc5) Or
                Trim(.Ing) <> Trim(titR.Ing) Or Trim(.Np) <> Trim(titR.Np) Or Trim(.Group) <> Trim(titR.Group) Or Trim(.sangGubun) <> Trim(titR.sangGubun) Or
                .sangKumak <> titR.sangKumak Or Trim(.Etc6) <> Trim(titR.Etc6) Or Trim(.Etc7) <> Trim(titR.Etc7) Or Trim(.Etc8) <> Trim(titR.Etc8) Or
                Trim(.Etc9) <> Trim(titR.Etc9) Or Trim(.Etc10) <> Trim(titR.Etc10) Or Trim(.Etc11) <> Trim(titR.Etc11) Or Trim(.Etc12) <> Trim(titR.Etc12) Or
                Trim(.Etc13) <> Trim(titR.Etc13) Or Trim(.Etc14) <> Trim(titR.Etc14) Or Trim(.Etc15) <> Trim(titR.Etc15) Or
                Trim(.highRisk) <> Trim(titR.highRisk) Then
                itChangingCheck = True
            End If
        End With
    End Function

    Private Sub rowDeleted(Row As Integer)
        Dim SQL As String = ""
        Dim Auto As Double

        With sprChung.ActiveSheet
            Auto = 0
            ' A blank or non-numeric cell in column 20 leaves Auto at 0, which skips both
            ' statements; a cell of 1234 gives WHERE ch_auto = 1234.
            If IsNumeric(.GetText(Row, 20)) = True Then Auto = CDbl(.GetText(Row, 20))
        End With

        If Auto <> 0 Then
            ' The log row is flagged with the current timestamp and user before the ich row is
            ' deleted. Each statement has its own Try, so a failed update still lets the delete
            ' run, and each failure is logged with its SQL.
            Try
                SQL = " UPDATE ichlog SET "
                SQL += " ch_dc = '1', "
                SQL += " ch_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                SQL += " ch_dcuser = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(CurrentUser.ID, "")) & "' "
                SQL += " WHERE ch_auto = " & Auto & " "
                My_EXECUTE(myCon, SQL, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(SQL, True)
            End Try

            Try
                SQL = " DELETE FROM ich "
                SQL += " WHERE ch_auto = " & Auto & " "
                My_EXECUTE(myCon, SQL, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(SQL, True)
            End Try
        End If
    End Sub


    Private Function bedReasonShow(ByRef bedReason As String, ByRef bedReasonText As String) As Boolean
        Dim frm As New frmBedReason

        frm.bedReason = bedReason
        frm.bedReasonText = bedReasonText
        frm.okClicked = False
        ' If firstSetting returns False, the dialog is not shown, okClicked stays False, and the
        ' function returns False after the message.
        If frm.firstSetting = True Then
            frm.ShowDialog()
        End If

        ' Values are copied back even when the user did not confirm.
        bedReason = frm.bedReason
        bedReasonText = frm.bedReasonText
        frm.Dispose()

        If frm.okClicked = False Then
            MsgBox("자동차보험환자가 2019년 7월 1일부터 2,3인실에 입원하는 경우 2,3인실 입원 사유를 선택하여야합니다.!!", MsgBoxStyle.Information, "예 시 회 사 (주)")
            bedReasonShow = False
        Else
            frm = Nothing
            bedReasonShow = True
            Exit Function
        End If
    End Function

End Class
