Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon

Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Converts the visits of the before conditions over Symd..Eymd to the after conditions, month by
    ''' month, each month in one transaction together with its history rows; then the lists kept by
    ''' period. True when at least one visit was converted. A month whose conversion fails is rolled
    ''' back and ends the run with YuhyungConvException.
    ''' </summary>
    Private Function yuhyungConvStart() As Boolean
        Dim clsCalculate As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")
        Dim wjR As New wjtRecord With {.Mansung = DpQueryFirst(Of String)(myCon, "SELECT wj_mansung FROM wj WHERE wj_chart = @Chart", New With {_beforeRecord.Chart}, WSREC.DBDir) & ""}
        Dim itR As New ittRecord With {.Chart = _beforeRecord.Chart}
        Dim converted As Boolean = False
        Dim Ym As String = Strings.Left(_beforeRecord.Symd, 6)

        baseTableCheck()
        Do While Ym <= Strings.Left(_beforeRecord.Eymd, 6)
            Dim month As String = Ym
            ' The month runs from its first day (or Symd) to its last day (or Eymd).
            Dim Fymd As String = If(month = Strings.Left(_beforeRecord.Symd, 6), _beforeRecord.Symd, month & "01")
            Dim Lymd As String = If(month = Strings.Left(_beforeRecord.Eymd, 6), _beforeRecord.Eymd, month & NalsuGaesan2(Strings.Left(month, 4), Mid(month, 5, 2)))
            If monthTableCheck(month) Then
                lblInfor.Text = Format(myVal(month), "0000년 00월") & " 변환중..."
                Transaction(myCon, Sub()
                                       Dim monthDone As Boolean
                                       If DpQueryFirst(Of Long)(myCon, "SELECT COUNT(*) FROM " & _beforeRecord.jrTable & visitWhere("jr") & " AND jr_dc <> '1' ", visitKey(_beforeRecord, Fymd, Lymd), _beforeRecord.dbName) > 0 Then
                                           If Not jinryoConv(month, Fymd, Lymd, wjR, itR, clsCalculate, monthDone) Then
                                               Throw New YuhyungConvException(Format(myVal(month), "0000년 00월") & " 자료를 변환하지 못했습니다.")
                                           End If
                                           If Trim(_beforeRecord.DataGubun) = "1" Then historyConv(Fymd, Lymd)
                                           converted = True
                                       End If
                                   End Sub)
            End If
            Ym = Format(DateAdd("m", 1, Format(myVal(month & "01"), "0000-00-00")), "yyyyMM")
        Loop

        If converted And Trim(_beforeRecord.DataGubun) = "1" Then
            Transaction(myCon, Sub()
                                   jdConv() : jsdConv() : progressConv() : careConv() : fixedFormConv() : drugJojeConv()
                               End Sub)
        End If
        Return converted
    End Function

    ''' <summary>
    ''' Replaces the history rows of the period's converted visits: the before side's rows go, and each
    ''' after-side visit is copied in again from its jc, jy and js rows.
    ''' </summary>
    Private Sub historyConv(Fymd As String, Lymd As String)
        DpExecute(myCon, "DELETE FROM " & _beforeRecord.ddTable & visitWhere("dd"), visitKey(_beforeRecord, Fymd, Lymd), WSREC.DBDir)
        For Each visit In DpQuery(Of convertedVisit)(myCon, "SELECT jr_auto, jr_ymd, jr_chojae, jr_username, jr_bohungubun FROM " & _afterRecord.jrTable & visitWhere("jr") & " AND jr_dc <> '1' ", visitKey(_afterRecord, Fymd, Lymd), _afterRecord.dbName)
            historyInsert(_afterRecord.ddTable, _afterRecord.dbName, New jrRecRecrod With {
                          .Auto = visit.Auto, .Saup = _afterRecord.Saup, .Weibgu = _afterRecord.Weibgu, .Chart = _afterRecord.Chart, .Yuhyung = _afterRecord.Yuhyung,
                          .Jinchal = _afterRecord.Jinchal, .Ymd = visit.Ymd, .Chojae = visit.Chojae, .Username = visit.Username, .bohunGubun = visit.bohunGubun}, _afterRecord.Hanbang)
        Next
    End Sub

    ''' <summary>One converted visit as historyConv reads it (columns jr_* less their prefix).</summary>
    Private Class convertedVisit
        Public Property Auto As Double
        Public Property Ymd As String = ""
        Public Property Chojae As String = ""
        Public Property Username As String = ""
        Public Property bohunGubun As String = ""
    End Class

    ''' <summary>
    ''' The conditions of one side's visits over @Fymd..@Lymd on the columns of the prefix (jr, dd); the
    ''' room "00" stands for every room.
    ''' </summary>
    Private Shared Function visitWhere(prefix As String) As String
        Return String.Format(" WHERE {0}_saup = @Saup AND {0}_weibgu = @Weibgu AND {0}_chart = @Chart AND {0}_yuhyung = @Yuhyung " &
                             " AND (@Jinchal = '00' OR {0}_jinchal = @Jinchal) AND {0}_ymd BETWEEN @Fymd AND @Lymd ", prefix)
    End Function

    Private Shared Function visitKey(side As yuhyungConvRecord, Fymd As String, Lymd As String) As Object
        Return New With {side.Saup, side.Weibgu, side.Chart, side.Yuhyung, side.Jinchal, Fymd, Lymd}
    End Function

    ''' <summary>
    ''' Moves the sd rows of the old visit (ojrR) onto the new visit's keys (jrR); when the new visit has
    ''' its own already, the old ones are removed instead. False when the old visit has none.
    ''' </summary>
    Private Function sdConvOne(ByVal ojrR As jrRecord, ByVal jrR As jrRecord) As Boolean
        If Not sdExist(ojrR) Then Return False
        If ojrR.Saup = jrR.Saup And ojrR.Weibgu = jrR.Weibgu And ojrR.Yuhyung = jrR.Yuhyung And ojrR.Jinchal = jrR.Jinchal Then Return True
        If sdExist(jrR) Then
            sdDelete(ojrR)
        Else
            DpExecute(myCon, "UPDATE sd SET sd_saup = @nSaup, sd_weibgu = @nWeibgu, sd_yuhyung = @nYuhyung, sd_jinchal = @nJinchal " &
                      " WHERE sd_saup = @Saup AND sd_weibgu = @Weibgu AND sd_chart = @Chart AND sd_yuhyung = @Yuhyung AND sd_jinchal = @Jinchal AND sd_ymd = @Ymd ",
                      New With {ojrR.Saup, ojrR.Weibgu, ojrR.Chart, ojrR.Yuhyung, ojrR.Jinchal, ojrR.Ymd,
                                .nSaup = jrR.Saup, .nWeibgu = jrR.Weibgu, .nYuhyung = jrR.Yuhyung, .nJinchal = jrR.Jinchal}, WSREC.DBDir)
        End If
        Return True
    End Function

End Class
