' Loads a record into the conversion form as a before record and an after record, then sets the
' form's options, date pickers and site combos from them. Optional override arguments change the
' before record, while the after record keeps the base values for some fields.
Imports pelnodexModComSpread
Imports pelnodexModCommon

Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    Public Function firstSetting(ByVal dataGubun As String, ByVal Saup As String,
                                 ByVal Weibgu As String, ByVal Chart As String,
                                 ByVal Yuhyung As String, ByVal Jinchal As String,
                                 ByVal Suname As String, ByVal Ymd As String,
                                 ByVal tHanbang As Boolean, Optional ByVal oSaup As String = "",
                                 Optional ByVal oJinchal As String = "", Optional ByVal Eymd As String = "",
                                 Optional ByVal oWeibgu As String = "") As Boolean

        Call modComSpread.SpreadSetCursor(Me)

        firstSetting = False

        ' Each optional override replaces its base argument here only when it is non-blank. Symd
        ' and Eymd both start at Ymd, and a non-blank Eymd then replaces the end date.
        With _beforeRecord
            .DataGubun = dataGubun
            .Saup = Saup
            If Trim(oSaup) <> "" Then .Saup = oSaup
            .Weibgu = Weibgu
            If Trim(oWeibgu) <> "" Then .Weibgu = oWeibgu
            .Chart = Chart
            .Yuhyung = Yuhyung
            .Jinchal = Jinchal
            If Trim(oJinchal) <> "" Then .Jinchal = oJinchal
            .Suname = Suname
            .Ymd = Ymd
            .Symd = Ymd
            .Eymd = Ymd
            If Trim(Eymd) <> "" Then .Eymd = Eymd
            .Hanbang = tHanbang
        End With

        ' The after record copies the before record except for Saup, Jinchal and, when oWeibgu is
        ' given, Weibgu, which take the base arguments instead. For example, Saup "01" with oSaup
        ' "02" gives the before record "02" and the after record "01".
        With _afterRecord
            .DataGubun = _beforeRecord.DataGubun
            .Saup = Saup
            .Weibgu = _beforeRecord.Weibgu
            If Trim(oWeibgu) <> "" Then .Weibgu = Weibgu
            .Chart = _beforeRecord.Chart
            .Yuhyung = _beforeRecord.Yuhyung
            .Jinchal = Jinchal
            .Suname = _beforeRecord.Suname
            .Hanbang = _beforeRecord.Hanbang
            .Ymd = _beforeRecord.Ymd
            .Symd = _beforeRecord.Symd
            .Eymd = _beforeRecord.Eymd
        End With

        If Trim(_beforeRecord.Chart) <> "" Then Call injukSetting()

        If Trim(dataGubun) = "2" Then optChungData.Checked = True

        If tHanbang Then optHanbang.Checked = True

        ' Symd and Eymd are eight-digit yyyymmdd strings; converting them to a number and
        ' formatting with "0000-00-00" inserts the dashes the picker value needs.
        dtpSymd.Value = Format(modCommon.myVal(_beforeRecord.Symd), "0000-00-00")
        dtpEymd.Value = Format(modCommon.myVal(_beforeRecord.Eymd), "0000-00-00")

        ' Both site combos are filled by the before record's Hanbang flag, so the before and after
        ' lists match; the first business is chosen only when no record gave one.
        Call saupComboSet(cmbSaup_B, _beforeRecord.Hanbang, Trim(_beforeRecord.Chart) = "")
        Call saupComboSet(cmbSaup_A, _beforeRecord.Hanbang, Trim(_beforeRecord.Chart) = "")


        firstSetting = True

    End Function

End Class
