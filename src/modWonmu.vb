' Lookup and calculation helpers for inpatient records. The query helpers build one MySQL SELECT
' by string concatenation, pass string values through SqlEsc, run it with My_SELECT on the shared
' myCon connection against WSREC.DBDir, read the first row and dispose the DataTable. Many catch
' query failures, log the SQL with ErrLog2 and return an empty string, zero or False, so a caller
' cannot tell a failure from a missing row; others have no Try and let errors reach the caller.
' Dates are 8-digit yyyyMMdd strings compared as text, and day counts reshape them to the
' 0000-00-00 pattern before DateDiff. IbwonIlsuSeek hands each ich segment to npIlsuSeek to total
' days per doctor kwamok, and the remaining members map short codes to labels, fill a combo box,
' rebuild a table definition or save a spreadsheet.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports DevComponents.DotNetBar
Imports welvaVik.Reservation.Controller
Imports System.Text

Module modWonmu
    ''' <summary>
    ''' Value type whose field names share the bs table's column names (bs_dong, bs_sil, bs_bed,
    ''' bs_symd, bs_eymd, bs_yewe, bs_etc2); Bed is the only Integer field, and because it is a
    ''' Structure, assignment copies every field.
    ''' </summary>
    Public Structure bsRecord
        Dim Dong As String
        Dim Sil As String
        Dim Bed As Integer
        Dim Symd As String
        Dim Eymd As String
        Dim Sex As String
        Dim Chamgo As String
        Dim Username As String
        Dim Gubun As String
        Dim Yewe As String
        Dim ysCode As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
    End Structure

    ''' <summary>
    ''' RECODE and rIT are module-level fields, so one copy of each is shared by every caller for
    ''' the life of the process.
    ''' </summary>
    Public RECODE As String
    Public rIT As Itdata
    ''' <summary>
    ''' Every field is a String, and the names line up with it table columns read elsewhere in this
    ''' module, such as it_chart, it_ibymd, it_suname, it_teymd and it_fymd.
    ''' </summary>
    Public Structure Itdata
        Dim Byungsil As String
        Dim Chart As String
        Dim Ibymd As String
        Dim Jinchal As String
        Dim Jumin As String
        Dim Suname As String
        Dim Teymd As String
        Dim Saup As String
        Dim Fymd As String
    End Structure

    ''' <summary>
    ''' Declared without Ansi or Unicode, so VB marshals the strings as ANSI to match the A entry
    ''' point. Per the Win32 API it writes lpString under the section and key of the named INI file
    ''' and returns nonzero on success.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Per the Win32 API, fills lpReturnedString (the caller must give it a capacity of at least
    ''' nSize), falls back to lpDefault when the key is absent, and returns the number of characters
    ''' copied.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The native call returns the milliseconds since Windows started as an unsigned 32-bit value,
    ''' which wraps after about 49.7 days.
    ''' </summary>
    Private Declare Function timeGetTimeNative Lib "winmm.dll" Alias "timeGetTime" () As UInteger

    ''' <summary>
    ''' Widening the UInteger into Long keeps every reading non-negative, so a value above 2^31 does
    ''' not turn negative as it would in a signed Integer.
    ''' </summary>
    Public Function timeGetTime() As Long
        Return timeGetTimeNative()
    End Function

    ''' <summary>
    ''' Value &amp; "" turns Nothing into an empty string before MySqlHelper.EscapeString
    ''' backslash-escapes quotes and other special characters. Every use in this module places the
    ''' result inside a single-quoted SQL literal.
    ''' </summary>
    Private Function SqlEsc(ByVal Value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Value & "")
    End Function

    ''' <summary>
    ''' Puts a two-digit century in front of the first six characters of Jumin, chosen by the
    ''' seventh character: 0 or 9 give 18; 3, 4, 7 or 8 give 20; every other character gives 19.
    ''' Example: "050301" followed by "3" returns "20050301", and "900101" followed by "1" returns
    ''' "19900101".
    ''' </summary>
    Public Function birthDaySeek(Jumin As String) As String
		Dim retVal As String = Left(Jumin, 6)
		Dim preGubun As String = Mid(Jumin, 7, 1)

		Select Case preGubun
			Case "0", "9"
				retVal = "18" & retVal

			Case "3", "4"
				retVal = "20" & retVal

			Case "5", "6"
				retVal = "19" & retVal

			Case "7", "8"
				retVal = "20" & retVal

			' An empty or short Jumin also lands here, because Mid returns "" past the end; the
			' result is then "19" followed by whatever Left could take, for example just "19" for
			' an empty input.
			Case Else
				retVal = "19" & retVal

		End Select

		Return retVal

	End Function
	''' <summary>
	''' Loads one ich row by its numeric ch_auto key into tchR, using the late-bound ichReadFromRs
	''' of the object that DllReflection creates. Returns False after logging when the query throws,
	''' and False when no row matches; tchR is assigned only on success.
	''' </summary>
	Public Function chReadFromAuto(ByRef tchR As ichRecord, ByVal chAuto As Double) As Boolean
        Dim mySql As String = ""
        Dim mR As DataTable
		' Declared As Object, so ichReadFromRs is resolved at run time. The object is created
		' before the query runs, so it exists even when the query fails.
		Dim [MyClass] As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")

		Try
			mySql = " SELECT * FROM ich "
            ' chAuto is a Double joined as a bare number, so this predicate has no quotes and does
            ' not go through SqlEsc.
            mySql = mySql & " WHERE ch_auto = " & chAuto & " "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return False
        End Try

        If mR.Rows.Count = 0 Then
            mR.Dispose()
            mR = Nothing
            Return False
        End If

        ' Each pass overwrites tchR, so if more than one row matched, the last row returned wins.
        For Each row As DataRow In mR.Rows
            tchR = [MyClass].ichReadFromRs(row)
        Next

        mR.Dispose()
        mR = Nothing
        [MyClass] = Nothing

        Return True

    End Function
    ''' <summary>
    ''' Returns the smallest non-empty it_etc12 among the it rows that share Chart and Fymd and
    ''' whose it_ibymd is strictly before Ibymd, so the admission on Ibymd itself is excluded. ASC
    ''' on text puts the earliest date first when the values are 8-digit yyyyMMdd strings. Returns
    ''' "" on no match or a failed query.
    ''' </summary>
    Public Function firstWDRGDateSeek(Chart As String, Fymd As String, Ibymd As String) As String
        Dim retVal As String = ""
		Dim mySql As String = ""
        Dim mR As DataTable

        Try
			mySql = " SELECT it_etc12 FROM it "
            mySql = mySql & " WHERE it_chart = '" & SqlEsc(Chart) & "' "
            mySql = mySql & " AND it_fymd = '" & SqlEsc(Fymd) & "' "
            mySql = mySql & " AND it_ibymd < '" & SqlEsc(Ibymd) & "' "
            mySql += " AND it_etc12 <> '' "
            mySql += " ORDER BY it_etc12 ASC "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return ""
        End Try

        If mR.Rows.Count = 0 Then
            retVal = ""
        Else
            retVal = Trim(mR.Rows(0).Item("it_etc12") & "")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Looks up kt_myung for the code made by putting "48" in front of iGroup; for example, iGroup
    ''' "07" searches kt_code '4807'. Only the first row is read, and "" is returned on no match or
    ''' error.
    ''' </summary>
    Public Function groupNameSeek(ByVal iGroup As String) As String
        Dim retVal As String = ""
		Dim mySql As String = ""
        Dim mR As DataTable

        Try
			mySql = " SELECT kt_myung FROM kt "
            mySql = mySql & " WHERE kt_code = '48" & SqlEsc(iGroup) & "' "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return ""
        End Try

        If mR.Rows.Count = 0 Then
            retVal = ""
        Else
            retVal = Trim(mR.Rows(0).Item("kt_myung") & "")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Matches kt rows whose code starts with "16" and whose third and fourth characters equal
    ''' Kwamok; for example, Kwamok "03" matches codes beginning '1603'. A matching row with a blank
    ''' name yields the placeholder text rather than "", so a caller can tell a code that was found
    ''' without a name from a missing code.
    ''' </summary>
    Public Function IbKwamokNameSeek(ByVal Kwamok As String) As String
        Dim retVal As String = ""
		Dim mySql As String = ""
        Dim mR As DataTable
        Dim mValue As String

        Try

            mySql = " SELECT kt_myung FROM kt "
            mySql += " WHERE LEFT(kt_code, 2) = '16' "
            mySql = mySql & " AND MID(kt_code, 3, 2) = '" & SqlEsc(Kwamok) & "' "

			mR = My_SELECT(myCon, mySql, WSREC.DBDir)

		Catch ex As Exception
			ErrLog2(mySql, True)
			Return ""
		End Try

		If mR.Rows.Count = 0 Then
			retVal = ""
		Else
			mValue = Trim(mR.Rows(0).Item("kt_myung") & "")
			If Trim(mValue) = "" Then mValue = "과목명미입력"

			retVal = mValue
		End If

		mR.Dispose()
		mR = Nothing

		Return retVal
	End Function


    ''' <summary>
    ''' Counts inpatient days for one chart and first admission date FIbymd. ibIlsu gets the days
    ''' from Ibymd through Eymd covered by ich segments, and ibTermIlsu the part of those days
    ''' inside Symd..Eymd. npIlsu and npTermIlsu get the same two counts restricted by npIlsuSeek,
    ''' which is called once per segment. All four ByRef totals are reset to 0 first, and the query
    ''' has no Try, so a database error reaches the caller.
    ''' </summary>
    Public Sub IbwonIlsuSeek(ByVal Chart As String, ByVal FIbymd As String _
                                , ByVal Ibymd As String, ByVal Teymd As String _
                                , ByVal Symd As String, ByVal Eymd As String _
                                 , ByRef ibIlsu As Long, ByRef ibTermIlsu As Long _
                                 , ByRef npIlsu As Long, ByRef npTermIlsu As Long)

        Dim mySql As String = ""
		Dim mRic As DataTable

		ibIlsu = 0
        ibTermIlsu = 0
        npIlsu = 0
        npTermIlsu = 0

        ' Only ich rows with ch_jabo '0' that start on or before Eymd are read, newest start
        ' first. The loop below therefore works backwards in time and stops at the first segment
        ' that ends before Ibymd.
        mySql = $"
		SELECT ch_startymd, ch_endymd FROM ich 
		WHERE ch_chart = '{SqlEsc(Chart)}' 
		AND ch_ibymd = '{SqlEsc(FIbymd)}' 
		AND ch_startymd <= '{SqlEsc(Eymd)}' 
		AND ch_jabo = '0' 
		ORDER BY ch_startymd DESC "

		mRic = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mRic.Rows.Count > 0 Then

			For Each rIC As DataRow In mRic.Rows
				Dim preFymd As String = Trim(rIC.Item("ch_startymd") & "")
				Dim preLymd As String = Trim(rIC.Item("ch_endymd") & "")

				' Rows whose start date does not parse are skipped. A blank end date means the
				' segment is still open, and it is treated as ending on Eymd.
				If IsDate(Format(myVal(preFymd), "0000-00-00")) = False Then
					Continue For
				End If

				If Trim(preLymd) <> "" Then
					If IsDate(Format(myVal(preLymd), "0000-00-00")) = False Then
						Continue For
					End If
				Else
					preLymd = Eymd
				End If

				' When a discharge date Teymd is given, segments starting after it are ignored; a
				' blank Teymd turns this check off.
				If Trim(Teymd) <> "" Then
					If Trim(preFymd) > Trim(Teymd) Then
						Continue For
					End If
				End If

				' Because rows come newest start first, once a segment ends before Ibymd the loop
				' exits and older rows are never examined.
				If Trim(preLymd) < Trim(Ibymd) Then
					Exit For
				End If

				' Clamps the segment to Ibymd..Eymd. The text comparisons order dates correctly
				' for equal-length yyyyMMdd strings.
				If Trim(preFymd) < Trim(Ibymd) Then
					preFymd = Ibymd
				End If

				If Trim(preLymd) > Trim(Eymd) Then
					preLymd = Eymd
				End If

				' Inclusive day count: DateDiff gives the gap, and +1 counts both ends. Example
				' with Ibymd 20240101, Symd 20240301, Eymd 20240331 and an open segment starting
				' 20240215: the end becomes 20240331, so ibIlsu gains 46 (15 February days plus 31
				' March days). Because the start is before Symd, ibTermIlsu gains 31, counted from
				' Symd.
				ibIlsu += DateDiff("d", Format(myVal(preFymd), "0000-00-00"), Format(myVal(preLymd), "0000-00-00")) + 1
				If Trim(preFymd) <= Trim(Eymd) And Trim(preLymd) >= Trim(Symd) Then
					If Trim(preFymd) < Trim(Symd) Then
						ibTermIlsu += DateDiff("d", Format(myVal(Symd), "0000-00-00"), Format(myVal(preLymd), "0000-00-00")) + 1
					Else
						ibTermIlsu += DateDiff("d", Format(myVal(preFymd), "0000-00-00"), Format(myVal(preLymd), "0000-00-00")) + 1
					End If
				End If

				' ptFymd..ptLymd is the segment cut to Symd..Eymd and becomes the term window
				' passed to npIlsuSeek. Since preLymd is already capped at Eymd, ptLymd equals
				' preLymd here.
				Dim ptFymd = Trim(preFymd)
				If Trim(ptFymd) < Trim(Symd) Then
					ptFymd = Symd
				End If

				Dim ptLymd = Trim(preLymd)
				If Trim(ptLymd) > Trim(Eymd) Then
					ptLymd = Eymd
				End If

				' npIlsuSeek adds to npIlsu and npTermIlsu and never resets them, so its results
				' accumulate across every segment of this loop.
				npIlsuSeek(Chart, FIbymd, Ibymd, preFymd, preLymd, ptFymd, ptLymd, npIlsu, npTermIlsu)

			Next

		End If

		mRic.Dispose()
		mRic = Nothing

	End Sub
	''' <summary>
	''' Returns the it_auto of the first it row for Chart and Ibymd, converted implicitly to Double,
	''' or 0 when there is no row or the query throws.
	''' </summary>
	Public Function itAutoSeek(ByVal Chart As String, ByVal Ibymd As String) As Double
        Dim retVal As Double
		Dim mySql As String = ""
		Dim mR As DataTable

		Try
			mySql = " SELECT it_auto FROM it "
            mySql = mySql & " WHERE it_chart = '" & SqlEsc(Chart) & "' "
            mySql = mySql & " AND it_ibymd = '" & SqlEsc(Ibymd) & "' "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return 0
        End Try

		If mR.Rows.Count = 0 Then
			retVal = 0
		Else
			retVal = mR.Rows(0).Item("it_auto")
		End If

		mR.Dispose()
		mR = Nothing

		Return retVal

	End Function
	''' <summary>
	''' LAST_INSERT_ID() is a per-connection MySQL value, not a column of ich. Every ich row
	''' matching itAuto, Chart and Ibymd yields the same number: the last auto-increment id
	''' generated in myCon's session. The result is that id when at least one such row exists, and 0
	''' when none does or the query fails.
	''' </summary>
	Public Function ichAutoSeek(ByVal itAuto As Double, ByVal Chart As String, ByVal Ibymd As String) As Double
        Dim retVal As Double
		Dim mySql As String = ""
        Dim mR As DataTable

		Try
			mySql = " SELECT LAST_INSERT_ID() AS chauto FROM ich "
            mySql = mySql & " WHERE ch_itauto = " & itAuto & " "
            mySql = mySql & " AND ch_chart = '" & SqlEsc(Chart) & "' "
            mySql = mySql & " AND ch_ibymd = '" & SqlEsc(Ibymd) & "' "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
		Catch ex As Exception
            ErrLog2(mySql, True)
            Return 0
        End Try

		If mR.Rows.Count = 0 Then
			retVal = 0
		Else
			' DataTable column lookup falls back to a case-insensitive match, so "chAuto" finds
			' the alias chauto. The trimmed string is then converted implicitly to Double.
			retVal = Trim(mR.Rows(0).Item("chAuto") & "")
		End If

		mR.Dispose()
		mR = Nothing

		Return retVal

	End Function
	''' <summary>
	''' Returns bs_bed from the bs row for sDong and sSil whose bs_symd..bs_eymd range contains Ymd,
	''' taking the one with the latest bs_symd when ranges overlap. Val turns a blank or non-numeric
	''' bs_bed into 0, the same result as no row or a failed query.
	''' </summary>
	Public Function bsCountSeek(ByVal sDong As String, ByVal sSil As String, ByVal Ymd As String) As Integer
        Dim retVal As Integer
		Dim mySql As String = ""
        Dim mR As DataTable

		Try
			mySql = " SELECT * FROM bs "
            mySql = mySql & " WHERE bs_dong = '" & SqlEsc(sDong) & "' "
            mySql = mySql & " AND bs_sil = '" & SqlEsc(sSil) & "' "
            mySql = mySql & " AND bs_symd <= '" & SqlEsc(Ymd) & "' "
            mySql = mySql & " AND bs_eymd >= '" & SqlEsc(Ymd) & "' "
            mySql += " ORDER BY bs_symd DESC "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return 0
        End Try

		If mR.Rows.Count = 0 Then
			retVal = 0
		Else
			retVal = Val(Trim(mR.Rows(0).Item("bs_bed") & ""))
		End If

		mR.Dispose()
		mR = Nothing

		Return retVal

	End Function
	''' <summary>
	''' True when at least one bs row for Dong and Sil has a range containing Ymd, with both ends
	''' inclusive. False on no row or a failed query.
	''' </summary>
	Public Function bsExist(ByVal Dong As String, ByVal Sil As String, ByVal Ymd As String) As Boolean
        Dim retVal As Boolean
		Dim mySql As String = ""
        Dim mR As DataTable

        Try
			mySql = " SELECT bs_bed FROM bs "
            mySql = mySql & " WHERE bs_dong = '" & SqlEsc(Dong) & "' "
            mySql = mySql & " AND bs_sil = '" & SqlEsc(Sil) & "' "
            mySql = mySql & " AND bs_symd <= '" & SqlEsc(Ymd) & "' "
            mySql = mySql & " AND bs_eymd >= '" & SqlEsc(Ymd) & "' "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return False
        End Try

        If mR.Rows.Count = 0 Then
            retVal = False
        Else
            retVal = True
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Finds the bsh row for one it record, chart and admission date on exactly Ymd, and returns
    ''' its bsh_auto, or 0 when there is none or the query fails.
    ''' </summary>
    Public Function bshAutoSeek(ByVal itAuto As Double, ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String) As Double
		Dim retVal As Double
		Dim mySql As String = ""
		Dim mR As DataTable

		Try
			mySql = " SELECT bsh_auto FROM bsh "
            mySql = mySql & " WHERE bsh_itauto = " & itAuto & " "
            mySql = mySql & " AND bsh_chart = '" & SqlEsc(Chart) & "' "
            mySql = mySql & " AND bsh_ibymd = '" & SqlEsc(Ibymd) & "' "
            mySql = mySql & " AND bsh_ymd = '" & SqlEsc(Ymd) & "' "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return 0
        End Try

        If mR.Rows.Count = 0 Then
            retVal = 0
        Else
            retVal = mR.Rows(0).Item("bsh_auto")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Maps it_gubun codes to labels. A blank code, or any code other than "1" and "2", gets the
    ''' third label, so the result is never empty.
    ''' </summary>
    Public Function itGubunNameSeek(ByVal ItGubun As String) As String
        Dim retVal As String
        Dim preData = Trim(ItGubun)

        Select Case preData
            Case "1" : retVal = "분리"
            Case "2" : retVal = "퇴원"
            Case Else : retVal = "계속"
        End Select

        Return retVal

    End Function
    ''' <summary>
    ''' Reads the it row with it_auto = itAuto, selecting every column plus the expression
    ''' Decryptsql("it_jumin", "itjumin") returns, and converts the first row through the late-bound
    ''' itReadFromRs. Returns False on error or no row, leaving titR unchanged.
    ''' </summary>
    Public Function itReadFromAuto(ByRef titR As itRecord, ByVal itAuto As Double) As Boolean
        Dim mySql As String = ""
        Dim mR As DataTable
		Dim [MyClass] As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")

		Try
			mySql = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
            mySql = mySql & " WHERE it_auto = " & itAuto & " "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return False
        End Try

        If mR.Rows.Count = 0 Then
            mR.Dispose()
            mR = Nothing
            Return False
        End If

        titR = [MyClass].itReadFromRs(mR.Rows(0))

        mR.Dispose()
        mR = Nothing
        [MyClass] = Nothing

        Return True

    End Function
    ''' <summary>
    ''' Builds one of two queries. With ibwonJupsu True or Ibymd blank, it looks for an admission of
    ''' Chart that started on or before today and either has it_gubun other than '2' or has it_teymd
    ''' today or later. Otherwise it matches it_ibymd exactly. There is no ORDER BY, so when several
    ''' rows qualify, titR is filled from whichever row the server returns first.
    ''' </summary>
    Public Function itReadFromChart(ByRef titR As itRecord, ByVal Chart As String, ByVal Ibymd As String, Optional ByVal ibwonJupsu As Boolean = False) As Boolean
        Dim mySql As String = ""
        Dim mR As DataTable
        Dim [MyClass]

        Try
            If ibwonJupsu = True Then
                mySql = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
                mySql = mySql & " WHERE it_chart = '" & SqlEsc(Chart) & "' "
                ' Format(Date.Now, "yyyyMMdd") gives the local machine date, for example 20240315,
                ' so "today" follows this PC's clock.
                mySql += " AND it_ibymd <= '" & Format(Date.Now, "yyyyMMdd") & "' "
                mySql += " AND ( it_gubun <> '2' "
                mySql += " OR ( it_gubun = '2' AND it_teymd >= '" & Format(Date.Now, "yyyyMMdd") & "' )) "

                mR = My_SELECT(myCon, mySql, WSREC.DBDir)
            Else
                mySql = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
                mySql = mySql & " WHERE it_chart = '" & SqlEsc(Chart) & "' "
                If Ibymd = "" Then
                    mySql += " AND it_ibymd <= '" & Format(Date.Now, "yyyyMMdd") & "' "
                    mySql += " AND ( it_gubun <> '2' "
                    mySql += " OR ( it_gubun = '2' AND it_teymd >= '" & Format(Date.Now, "yyyyMMdd") & "' )) "
                Else
                    mySql += " AND it_ibymd = '" & SqlEsc(Ibymd) & "' "
                End If

                mR = My_SELECT(myCon, mySql, WSREC.DBDir)
            End If

        Catch ex As Exception
            ErrLog2(mySql, True)
            Return False
        End Try

        If mR.Rows.Count = 0 Then
            mR.Dispose()
            mR = Nothing
            Return False
        End If

        ' Unlike itReadFromAuto, the reflection object is created only after a row has been found.
        [MyClass] = DllReflection("pelnodexCalculate.dll", "clsCalculate")
        titR = [MyClass].itReadFromRs(mR.Rows(0))

        mR.Dispose()
        mR = Nothing
        [MyClass] = Nothing

        Return True


    End Function
    ''' <summary>
    ''' Maps ch_jabo codes "1" to "5" to labels; a blank or any other code gets the last label.
    ''' </summary>
    Public Function jaboNameSeek(ByVal chJabo As String) As String
        Dim retVal As String
        Dim preData As String = Trim(chJabo)

        Select Case preData
            Case "1" : retVal = "타유형으로입원중"
            Case "2" : retVal = "정신과협진"
            Case "3" : retVal = "타상병진료"
            Case "4" : retVal = "양한방협진"
            Case "5" : retVal = "보훈일반질환"
            Case Else : retVal = "없음"
        End Select

        Return retVal

    End Function
    ''' <summary>
    ''' Returns doctor_kwamok for the doctor code that is valid on Ymd: doctor_ymd on or before Ymd,
    ''' and doctor_jungji either blank or on or after Ymd. When several rows qualify, the latest
    ''' doctor_ymd wins. Saup, docMeonheo and docKind receive the same row's values and are cleared
    ''' on no match, but keep their incoming values when the query throws.
    ''' </summary>
    Public Function JinchalKwamokSeek(ByVal Jinchal As String, ByVal Ymd As String, Optional ByRef Saup As String = "", Optional ByRef docMeonheo As String = "", Optional ByRef docKind As String = "") As String
        Dim retVal As String = ""
		Dim mySql As String = ""
        Dim mR As DataTable

        Try
			mySql = " SELECT doctor_kwamok, doctor_saup, doctor_meonheo, doctor_kind FROM doctor "
            mySql = mySql & " WHERE doctor_code = '" & SqlEsc(Jinchal) & "' "
            mySql = mySql & " AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlEsc(Ymd) & "' ) "
            mySql = mySql & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlEsc(Ymd) & "' AND doctor_jungji >= '" & SqlEsc(Ymd) & "' )) "
            mySql += " ORDER BY doctor_ymd DESC "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return ""
        End Try

        If mR.Rows.Count = 0 Then
            retVal = ""
            Saup = ""
            docMeonheo = ""
            docKind = ""
        Else
            retVal = Trim(mR.Rows(0).Item("doctor_kwamok") & "")
            Saup = Trim(mR.Rows(0).Item("doctor_saup") & "")
            docMeonheo = Trim(mR.Rows(0).Item("doctor_meonheo") & "")
            docKind = Trim(mR.Rows(0).Item("doctor_kind") & "")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Val turns Jongbl into a Double, and each comparison converts the string literal to a number,
    ''' so "01" and "1.0" both give the first label. Codes other than 1, 2, 4, 7 and 9, and
    ''' non-numeric input (which Val turns into 0), return "".
    ''' </summary>
    Public Function JongblNameSeek(ByVal Jongbl As String) As String
        Dim retVal As String = ""
        Dim preData As Double = Val(Jongbl)

        If preData = "1" Then
            retVal = "1종"
        ElseIf preData = "2" Then
            retVal = "2종"
        ElseIf preData = "4" Then
            retVal = "행려"
        ElseIf preData = "7" Then
            retVal = "2종장애"
        ElseIf preData = "9" Then
            retVal = "외국인/노숙자"
        End If

        Return retVal

    End Function
    ''' <summary>
    ''' Seq 0 searches table pt by post code alone; any other Seq searches table post by post code
    ''' and pt_seq. The name found is joined to Bunji with a space. On no row or an error the result
    ''' is "", and Bunji is dropped.
    ''' </summary>
    Public Function jusoSeek(ByVal Post As String, ByVal Bunji As String, Optional ByVal Seq As Integer = 0) As String
        Dim retVal As String = ""
		Dim mySql As String = ""
        Dim mR As DataTable

        Try
            If Seq = 0 Then
				mySql = " SELECT pt_myung FROM pt "
                mySql = mySql & " WHERE pt_post = '" & SqlEsc(Post) & "' "
            Else
				mySql = " SELECT pt_myung FROM post "
				mySql = mySql & " WHERE pt_post = '" & SqlEsc(Post) & "' "
                mySql = mySql & " AND pt_seq = " & Seq & " "
            End If

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return ""
        End Try

        If mR.Rows.Count = 0 Then
            retVal = ""
        Else
            retVal = Trim(mR.Rows(0).Item("pt_myung") & "") & " " & Bunji
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Maps three closing codes to labels; any other value returns "".
    ''' </summary>
    Public Function magamGubunNameSeek(ByVal Magamgu As String) As String
        Dim retVal As String = ""
		Dim preData As String = Trim(Magamgu)

        Select Case preData
            Case "1" : retVal = "심야2"
            Case "2" : retVal = "정상"
            Case "3" : retVal = "심야1"
        End Select

        Return retVal

    End Function
    ''' <summary>
    ''' Walks the bsh rows of one admission backwards from Lymd. Each row starts a segment that runs
    ''' to the day before the next-later row, or to Lymd for the latest row. Segments are clipped at
    ''' Fymd, and the walk stops once a segment ends before Fymd. For segments whose doctor kwamok
    ''' is "03", the days are added to npIlsu, and the part overlapping Ftymd..Ltymd is added to
    ''' npTermIlsu.
    ''' </summary>
    Friend Sub npIlsuSeek(ByVal Chart As String, ByVal FIbymd As String, ByVal Ibymd As String _
                               , ByVal Fymd As String, ByVal Lymd As String _
                               , ByVal Ftymd As String, ByVal Ltymd As String _
                               , ByRef npIlsu As Long, ByRef npTermIlsu As Long)

        Dim mySql As String = ""
		Dim preBTymd As String = ""
		Dim preBFymd As String = ""
        Dim mR As DataTable

		' For each bsh row, the correlated subquery takes the kwamok of the doctor entry valid on
		' that bsh_ymd with the latest doctor_ymd. It yields NULL when no entry is valid; that
		' reads as "" below and is not counted.
		mySql = $"
		SELECT bsh_jinchal, bsh_ymd
			   ,(SELECT doctor_kwamok 
				 FROM doctor 
				 WHERE doctor_code = bsh_jinchal
				 AND doctor_ymd <= bsh_ymd
				 AND (doctor_jungji = '' OR doctor_jungji >= bsh_ymd)
				 ORDER BY doctor_ymd DESC LIMIT 1) kwamok
		FROM bsh 
		WHERE bsh_chart  = '{SqlEsc(Chart)}' 
		AND bsh_ibymd = '{SqlEsc(FIbymd)}' 
		AND bsh_ymd <= '{SqlEsc(Lymd)}' 
		ORDER BY bsh_ymd DESC "

		mR = My_SELECT(myCon, mySql, WSREC.DBDir)

        ' With no bsh rows, the totals stay exactly as the caller passed them.
        If mR.Rows.Count = 0 Then
            mR.Dispose()
            mR = Nothing
            Exit Sub
        End If

		For Each row As DataRow In mR.Rows
			Dim preJinchal As String = Trim(row.Item("bsh_jinchal") & "")
			Dim preBymd As String = Trim(row.Item("bsh_ymd") & "")

			' preBFymd is the segment end: Lymd for the newest row, otherwise one day before the
			' previous row's start. Example with Fymd 20240301 and Lymd 20240331: a row dated
			' 20240320 covers 20240320..20240331, which is 12 days. The next row, dated 20240210,
			' covers 20240210..20240319, clipped to 20240301..20240319. A third row would end on
			' 20240229, before Fymd, so the loop exits there.
			If Trim(preBFymd) = "" Then preBFymd = Lymd Else preBFymd = Format(DateAdd("d", -1, Dtrim(preBTymd)), "yyyyMMdd")
			preBTymd = preBymd

			If Trim(preBFymd) < Trim(Fymd) Then Exit For
			If Trim(preBTymd) < Trim(Fymd) Then preBTymd = Fymd

			' Only segments whose kwamok is exactly "03" add days. The other segments still move
			' the boundaries, so they shorten the segments around them.
			If Trim(row.Item("kwamok") & "") = "03" Then
				npIlsu += DateDiff("d", Dtrim(preBTymd), Dtrim(preBFymd)) + 1

                ' The overlap starts at the later of the segment start and Ftymd and runs to the
                ' segment end; the end is not capped at Ltymd. In IbwonIlsuSeek, Ltymd equals
                ' Lymd, so no segment ends after it.
                If Trim(preBTymd) <= Trim(Ltymd) And Trim(preBFymd) >= Trim(Ftymd) Then
                    If Trim(preBTymd) < Trim(Ftymd) Then
                        npTermIlsu += DateDiff("d", Dtrim(Ftymd), Dtrim(preBFymd)) + 1
                    Else
                        npTermIlsu += DateDiff("d", Dtrim(preBTymd), Dtrim(preBFymd)) + 1
                    End If
                End If
            End If

		Next

		mR.Dispose()
		mR = Nothing

	End Sub
	''' <summary>
	''' Reads the latest nmessage2 row dated on or before Ymd for this Jumin (matched through the
	''' Encryptsql expression), Yuhyung and Suname. Returns True only when that row's msg2_etc17 is
	''' exactly "02", showing a message box first unless nonMessage is True. No row, a failed query
	''' and every other code all give False.
	''' </summary>
	Public Function patientRestrictSeek(ByVal Ymd As String, ByVal Jumin As String _
											 , ByVal Yuhyung As String, ByVal Suname As String _
											 , Optional nonMessage As Boolean = False) As Boolean
		Dim retVal As Boolean
		Dim mySql As String = ""
		Dim mR As DataTable
		Dim preGubun As String

		Try
			mySql = " SELECT * FROM nmessage2 "
			mySql = mySql & " WHERE msg2_ymd <= '" & SqlEsc(Ymd) & "' "
			mySql = mySql & " AND msg2_jumin = " & Encryptsql(Jumin) & " "
			mySql = mySql & " AND msg2_yuhyung = '" & SqlEsc(Yuhyung) & "' "
			mySql = mySql & " AND msg2_suname = '" & SqlEsc(Suname) & "' "
			mySql += " ORDER BY msg2_ymd DESC "

			mR = My_SELECT(myCon, mySql, WSREC.DBDir)
		Catch ex As Exception
			ErrLog2(mySql, True)
			Return False
		End Try

		If mR.Rows.Count = 0 Then
			mR.Dispose()
			mR = Nothing
			Return False
		End If

		preGubun = Trim(mR.Rows(0).Item("msg2_etc17") & "")

        ' Values whose Val falls outside 1..2 are blanked. Example: "02" has Val 2 and is kept, so
        ' the function returns True; "2" is also kept but does not equal "02", so it returns
        ' False; "03" has Val 3 and is blanked.
        If Val(preGubun) < 1 Or Val(preGubun) > 2 Then preGubun = ""

        mR.Dispose()
        mR = Nothing

		Select Case Trim(preGubun)
			Case "02"
				retVal = True
				If nonMessage = False Then Msg(Suname & "님은 급여제한 대상자입니다.!!" & vbCrLf &
				"환자가 100%본인부담하여야 합니다.!!" & vbCrLf & "단, 청구는 가능합니다.!!", MessageBoxButtons.OK, 1, "")

			Case Else
				retVal = False

		End Select

		Return retVal

	End Function
	''' <summary>
	''' Maps six payment codes to labels; any other value returns "".
	''' </summary>
	Public Function sunapGubunNameSeek(ByVal Sunapgu As String) As String
		Dim retVal As String = ""
		Dim preData As String = Trim(Sunapgu)

		Select Case preData
			Case "1" : retVal = "외래"
			Case "2" : retVal = "퇴원"
			Case "3" : retVal = "중간"
			Case "4" : retVal = "보증금"
			Case "5" : retVal = "환불"
			Case "6" : retVal = "미수"
		End Select

		Return retVal

	End Function
	''' <summary>
	''' Expects two-digit codes such as "04", so a bare "4" returns "", as does any code outside
	''' "04" to "09".
	''' </summary>
	Public Function YuhyungNameSeek(ByVal Yuhyung As String) As String
        Dim retVal As String = ""
		Dim preData As String = Trim(Yuhyung)

		Select Case preData
			Case "04" : retVal = "보험"
			Case "05" : retVal = "의급"
			Case "06" : retVal = "일반"
			Case "07" : retVal = "자보"
			Case "08" : retVal = "산재"
			Case "09" : retVal = "100%"
		End Select

		Return retVal

	End Function
	''' <summary>
	''' Returns su_value from the setup row keyed by su_kwamok = Saup and su_no = SuNo, or "" when
	''' there is no row or the query fails. SuNo is ByRef but is never written.
	''' </summary>
	Public Function HosInfoSeek(ByVal Saup As String, ByRef SuNo As String) As String
		Dim retVal As String = ""
		Dim mySql As String = ""
        Dim mR As DataTable

		Try
			mySql = " SELECT * FROM setup "
            mySql = mySql & " WHERE su_kwamok = '" & SqlEsc(Saup) & "' "
            mySql = mySql & " AND su_no = '" & SqlEsc(SuNo) & "' "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return ""
        End Try

        If mR.Rows.Count = 0 Then
            retVal = ""
        Else
            retVal = Trim(mR.Rows(0).Item("su_value") & "")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Looks up skCode with its dots removed, so "A01.0" searches 'A010', taking the row with the
    ''' latest sk_ymd not after Ymd. Normally the Korean name is returned and the English name goes
    ''' to engMyung; when WSREC.Setup84, trimmed and upper-cased, is "Y", the two are swapped. On no
    ''' row both are ""; on a failed query engMyung keeps its incoming value.
    ''' </summary>
    Public Function skMyungSeek(ByVal skCode As String, ByVal Ymd As String, Optional ByRef engMyung As String = "") As String
		Dim retVal As String = ""
        Dim mySql As String = ""
        Dim mR As DataTable

        Try
            mySql = " SELECT sk_kormyung, sk_engmyung FROM sk "
            mySql = mySql & " WHERE sk_code = '" & SqlEsc(Replace(skCode, ".", "")) & "' "
            mySql = mySql & " AND sk_ymd <= '" & SqlEsc(Ymd) & "' "
            mySql += " ORDER BY sk_ymd DESC "

			mR = My_SELECT(myCon, mySql, WSREC.DBDir)
		Catch ex As Exception
			ErrLog2(mySql, True)
			Return ""
		End Try

        If mR.Rows.Count = 0 Then
            engMyung = ""
            retVal = ""
        ElseIf UCase(Trim(WSREC.Setup84 & "")) = "Y" Then
            retVal = Trim(mR.Rows(0).Item("sk_engmyung") & "")
            engMyung = Trim(mR.Rows(0).Item("sk_kormyung") & "")
        Else
            retVal = Trim(mR.Rows(0).Item("sk_kormyung") & "")
            engMyung = Trim(mR.Rows(0).Item("sk_engmyung") & "")
        End If

		mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Returns bsh_jinchal and bsh_bscode from a single bsh row of the admission: the latest one
    ''' whose bsh_ymd is the admission day itself or falls on or before Ymd. bsCode is cleared
    ''' before the query, so it stays "" when nothing matches. There is no Try, so query errors
    ''' reach the caller.
    ''' </summary>
    Public Function IbwonJinchal(ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String, Optional ByRef bsCode As String = "") As String
        Dim retVal As String
        Dim mySql As String = ""
        Dim mR As DataTable

        bsCode = ""

        mySql = " SELECT bsh_jinchal, bsh_bscode FROM bsh "
        mySql = mySql & " WHERE bsh_chart = '" & SqlEsc(Chart) & "' "
        mySql = mySql & " AND bsh_ibymd = '" & SqlEsc(Ibymd) & "' "
        mySql = mySql & " AND (bsh_ymd = '" & SqlEsc(Ibymd) & "' Or bsh_ymd <= '" & SqlEsc(Ymd) & "' )"
        mySql += " ORDER BY bsh_ymd DESC "
        mySql += " LIMIT 1 "
        mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        If mR.Rows.Count = 0 Then
            retVal = ""
        Else
            bsCode = Trim(mR.Rows(0).Item("bsh_bscode") & "")
            retVal = Trim(mR.Rows(0).Item("bsh_jinchal") & "")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Totals ich segment days for one admission, optionally for one kwamok only. JungiLsu gets the
    ''' days from each segment's start through its end, or through Eymd when the end is blank or
    ''' later. YIlsu gets only the days inside Symd..Eymd. YIlsu is reset on entry, but JungiLsu is
    ''' written only at the end, so a failed query leaves the caller's value in place.
    ''' </summary>
    Public Sub JungiLsuGaesan(ByVal Chart As String, ByVal Ibymd As String, ByVal Teymd As String _
                                   , ByVal Kwamok As String, ByRef JungiLsu As Single, Optional ByVal Symd As String = "" _
                                   , Optional ByVal Eymd As String = "", Optional ByRef YIlsu As Single = 0)
        Dim mySql As String = ""
        Dim mRic As DataTable
        Dim mFymd As String
        Dim mLymd As String
        Dim mIlsu As Single
        Dim preJungi As Single = 0
        Dim Ymd As String = Format(Date.Now, "yyyyMMdd")

		YIlsu = 0
        Try
            mySql = " SELECT ch_startymd, ch_endymd FROM ich "
            mySql = mySql & " WHERE ch_chart = '" & SqlEsc(Chart) & "' "
            mySql = mySql & " AND ch_ibymd = '" & SqlEsc(Ibymd) & "' "
            mySql += " AND ch_jabo = '0' "
            mySql = mySql & " AND ch_startymd <= '" & SqlEsc(Eymd) & "' "
            If Trim(Kwamok) <> "" Then mySql = mySql & " AND ch_kwamok = '" & SqlEsc(Kwamok) & "'  "
            ' Only rows starting on or before Eymd are read, oldest start first.
            mySql += " ORDER BY ch_startymd ASC "
            mRic = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Exit Sub
        End Try

        If mRic.Rows.Count > 0 Then

            For Each rIc As DataRow In mRic.Rows
                mIlsu = 0

                mFymd = Trim(rIc.Item("ch_startymd") & "")
                mLymd = Trim(rIc.Item("ch_endymd") & "")

                ' Rows whose start date does not parse, or whose non-blank end date does not
                ' parse, are skipped entirely and count toward neither total.
                If IsDate(Format(myVal(mFymd), "0000-00-00")) = False Then Continue For
                If Trim(mLymd) <> "" Then
                    If IsDate(Format(myVal(mLymd), "0000-00-00")) = False Then Continue For
                End If

                ' Example: a segment 20240110..20240205 with Symd 20240201 and Eymd 20240229 adds
                ' 27 to JungiLsu (22 January days plus 5 February days). It also adds 5 to YIlsu,
                ' counted from Symd, because it starts before Symd and ends within Eymd.
                If Trim(mFymd) <= Trim(Eymd) Then
                    If Trim(mLymd) = "" Then
                        mIlsu = DateDiff("d", Format(myVal(mFymd), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                    ElseIf Trim(mLymd) > Trim(Eymd) Then
                        mIlsu = DateDiff("d", Format(myVal(mFymd), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                    Else
                        mIlsu = DateDiff("d", Format(myVal(mFymd), "0000-00-00"), Format(myVal(mLymd), "0000-00-00")) + 1
                    End If
                    preJungi += mIlsu

                End If

                '퇴원일자 없으면 이전입원기간 추가 없음
                If Trim(mLymd) = "" Then

                    ' For an open segment, the period count runs to Eymd, starting from Symd if
                    ' the segment began earlier, or from its own start otherwise.
                    If Trim(mFymd) <= Trim(Symd) Then
                        YIlsu += DateDiff("d", Format(myVal(Symd), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                    ElseIf Trim(mFymd) <= Trim(Eymd) Then
                        YIlsu += DateDiff("d", Format(myVal(mFymd), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                    End If

                Else
                    ' A closed segment counts only if it ends on or after Symd. Its overlap runs
                    ' from the later of its start and Symd to the earlier of its end and Eymd.
                    If Trim(mLymd) >= Symd Then
                        If Trim(mFymd) <= Trim(Symd) Then
                            If Trim(mLymd) <= Trim(Eymd) Then
                                YIlsu += DateDiff("d", Format(myVal(Symd), "0000-00-00"), Format(myVal(mLymd), "0000-00-00")) + 1
                            Else
                                YIlsu += DateDiff("d", Format(myVal(Symd), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                            End If
                        Else
                            If Trim(mLymd) <= Trim(Eymd) Then
                                YIlsu += DateDiff("d", Format(myVal(mFymd), "0000-00-00"), Format(myVal(mLymd), "0000-00-00")) + 1
                            Else
                                YIlsu += DateDiff("d", Format(myVal(mFymd), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                            End If
                        End If
                    End If
                End If
            Next

        End If

        mRic.Dispose()
        mRic = Nothing

        JungiLsu = preJungi

    End Sub
    ''' <summary>
    ''' Maps the codes "1" to "7" and "9" to labels; "8" and any other value return "".
    ''' </summary>
    Public Function RenratiachojaeNameSeek(ByVal Chojae As String) As String
        Dim retVal As String = ""
        Dim preData As String = Trim(Chojae)

        Select Case preData
            Case "1" : retVal = "초진"
            Case "2" : retVal = "재진"
            Case "3" : retVal = "심초"
            Case "4" : retVal = "심재"
            Case "5" : retVal = "가초"
            Case "6" : retVal = "가재"
            Case "7" : retVal = "무료"
            Case "9" : retVal = "기타"
        End Select

        Return retVal

    End Function
    ''' <summary>
    ''' Maps the codes "1" to "8" to labels, with the two-character ones padded by spaces; "9" and
    ''' any other value return "".
    ''' </summary>
    Public Function IbchojaeNameSeek(ByVal Chojae As String) As String
        Dim retVal As String = ""
        Dim preData As String = Trim(Chojae)

        Select Case preData
            Case "1" : retVal = "초     진"
            Case "2" : retVal = "재     진"
            Case "3" : retVal = "심야초진"
            Case "4" : retVal = "심야재진"
            Case "5" : retVal = "가산초진"
            Case "6" : retVal = "가산재진"
            Case "7" : retVal = "무료진찰"
            Case "8" : retVal = "기     타"
        End Select

        Return retVal

    End Function
    ''' <summary>
    ''' Works in two steps. First it takes ch_startymd from the ich rows of itAuto with ch_jabo
    ''' below '1', limited to starts on or before symd when one is given; ordering by ch_ibymd, then
    ''' ch_startymd DESC, makes the first row the latest start within the earliest admission date.
    ''' It then reads the monthly js table for that date and returns the js_skcode of the row with
    ''' the lowest js_dup.
    ''' </summary>
    Public Function jsSeek(ByVal itAuto As Double, ByVal Saup As String, ByVal Chart As String _
                                , ByVal Yuhyung As String, ByVal Kwamok As String, Optional ByRef Skmyung As String = "", Optional symd As String = "") As String
        Dim retVal As String = ""
		Dim mySql As String = ""
		Dim mDB As String
		Dim mR As DataTable
		Dim skCode As String
		Dim Ymd As String = ""

        mySql = " SELECT ch_startymd FROM ich"
        mySql = mySql & " WHERE ch_itauto = " & itAuto & " "
        mySql += " AND ch_jabo < '1' "
        If symd <> "" Then
            mySql += " AND ch_startymd <='" & SqlEsc(symd) & "' "
        End If
        mySql += " ORDER BY ch_ibymd, ch_startymd DESC "

        ' This first query has no Try, so an error here reaches the caller rather than returning
        ' "".
        mR = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mR.Rows.Count > 0 Then
            Ymd = Trim(mR.Rows(0).Item("ch_startymd") & "")
        End If

        mR.Dispose()
        mR = Nothing

        ' This is a text comparison: "80" and above, and also "9", choose WSREC.MisDir. The table
        ' name adds Saup, ".js" and the yyyyMM of Ymd; for example, Saup "1" and Ymd 20240315 give
        ' a name ending in 1.js202403. With no ich row, Ymd is "" and the name ends in ".js".
        If Trim(Kwamok) >= "80" Then
            mDB = WSREC.MisDir & Saup & ".js" & Left(Ymd, 6)
        Else
            mDB = WSREC.JinryoDir & Saup & ".js" & Left(Ymd, 6)
        End If

        Try
            mySql = " SELECT * FROM " & mDB & " "
            mySql = mySql & " WHERE js_saup = '" & SqlEsc(Saup) & "' "
            mySql += " AND js_weibgu = '1' "
            mySql = mySql & " AND js_chart = '" & SqlEsc(Chart) & "' "
            mySql = mySql & " AND js_yuhyung = '" & SqlEsc(Yuhyung) & "' "
            mySql = mySql & " AND js_ymd = '" & SqlEsc(Ymd) & "' "
            mySql += " ORDER BY js_dup ASC "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            Return ""
        End Try

        If mR.Rows.Count = 0 Then
            Return ""
        Else
            skCode = Trim(mR.Rows(0).Item("js_skcode") & "")
            Skmyung = Trim(mR.Rows(0).Item("js_etc4") & "")

            ' js_etc4 takes precedence; skMyungSeek is called only when it is blank, using the
            ' same Ymd as the table month.
            If Trim(Skmyung) = "" Then Skmyung = skMyungSeek(skCode, Ymd)
            retVal = skCode
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Clears both outputs, then takes bh_saupkiho and the joined jh_saupmyung from the latest bh
    ''' row for Chart and Yuhyung dated (bh_chymd) on or before Symd. The outputs stay "" on no row
    ''' or error.
    ''' </summary>
    Public Sub SaupKihoSeek(ByVal Chart As String, ByVal Yuhyung As String, ByVal Symd As String,
                            ByRef SaupKiho As String, ByRef SaupMyung As String)
        Dim mySql As String = ""
        Dim mR As DataTable

        SaupKiho = ""
        SaupMyung = ""
        Try
            mySql = " SELECT bh_saupkiho, jh_saupmyung FROM bh, jh "
            mySql += " WHERE bh_saupkiho = jh_saupkiho "
            mySql = mySql & " AND bh_chart = '" & SqlEsc(Chart) & "' "
            mySql = mySql & " AND bh_yuhyung = '" & SqlEsc(Yuhyung) & "' "
            mySql = mySql & " AND bh_chymd <= '" & SqlEsc(Symd) & "' "
            mySql += " ORDER BY bh_chymd DESC "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Exit Sub
        End Try

        If mR.Rows.Count > 0 Then
            SaupKiho = Trim(mR.Rows(0).Item("bh_saupkiho") & "")
            SaupMyung = Trim(mR.Rows(0).Item("jh_saupmyung") & "")
        End If

        mR.Dispose()
        mR = Nothing

    End Sub
    ''' <summary>
    ''' Rebuilds the table COMNAME &amp; copyTbl in the "test" database. It reads copyTbl's indexes
    ''' with SHOW INDEX, turns them into a key-definition clause, drops any existing target, then
    ''' runs CREATE TABLE with that clause followed by Sql. A failure to read the indexes or to drop
    ''' the table is logged and stops the method; a failed create is only logged.
    ''' </summary>
    Public Sub TableCopy(ByVal Sql As String, ByVal copyTbl As String)
        Dim preSql As String = ""
        Dim mySql As String = ""
        Dim mR As DataTable
        Dim bKey As String
        Dim pKey As String
        Dim cKey As String
        Dim mLen As String

		Dim preIsp As String = ""

		Try
            preSql = " SHOW index FROM " & copyTbl

            mR = My_SELECT(myCon, preSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(preSql, True)
            Exit Sub
        End Try

        If mR.Rows.Count > 0 Then
            ' SHOW INDEX returns one row per indexed column, grouped by index, so a change of
            ' Key_name closes the previous column list. Example, spacing aside: PRIMARY on a and
            ' b, plus index ix on c, builds "(PRIMARY KEY ( a,b ), KEY ix ( c," and the final trim
            ' turns it into "(PRIMARY KEY ( a,b ), KEY ix ( c ) )".
            For Each rowIndex As DataRow In mR.Rows

                bKey = Trim(rowIndex.Item("Key_name") & "")
                pKey = Trim(rowIndex.Item("Column_name") & "")

                If Trim(bKey) <> Trim(preIsp) Then
                    If preIsp <> "" Then
                        mLen = Len(mySql)
                        ' Drops the trailing comma before closing the list.
                        mySql = Mid(mySql, 1, mLen - 1) & " )  "
                    End If

                    ' Only the PRIMARY branch writes the clause's opening parenthesis, and it also
                    ' places KEY after the name; other indexes are written as KEY name ( … ).
                    If bKey = "PRIMARY" Then cKey = "  KEY " Else cKey = ""

                    If bKey <> "PRIMARY" Then
                        mySql = mySql & ", KEY " & bKey & " ( " & pKey & ","
                    Else
                        mySql = mySql & " (" & bKey & cKey & " ( " & pKey & ","
                    End If
                Else
                    mySql = mySql & pKey & ","
                End If

                preIsp = bKey
            Next
        End If

        mR.Dispose()
        mR = Nothing

        mLen = Len(mySql)
        ' Closes the last column list and then the whole clause. With no indexes, mySql stays "",
        ' and Sql follows the table name directly.
        If mySql <> "" Then mySql = Mid(mySql, 1, mLen - 1) & " ) ) "

        Try
            ' The target is checked and dropped in the "test" database, while the index list was
            ' read from copyTbl through WSREC.DBDir.
            If TableExist(myCon, "", "test", COMNAME & copyTbl, False) = True Then
                preSql = " DROP TABLE " & COMNAME & copyTbl
                My_EXECUTE(myCon, preSql, "test")

            End If
        Catch ex As Exception
            ErrLog2(preSql, True)
            Exit Sub
        End Try

        Try
            mySql = " CREATE TABLE " & COMNAME & copyTbl & mySql & Sql
            My_EXECUTE(myCon, mySql, "test")
        Catch ex As Exception
            ErrLog2(mySql, True)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the bsb_ward values of bsbase rows with bsb_index '2' for Station, in ward order, as
    ''' a quoted, comma-separated list such as 'W1', 'W2', which is the shape of an SQL IN list.
    ''' Returns "" when there are none or on error.
    ''' </summary>
    Public Function stationSeek(ByVal Station As String) As String

        Dim mySql As String = ""
        Dim mR As DataTable
        Dim bWard As String

        Try
            mySql = " SELECT * FROM bsbase "
            mySql += " WHERE bsb_index = '2' "
            mySql = mySql & " AND bsb_station = '" & SqlEsc(Station) & "' "
            mySql += " ORDER BY bsb_ward ASC "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return ""
        End Try

        If mR.Rows.Count = 0 Then
            mR.Dispose()
            mR = Nothing
            Return ""
        End If

        bWard = ""

		For Each row As DataRow In mR.Rows
			If Trim(bWard) = "" Then
                bWard = "'" & Trim(row.Item("bsb_ward") & "") & "'"
            Else
                bWard = bWard & ", " & "'" & Trim(row.Item("bsb_ward") & "") & "'"
            End If
		Next

		mR.Dispose()
        mR = Nothing

        Return bWard

    End Function
    ''' <summary>
    ''' Same lookup shape as the others, but the caller supplies both the table name jrTbl and the
    ''' database dbName. Returns the first matching jr_auto, or 0, and has no Try.
    ''' </summary>
    Public Function jrAutoSeek(ByVal dbName As String, ByVal jrTbl As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String _
                                    , ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String) As Double
		Dim retVal As Double
		Dim mySql As String = ""
		Dim mR As DataTable

		mySql = " SELECT jr_auto FROM " & jrTbl & " "
        mySql = mySql & " WHERE jr_saup = '" & SqlEsc(Saup) & "' "
        mySql = mySql & " AND jr_weibgu = '" & SqlEsc(Weibgu) & "' "
        mySql = mySql & " AND jr_chart = '" & SqlEsc(Chart) & "' "
        mySql = mySql & " AND jr_yuhyung = '" & SqlEsc(Yuhyung) & "' "
        mySql = mySql & " AND jr_jinchal = '" & SqlEsc(Jinchal) & "' "
        mySql = mySql & " AND jr_ymd = '" & SqlEsc(Ymd) & "' "

        mR = My_SELECT(myCon, mySql, dbName)

        If mR.Rows.Count = 0 Then
            retVal = 0
        Else
            retVal = mR.Rows(0).Item("jr_auto")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Refills a late-bound combo box with the distinct doctor_saup values, each followed by a
    ''' suffix. When tHanbang is True it takes doctors whose kwamok is "80" or above as text,
    ''' otherwise those below. The box is disabled when it holds fewer than two entries, and
    ''' tLoading selects the first entry. Returns False, leaving the list empty, when no doctor
    ''' matches.
    ''' </summary>
    Public Function saupComboSet(cmbObj As Object, Optional tHanbang As Boolean = False, Optional tLoading As Boolean = False) As Boolean
        Dim mySql As String = ""
        Dim mR As DataTable = Nothing
        Dim preText As String = cmbObj.Text

		' Text is saved before clearing and restored right after, so the visible text survives the
		' refill even when no rows come back.
		cmbObj.Items.Clear
		cmbObj.Text = preText

		mySql = " SELECT DISTINCT doctor_saup FROM doctor "
        If tHanbang = True Then
            mySql = mySql & " WHERE doctor_kwamok >= '80' "
        Else
            mySql = mySql & " WHERE doctor_kwamok < '80' "
        End If
        mySql += " ORDER BY doctor_saup ASC  "

		mR = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mR.Rows.Count = 0 Then
            mR.Dispose()
            mR = Nothing
            Return False
        End If

        For Each row As DataRow In mR.Rows
            cmbObj.items.add(Trim(row.Item("doctor_saup") & "") & " 사업자")
        Next

        mR.Dispose()
        mR = Nothing

        If cmbObj.Items.Count < 2 Then
            cmbObj.enabled = False
        Else
            cmbObj.enabled = True
        End If

        If tLoading Then
            cmbObj.text = cmbObj.items(0)
        End If

        Return True

    End Function
    ''' <summary>
    ''' Returns dp_yoyangkiho for the dp row of dpGubun and dpCode. On no row, the Integer 0 is
    ''' converted to the string "0", not "".
    ''' </summary>
    Public Function dpYoyangkihoSeek(ByVal dpGubun As String, ByVal dpCode As String) As String
		Dim retVal As String
		Dim mySql As String = ""
		Dim mR As DataTable

		mySql = " SELECT dp_yoyangkiho FROM dp "
        mySql = mySql & " WHERE dp_gubun = '" & SqlEsc(dpGubun) & "' "
        mySql = mySql & " AND dp_code = '" & SqlEsc(dpCode) & "' "

        mR = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mR.Rows.Count = 0 Then
            retVal = 0
        Else
            retVal = Trim(mR.Rows(0).Item("dp_yoyangkiho") & "")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Returns br_myung for brCode, or "" when there is no match. There is no Try, so query errors
    ''' reach the caller.
    ''' </summary>
    Public Function brNameSeek(ByVal brCode As String) As String
        Dim retVal As String
        Dim mySql As String = ""
        Dim mR As DataTable

        mySql = " SELECT br_myung FROM br "
        mySql = mySql & " WHERE br_code = '" & SqlEsc(brCode) & "' "

        mR = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mR.Rows.Count < 1 Then
            retVal = ""
        Else
            retVal = Trim(mR.Rows(0).Item("br_myung") & "")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Reloads the stored ich row by tchR.Auto and returns True when any compared field differs.
    ''' Strings are compared after Trim; Etc1, Etc11 and lastRoom go through Val, so "01" equals
    ''' "1"; ToyakIlsu and bonKumak are compared directly. Fields outside this list never change the
    ''' result. If the reload fails, oldR keeps its newly constructed values and the comparison runs
    ''' against those.
    ''' </summary>
    Public Function chChangingCheck(ByVal tchR As ichRecord) As Boolean
        Dim oldR As New ichRecord
        Dim retVal As Boolean

        chReadFromAuto(oldR, tchR.Auto)

        retVal = False

        If Trim(oldR.Saup) <> Trim(tchR.Saup) _
        Or Trim(oldR.Yuhyung) <> Trim(tchR.Yuhyung) _
        Or Trim(oldR.Startymd) <> Trim(tchR.Startymd) _
        Or Trim(oldR.Endymd) <> Trim(tchR.Endymd) _
        Or Trim(oldR.Jabo) <> Trim(tchR.Jabo) _
        Or Trim(oldR.Kwamok) <> Trim(tchR.Kwamok) _
        Or Trim(oldR.Gubun) <> Trim(tchR.Gubun) _
        Or oldR.ToyakIlsu <> tchR.ToyakIlsu _
        Or Trim(oldR.TeTime) <> Trim(tchR.TeTime) _
        Or Trim(oldR.simChk) <> Trim(tchR.simChk) _
        Or Val(oldR.Etc1) <> Val(tchR.Etc1) _
        Or Trim(oldR.Etc2) <> Trim(tchR.Etc2) _
        Or oldR.bonKumak <> tchR.bonKumak _
        Or Trim(oldR.Etc3) <> Trim(tchR.Etc3) _
        Or Trim(oldR.Etc4) <> Trim(tchR.Etc4) _
        Or Trim(oldR.Etc5) <> Trim(tchR.Etc5) _
        Or Trim(oldR.Etc7) <> Trim(tchR.Etc7) _
        Or Trim(oldR.Etc8) <> Trim(tchR.Etc8) _
        Or Val(oldR.Etc11) <> Val(tchR.Etc11) _
        Or Val(oldR.lastRoom) <> Val(tchR.lastRoom) Then retVal = True

        Return retVal

    End Function
    ''' <summary>
    ''' IFNULL(MAX(dd_dup), 0) on an aggregate yields exactly one row, holding 0 when nothing in the
    ''' caller-supplied ddTbl matches. The lookup of "maxdup" finds the alias maxDup through the
    ''' case-insensitive column match.
    ''' </summary>
    Public Function historyMaxDupSeek(ByVal ddTbl As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String _
                                           , ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String) As Long
		Dim retVal As Long
		Dim mySql As String = ""
		Dim mR As DataTable

		mySql = " SELECT IFNULL(MAX(dd_dup), 0) AS maxDup FROM " & ddTbl & " "
        mySql = mySql & " WHERE dd_saup = '" & SqlEsc(Saup) & "' "
        mySql = mySql & " AND dd_weibgu = '" & SqlEsc(Weibgu) & "' "
        mySql = mySql & " AND dd_chart= '" & SqlEsc(Chart) & "' "
        mySql = mySql & " AND dd_yuhyung = '" & SqlEsc(Yuhyung) & "' "
        mySql = mySql & " AND dd_jinchal = '" & SqlEsc(Jinchal) & "' "
        mySql = mySql & " AND dd_ymd = '" & SqlEsc(Ymd) & "' "

        mR = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mR.Rows.Count < 1 Then
            retVal = 0
        Else
            If IsDBNull(mR.Rows(0).Item("maxdup")) Then
                retVal = 0
            Else
                retVal = CInt(mR.Rows(0).Item("maxdup"))
            End If
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Exports the active FarPoint sheet to a file chosen in a SaveFileDialog, with xls as the
    ''' default filter, after refusing with a message when the sheet has no data. The sheet is
    ''' unprotected for the save and set to protected afterwards, whatever its earlier state. MsgYn
    ''' controls only the success and failure boxes, not the no-data warning.
    ''' </summary>
    Friend Sub SaveExcelBDList(Title As String, FpSpread As FarPoint.Win.Spread.FpSpread, RowHeaderVisible As Boolean, ColumnHeaderVisible As Boolean, Optional MsgYn As Boolean = True)
        Dim myDlg As New SaveFileDialog
        Dim activeSheet As Integer = FpSpread.ActiveSheetIndex

        If FpSpread.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
            MessageBoxEx.Show("엑셀 저장 할 자료가 없습니다. 조회 후 엑셀 저장하세요.!!!", "예 시 회 사 (주)", MessageBoxButtons.OK)
            Exit Sub
        End If


        Try
            With myDlg
                .FileName = Title
                .InitialDirectory = Application.StartupPath
                .Title = Title & "저장"
                .Filter = "(*.xls)|*.xls|(*.csv)|*.csv|All files (*.*)|*.*"
                .FilterIndex = 1
                .RestoreDirectory = True
                If .ShowDialog() = DialogResult.OK Then
                    Dim FileName As String = .FileName
                    If FileName <> "" Then
                        FpSpread.Sheets(activeSheet).Protect = False
                        ' The export flags start from a fixed base; 2 is ORed in when
                        ' RowHeaderVisible is True, and 4 when ColumnHeaderVisible is True.
                        Dim flags As FarPoint.Excel.ExcelSaveFlags = CType(136, FarPoint.Excel.ExcelSaveFlags)
                        If RowHeaderVisible Then
                            flags = flags Or CType(2, FarPoint.Excel.ExcelSaveFlags)
                        End If
                        If ColumnHeaderVisible Then
                            flags = flags Or CType(4, FarPoint.Excel.ExcelSaveFlags)
                        End If
                        FpSpread.SaveExcel(FileName, flags)
                        FpSpread.Sheets(activeSheet).Protect = True
                    End If
                    If MsgYn Then MessageBoxEx.Show("저장되었습니다.", "예 시 회 사 (주)", MessageBoxButtons.OK)
                End If
            End With
        Catch ex As Exception
            If MsgYn Then MessageBoxEx.Show("저장되지 않았습니다.", "예 시 회 사 (주)", MessageBoxButtons.OK)
        End Try

    End Sub
    ''' <summary>
    ''' Returns it_fymd for the admission Chart/Ibymd and fills ibIndex, ibGubun, Suname and teGubun
    ''' from it_np, it_etc10, it_suname and it_etc11. When the query fails or finds nothing, it
    ''' returns Ibymd itself, sets ibIndex and ibGubun to "0" and Suname to "", and leaves teGubun
    ''' unchanged.
    ''' </summary>
    Public Function FIbymdSeek(ByVal Chart As String, ByVal Ibymd As String, ByRef ibIndex As String,
                               Optional ByRef ibGubun As String = "", Optional ByRef Suname As String = "",
								Optional ByRef teGubun As String = "") As String
		Dim retVal As String
        Dim mySql As String = ""
        Dim mR As DataTable

        Try
            mySql = " SELECT it_fymd, it_np, it_etc10, it_suname, it_etc11 FROM it "
            mySql = mySql & " WHERE it_chart = '" & SqlEsc(Chart) & "' "
            mySql = mySql & " AND it_ibymd = '" & SqlEsc(Ibymd) & "' "

            mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            retVal = Ibymd
			ibIndex = 0
			ibGubun = 0
			Suname = ""
			Return retVal
        End Try

        If mR.Rows.Count = 0 Then
            retVal = Ibymd
            ibIndex = 0
            ibGubun = 0
            Suname = ""
        Else
            retVal = Trim(mR.Rows(0).Item("it_fymd") & "")
            ibIndex = Trim(mR.Rows(0).Item("it_np") & "")
            ibGubun = Trim(mR.Rows(0).Item("it_etc10") & "")
            Suname = Trim(mR.Rows(0).Item("it_suname") & "")
            teGubun = Trim(mR.Rows(0).Item("it_etc11") & "")
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
    ''' <summary>
    ''' Characters 1-3 of bsCode go to bs_dong and characters 4-7 to bs_sil; for example, "1010203"
    ''' gives '101' and '0203'. Returns True only when the bs row covering Ymd has bs_yewe '2' and
    ''' bs_etc2 other than '1'. No row, or any other combination, gives False.
    ''' </summary>
    Public Function bsCheck(ByVal bsCode As String, ByVal Ymd As String) As Boolean
        Dim retVal As Boolean
        Dim mySql As String = ""
        Dim mR As DataTable

        mySql = " SELECT bs_yewe, bs_etc2 FROM bs "
        mySql = mySql & " WHERE bs_dong = '" & SqlEsc(Left(bsCode, 3)) & "' "
        mySql = mySql & " AND bs_sil = '" & SqlEsc(Mid(bsCode, 4, 4)) & "' "
        mySql = mySql & " AND bs_symd <= '" & SqlEsc(Ymd) & "' "
        mySql = mySql & " AND bs_eymd >= '" & SqlEsc(Ymd) & "' "

        mR = My_SELECT(myCon, mySql, WSREC.DBDir)
        If mR.Rows.Count < 1 Then
            retVal = False
        Else
            If Trim(mR.Rows(0).Item("bs_yewe") & "") = "2" Then
                If Trim(mR.Rows(0).Item("bs_etc2") & "") = "1" Then '기타침상
                    Return False
                Else '예약
                    Return True
                End If
            Else '입원
                retVal = False
            End If
        End If

        mR.Dispose()
        mR = Nothing

        Return retVal

    End Function
	''' <summary>
	''' The jr table is monthly: JinryoDir &amp; Saup &amp; ".jr" &amp; yyyyMM of Ymd. Chojae "A"
	''' matches only 'A'. Anything else matches '3' and '4', the codes RenratiachojaeNameSeek labels
	''' 심초 and 심재. Rows with jr_dc '1' never count.
	''' </summary>
	Public Function ChojaeCheck(Saup As String _
								   , Chart As String _
								   , Yuhyung As String _
								   , Ymd As String _
								   , Optional ByVal Chojae As String = "") As Boolean

		' Example: Saup "1" and Ymd 20240315 query the table JinryoDir & "1.jr202403".
		Dim jrDb As String = WSREC.JinryoDir & Saup & ".jr" & Left(Ymd, 6)
		Dim mySql As String
		Dim mR As DataTable

		Try
			mySql = " SELECT jr_chojae FROM " & jrDb & " "
			mySql = mySql & " WHERE jr_saup = '" & SqlEsc(Saup) & "' "
			mySql += " AND jr_weibgu = '1' "
			mySql = mySql & " AND jr_chart = '" & SqlEsc(Chart) & "' "
			mySql = mySql & " AND jr_yuhyung = '" & SqlEsc(Yuhyung) & "' "
			mySql = mySql & " AND jr_ymd = '" & SqlEsc(Ymd) & "' "
			If UCase(Chojae) = "A" Then
				mySql += " AND jr_chojae = 'A' "
			Else
				mySql += " AND jr_chojae IN ('3', '4') "
			End If
			mySql += " AND jr_dc <> '1' "

			mR = My_SELECT(myCon, mySql, WSREC.DBDir)

		Catch ex As Exception
			' Query failures return False without logging, the same result as finding no row.
			Return False
		End Try

		If mR.Rows.Count = 0 Then
			mR.Dispose()
			mR = Nothing
			Return False
		End If

		mR.Dispose()
		mR = Nothing

		Return True

	End Function
    ''' <summary>
    ''' Returns the code followed by its label for "1" and "2"; any other value, including a blank
    ''' one, gives "".
    ''' </summary>
    Friend Function ibIndexNameSeek(ByVal ibIndex As String) As String
        Dim retVal As String
        Dim preData = Trim(ibIndex)

        Select Case preData
            Case "1"
                retVal = "1 재입원(근일퇴원)"
            Case "2"
                retVal = "2 유형변경입원"
            Case Else
                retVal = ""
        End Select

        Return retVal

    End Function

    ''' <summary>
    ''' Only "1" has a label, with the code in front of it; everything else gives "".
    ''' </summary>
    Friend Function teIndexNameSeek(ByVal teIndex As String) As String
        Dim retVal As String
        Dim preData = Trim(teIndex)

        Select Case preData
            Case "1"
                retVal = "1 유형변경퇴원"
            Case Else
                retVal = ""
        End Select

        Return retVal

    End Function

#Region "  예약 관련 Module "

    ''' <summary>
    ''' Builds a ReservationCheck for lbGubun and lbCode and asks whether ykTime is allowed. On
    ''' refusal, its ErrorMsg is shown through Msg before the method returns False.
    ''' </summary>
    Friend Function IsPossibleReservation(lbGubun As String, lbCode As String, ykTime As String) As Boolean
        Dim rc As New ReservationCheck(lbGubun, lbCode)

        If rc.Enable(ykTime) = False Then
            Msg(rc.ErrorMsg, MessageBoxButtons.OK, 1, "")
            Return False

        End If

        Return True

    End Function

#End Region

    ''' <summary>
    ''' Returns the value of the Decryptsql expression, read from the wjjumin column, for the first
    ''' wj row of Chart, or "" when there is none. There is no Try, so query errors reach the
    ''' caller.
    ''' </summary>
    Friend Function JuminSeek(Chart As String) As String
        Dim preSql As String = $" SELECT {Decryptsql("wj_jumin", "wjjumin")} FROM wj 
                 WHERE wj_chart = '{SqlEsc(Chart)}' "
        Dim mR = My_SELECT(myCon, preSql, WSREC.DBDir)
        If mR.Rows.Count <> 0 Then
            Return mR.Rows(0).Item("wjjumin")
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the doctor_code of the first doctor row named Jmyung whose doctor_jungji is blank or
    ''' on or after Ymd. Unlike JinchalKwamokSeek, doctor_ymd is not checked, and without ORDER BY
    ''' the server decides which of several matches comes first.
    ''' </summary>
    Friend Function JinryoSeek(Jmyung As String, Ymd As String) As String
        Dim preSql As String = $" SELECT doctor_code FROM doctor 
                 WHERE doctor_myung = '{SqlEsc(Jmyung)}' 
                 AND (doctor_jungji = '' or doctor_jungji >= '{SqlEsc(Ymd)}') "
        Dim mR = My_SELECT(myCon, preSql, WSREC.DBDir)
        If mR.Rows.Count > 0 Then
            Return mR.Rows(0).Item("doctor_code")
        Else
            Return ""
        End If
    End Function

End Module
