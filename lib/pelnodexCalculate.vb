' pelnodexCalculate: reads the rows of the treatment tables into the records of
' pelnodexCalculateStructure, and order codes into their read result. The screens load clsCalculate
' at run time through DllReflection("pelnodexCalculate.dll", "clsCalculate") and call it late-bound.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon

Namespace pelnodexCalculate

    Public Class clsCalculate

        ''' <summary>
        ''' A row as record T: each field takes the column named as the field after prefix
        ''' (ch_startymd → Startymd), or the column that renames ("Field=column") give it when the row
        ''' has that column; texts trimmed, numbers by value, fields without a column empty.
        ''' </summary>
        Private Shared Function ReadRecord(Of T As Structure)(row As DataRow, prefix As String, ParamArray renames() As String) As T
            ' Held as ValueType, not Object: an Object argument would be handed on as a copy of the box.
            Dim record As ValueType = New T
            For Each field In GetType(T).GetFields()
                Dim column = prefix & field.Name.ToLower()
                Dim renamed = renames.FirstOrDefault(Function(r) r.StartsWith(field.Name & "="))
                If renamed IsNot Nothing AndAlso row.Table.Columns.Contains(renamed.Substring(field.Name.Length + 1)) Then column = renamed.Substring(field.Name.Length + 1)
                Dim value = If(row.Table.Columns.Contains(column), row(column), Nothing)
                If field.FieldType Is GetType(String) Then
                    field.SetValue(record, Trim(value & ""))
                ElseIf field.FieldType Is GetType(Integer) Then
                    field.SetValue(record, CInt(myVal(value)))
                ElseIf field.FieldType Is GetType(Double) Then
                    field.SetValue(record, myVal(value))
                End If
            Next
            Return CType(record, T)
        End Function

        ''' <summary>The text of column in row, "" when the row has no such column.</summary>
        Private Shared Function Text(row As DataRow, column As String) As String
            Return If(row.Table.Columns.Contains(column), Trim(row(column) & ""), "")
        End Function

        ''' <summary>
        ''' An admission from an it row (with the decrypted jumin as itjumin when selected so): age
        ''' on ymd (today when not given), sex and birthday from the jumin when not stored, the
        ''' previous days (it_etc19) and introducer (it_etc21), the patient's contact details (wj)
        ''' and the type and department of the stay's insurance period that runs on ymd (ich).
        ''' </summary>
        Public Function itReadFromRs(row As DataRow, Optional ymd As String = "") As itRecord
            Dim it = ReadRecord(Of itRecord)(row, "it_", "Jumin=itjumin", "Ilsu=it_etc19", "Introducer=it_etc21")
            If Trim(ymd) = "" Then ymd = Format(Now, "yyyyMMdd")
            it.Jumin = DecryptValue(it.Jumin, Text(row, "it_enctype"))
            it.Age = NaiGaesan(ymd, it.Jumin)
            If it.Sex = "" Then it.Sex = sexSeek(it.Jumin)
            If it.birthDay = "" Then it.birthDay = JuminBirthday(it.Jumin)

            Dim wj = SeekRows("SELECT wj_tel, wj_hptel, wj_juso, wj_post, wj_ptseq, wj_chamgo FROM wj WHERE wj_chart = @p0", WSREC.DBDir, it.Chart)
            If wj.Rows.Count > 0 Then
                it.Tel = Text(wj.Rows(0), "wj_tel") : it.hpTel = Text(wj.Rows(0), "wj_hptel") : it.Juso = Text(wj.Rows(0), "wj_juso")
                it.Post = Text(wj.Rows(0), "wj_post") : it.Ptseq = Text(wj.Rows(0), "wj_ptseq") : it.wjChamgo = Text(wj.Rows(0), "wj_chamgo")
            End If
            ' The period begun by ymd, else the first one the stay has.
            Dim period = SeekRows("SELECT ch_yuhyung, ch_kwamok FROM ich WHERE ch_itauto = @p0 AND ch_dc <> '1' ORDER BY ch_startymd <= @p1 DESC, ch_startymd DESC LIMIT 1", WSREC.DBDir, it.Auto, ymd)
            If period.Rows.Count > 0 Then
                it.Yuhyung = Text(period.Rows(0), "ch_yuhyung") : it.Kwamok = Text(period.Rows(0), "ch_kwamok")
            End If
            Return it
        End Function

        ''' <summary>An insurance period from an ich row; lastRoom (임종실) is ch_etc6 and ToyakIlsu (투약일수) ch_etc10, where the admission screen saves them.</summary>
        Public Function ichReadFromRs(row As DataRow) As ichRecord
            Return ReadRecord(Of ichRecord)(row, "ch_", "lastRoom=ch_etc6", "ToyakIlsu=ch_etc10")
        End Function

        ''' <summary>A treatment day from a jr row (with the decrypted jumin as jrjumin when selected so).</summary>
        Public Function jrReadFromDr(row As DataRow) As jrRecord
            Dim jr = ReadRecord(Of jrRecord)(row, "jr_", "Bigub=jr_bigupyeo", "Jumin=jrjumin")
            jr.Jumin = DecryptValue(jr.Jumin, Text(row, "jr_enctype"))
            Return jr
        End Function

        ''' <summary>A diagnosis from a js row; its name is the one stored with it (js_etc4), else the disease's name on the day (sk).</summary>
        Public Function jsReadFromRs(row As DataRow) As jsRecord
            Dim js = ReadRecord(Of jsRecord)(row, "js_", "skMyung=js_etc4")
            If js.skMyung = "" Then js.skMyung = SeekValue("SELECT sk_kormyung FROM sk WHERE sk_code = @p0 AND sk_ymd <= @p1 ORDER BY sk_ymd DESC LIMIT 1", WSREC.DBDir, Replace(js.skCode, ".", ""), js.Ymd)
            Return js
        End Function

        ''' <summary>A special code from a jc row.</summary>
        Public Function jcReadFromRs(row As DataRow) As jcRecord
            Return ReadRecord(Of jcRecord)(row, "jc_")
        End Function

        ''' <summary>A prescription slip from a kb row.</summary>
        Public Function kbReadFromRs(row As DataRow) As kbRecord
            Return ReadRecord(Of kbRecord)(row, "kb_")
        End Function

        ''' <summary>An order line from a jy row.</summary>
        Public Function jyReadFromRs(row As DataRow) As jyRecord
            Return ReadRecord(Of jyRecord)(row, "jy_", "Gumsaymd=jy_gumymd")
        End Function

        ''' <summary>An order line of the oriental-medicine tables; their extra columns (jy_basis, jy_secode, jy_chim, jy_hyul1-3) are read as the others.</summary>
        Public Function jyReadFromRsH(row As DataRow) As jyRecord
            Return jyReadFromRs(row)
        End Function

        ''' <summary>An order line of the ji tables, which have the columns of jy.</summary>
        Public Function jiReadFromRs(row As DataRow) As jyRecord
            Return jyReadFromRs(row)
        End Function

        ''' <summary>
        ''' The order code on ymd from ys and its price list jk: name and surcharge of the price in
        ''' force on ymd, 항 and 목 (ys_hmcode split 2+2), drug kind. ReadResult tells why the code can't
        ''' be used (unknown, stopped by ymd, no price on ymd); empty when it can. The names and codes
        ''' read are the same for every insurance type (yuhyung).
        ''' </summary>
        Public Function ysReadFromCode(code As String, ymd As String, yuhyung As String) As wysRecord
            Return ysRead("ys", "jk", code, ymd)
        End Function

        ''' <summary>ysReadFromCode on the oriental-medicine code tables (hys, hjk).</summary>
        Public Function ysReadFromCodeH(code As String, ymd As String, yuhyung As String) As wysRecord
            Return ysRead("hys", "hjk", code, ymd)
        End Function

        Private Shared Function ysRead(codeTable As String, priceTable As String, code As String, ymd As String) As wysRecord
            Dim result As New wysRecord With {.Code = Trim(code & ""), .Gasan = "", .hCode = "", .korMyung = "", .mCode = "", .Yakgu = "", .ReadResult = ""}
            Dim found = SeekRows("SELECT ys_code, ys_hmcode, ys_yakgu, ys_jungji, p.jk_kormyung, p.jk_bogasan FROM " & codeTable & " " &
                                 "LEFT JOIN " & priceTable & " p ON p.jk_code = ys_code AND p.jk_ymd = (SELECT MAX(q.jk_ymd) FROM " & priceTable & " q WHERE q.jk_code = ys_code AND q.jk_ymd <= @p1) " &
                                 "WHERE ys_code = @p0 LIMIT 1", WSREC.DBDir, result.Code, ymd)
            If found.Rows.Count = 0 Then result.ReadResult = "등록되지 않은 코드입니다." : Return result
            Dim row = found.Rows(0)
            result.Code = Text(row, "ys_code")
            result.hCode = Strings.Left(Text(row, "ys_hmcode"), 2)
            result.mCode = Mid(Text(row, "ys_hmcode"), 3, 2)
            result.Yakgu = Text(row, "ys_yakgu")
            result.korMyung = Text(row, "jk_kormyung")
            result.Gasan = Text(row, "jk_bogasan")
            If Text(row, "ys_jungji") <> "" AndAlso Text(row, "ys_jungji") <= ymd Then
                result.ReadResult = "사용이 중지된 코드입니다."
            ElseIf IsDBNull(row("jk_kormyung")) Then
                result.ReadResult = "적용일자의 수가가 없습니다."
            End If
            Return result
        End Function

    End Class

End Namespace
