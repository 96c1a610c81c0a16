' Maps a table name, in any letter case, to the name of a field in that table, most often a name
' ending in "_chart". One Select Case on the lowercased name picks the result. Many tables share a
' result, and log tables share the result of their base table. A few cases also fill one of the
' two optional ByRef parameters: a second key field name, or a field whose name ends in "jumin".
' Names not listed are tested by prefix, and anything still unmatched returns an empty string.
Imports pelnodexCalculateStructure.modCalculate
Imports pelnodexCalculateStructure.TeethStructure
Imports pelnodexCalculateStructure.TableClass

Partial Public Class frmChartExchange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' fieldName2 and fieldJumin are written only by the cases that need them. The function never
    ''' resets them, so for every other table they keep whatever value the caller passed in. When a
    ''' caller omits them, the values written are discarded.
    ''' </summary>
    Private Function cs2002_TableCheck(tableName As String, Optional ByRef fieldName2 As String = "", Optional ByRef fieldJumin As String = "") As String
        ' Only the input is lowercased, so every Case label must be written in lower case or it
        ' can never match. For example, "SjReqList" becomes "sjreqlist" and returns "srl_chart".
        ' The first matching label wins.
        Select Case LCase(tableName)
            Case "sjreqlist"
                cs2002_TableCheck = "srl_chart"
            Case "chronicdispatient"
                cs2002_TableCheck = "cdp_chart"
            Case "nhicbiguplist"
                cs2002_TableCheck = "nbl_chart"
            Case "hemodialysislist"
                cs2002_TableCheck = "hdl_chart"

            Case "khealth_report"
                ' The returned name carries a trailing space ("patientId "), as do several other
                ' results below. A caller that compares the result exactly, or joins it into text,
                ' gets that space too.
                cs2002_TableCheck = "patientId "

            ' A label list sends a base table and its log table to one result. Here both
            ' "incomplete" and "incompletelog" give "ic_chart".
            Case "incomplete", "incompletelog" '// 미완료차트 2020-07-09 추가
                cs2002_TableCheck = "ic_chart"
            Case "incompletedtul"
                cs2002_TableCheck = "dul_chart" '// 미완료 동의서 2020-07-16 추가

            '치과
            Case "tablet_chart_set"
                cs2002_TableCheck = "tcs_chart"
            Case "herbsrx", "herbsrxlog"
                cs2002_TableCheck = "rx_chart"
            Case "eyemc", "eyemclog"
                cs2002_TableCheck = "em_chart"
            Case "eyeop", "eyeoplog"
                cs2002_TableCheck = "eo_chart"
            Case "glasses", "glasseslog"
                cs2002_TableCheck = "gl_chart"
            Case "eyeexam", "eyeexamlog"
                cs2002_TableCheck = "ee_chart"

            Case "optometry", "optometrylog"
                ' "op_chart" is returned both here and for "operation"/"operationlog" further
                ' down. Results are not unique per table, so a result cannot be mapped back to one
                ' table name.
                cs2002_TableCheck = "op_chart"


            Case "input", "inputlog"
                ' "in_chart" is also returned for "optic_input" below.
                cs2002_TableCheck = "in_chart"
            Case "optic_work"
                cs2002_TableCheck = "ow_chart"
            Case "optic_input"
                cs2002_TableCheck = "in_chart" '//차트번호확인 TableName
            Case "ondutylist", "ondutylistlog"
                cs2002_TableCheck = "odl_chart"
            Case "bohojalist" '// 보훈 2020-05-27 추가
                cs2002_TableCheck = "bo_chart"
            Case "patientstate"
                ' "ps_chart" is returned for "patientstate" and also for several later tables:
                ' "psysingletherapy", "pstatus", "paysubmit" and "ptschedule".
                cs2002_TableCheck = "ps_chart"
            Case "detaillist"
                cs2002_TableCheck = "dl_chart"
            Case "reading", "readinglog"
                cs2002_TableCheck = "re_chart"
            Case "trustlist"
                cs2002_TableCheck = "tl_chart"
            Case "trusttreatment"
                cs2002_TableCheck = "tt_chart"
            Case "trustdisease"
                cs2002_TableCheck = "td_chart"
            Case "trustmemo"
                cs2002_TableCheck = "tm_chart"
            Case "operation", "operationlog"
                cs2002_TableCheck = "op_chart"
            Case "fixedform", "fixedformlog"
                cs2002_TableCheck = "ff_chart"

            Case "hrpersontable2"
                cs2002_TableCheck = "sabun "
            Case "zhrt0010"
                ' This is the only case that sets fieldName2. For "zhrt0010" the caller gets
                ' "emp_key " as the result and "emp_code" through fieldName2.
                fieldName2 = "emp_code"
                cs2002_TableCheck = "emp_key "
            Case "loginacclog"
                cs2002_TableCheck = "lal_chart"
            Case "emrdessublist"
                cs2002_TableCheck = "edsl_chart"
            Case "insulin"
                cs2002_TableCheck = "is_chart"
            Case "drugjojelist"
                cs2002_TableCheck = "djl_chart" '//약조제리스트
            Case "drugproductlist"
                cs2002_TableCheck = "dpl_chart"
            Case "drugmanagementcheck"
                cs2002_TableCheck = "dm_chart"
            Case "chunalist"
                cs2002_TableCheck = "cl_chart"
            Case "firstchart", "firstchartlog"
                cs2002_TableCheck = "fc_chart"
            Case "infectlist"
                cs2002_TableCheck = "il_chart"

            Case "hielist"
                cs2002_TableCheck = "hl_chart"

            Case "tb_hie_queue", "tb_hie_fetch", "tb_hie_up_table", "tb_hie_dn_table"
                ' All four of these table names share one result, "C_PATIENT_UID " with a trailing
                ' space.
                cs2002_TableCheck = "C_PATIENT_UID "

            Case "civilasslist"
                cs2002_TableCheck = "cal_chart"
            Case "emrlist"
                cs2002_TableCheck = "el_chart"
            Case "emrreadingdemand"
                cs2002_TableCheck = "erd_chart"

            Case "pininf"
                ' These three tables each return a field with their own prefix and a trailing
                ' space, not a "_chart" name.
                cs2002_TableCheck = "PinOcmNum "
            Case "pslinf"
                cs2002_TableCheck = "PslOcmNum "
            Case "prsinf"
                cs2002_TableCheck = "PrsOcmNum "

            Case "hcslist"
                ' "hcslist" returns "hl_acpno " and also sets fieldJumin to "hl_ptssno". The
                ' second field name does not end in "jumin", even though it is passed out through
                ' fieldJumin.
                fieldJumin = "hl_ptssno"
                cs2002_TableCheck = "hl_acpno "
            Case "smartchecklist"
                cs2002_TableCheck = "scl_chart" '//  Smart CheckList 2020-08-12 추가
            Case "psysingletherapy"
                cs2002_TableCheck = "ps_chart"  '//  인지치료 2020-08-20 추가
            Case "counsel"
                cs2002_TableCheck = "cs_chart"  '//  정신건강 상담  2020-08-25 추가
            Case "patientgroup"
                cs2002_TableCheck = "pg_chart"  '//  그룹치료  2020-08-26 추가
            Case "restraint"
                cs2002_TableCheck = "rr_chart"  '//  내과 2020-11-14
            Case "restraintmonitoring"
                cs2002_TableCheck = "rrm_chart"  '//  내과 2020-11-14
            Case "patienttriplist"
                cs2002_TableCheck = "ptl_chart"  '//  내과 2020-11-14
            Case "pstatus"
                cs2002_TableCheck = "ps_chart"
            Case "piinformation"
                fieldJumin = "pi_jumin"
                ' Here fieldJumin and the result name the same field. The result differs only by
                ' its trailing space: "pi_jumin" versus "pi_jumin ".
                cs2002_TableCheck = "pi_jumin "

            Case "embs"
                cs2002_TableCheck = "embs_chart"
            Case "rrbo"
                ' "rrbo" and "rbo" both return "bo_chart", the same result as "bohojalist".
                cs2002_TableCheck = "bo_chart"
            Case "rbo"
                cs2002_TableCheck = "bo_chart"
            Case "echart"
                cs2002_TableCheck = "echart_chart"

            Case "phamin"
                cs2002_TableCheck = "pi_chart"

            Case "gcj" '// 건강검진 
                cs2002_TableCheck = "gcj_chart"
            Case "gcjm"
                cs2002_TableCheck = "gcjm_chart"

            Case "paysubmit"
                cs2002_TableCheck = "ps_chart"
            Case "payadded"
                cs2002_TableCheck = "pa_chart"
            Case "yb"
                cs2002_TableCheck = "yb_chart"
            Case "yk", "yklog"
                cs2002_TableCheck = "yk_chart"
            Case "kc"
                cs2002_TableCheck = "kc_chart"

                '//전송 테이블 2023-01-02 추가
            Case "nmsgdis"
                ' For "nmsgdis" and "nmessage2", the result is the same field that is written to
                ' fieldJumin, plus a trailing space.
                fieldJumin = "ndis_jumin"
                cs2002_TableCheck = "ndis_jumin "
            Case "nmessage2"
                fieldJumin = "msg2_jumin"
                cs2002_TableCheck = "msg2_jumin "
            Case "nmessage4"
                fieldJumin = "msg4_jumin"
                ' For "nmessage4" and "nmessage4in", the result is "msg4_chart", which differs
                ' from the fieldJumin value "msg4_jumin". The caller receives two distinct field
                ' names.
                cs2002_TableCheck = "msg4_chart"
            Case "nmessage4in"
                fieldJumin = "msg4_jumin"
                cs2002_TableCheck = "msg4_chart"

            Case "jsd", "jsdlog"
                cs2002_TableCheck = "jsd_chart"
            Case "it", "itlog"
                fieldJumin = "it_jumin"
                ' "it" and "itlog" both set fieldJumin to "it_jumin" and return "it_chart".
                cs2002_TableCheck = "it_chart"

                '//전송 테이블 2023-02-08 추가
            Case "ich", "ichlog"
                cs2002_TableCheck = "ch_chart"

            Case "bsh", "bshlog"
                cs2002_TableCheck = "bsh_chart"

                '//전송 테이블 2023-08-04 추가
            Case "medindate"
                cs2002_TableCheck = "mid_chart"

            Case "durreason"
                cs2002_TableCheck = "durr_chart"
            Case "durlist"
                ' "durlist" returns "dl_chart", the same as "detaillist" above. "durreasonlist"
                ' returns "drl_chart", the same as "dementiaresultlist" below.
                cs2002_TableCheck = "dl_chart"
            Case "durreasonlist"
                cs2002_TableCheck = "drl_chart"
            Case "besiklist"
                cs2002_TableCheck = "bl_chart"
            Case "addorder"
                cs2002_TableCheck = "ad_chart"
            Case "consult"
                cs2002_TableCheck = "con_chart"
            Case "rejy", "rejy1"
                cs2002_TableCheck = "jy_chart"
            Case "rejc"
                cs2002_TableCheck = "jc_chart"
            Case "sjc", "hsjc"
                cs2002_TableCheck = "sjc_chart"
            Case "jd"
                cs2002_TableCheck = "jd_chart"
            Case "inroll"
                cs2002_TableCheck = "ir_chart"
            Case "odr"
                cs2002_TableCheck = "or_chart"
            Case "progressnote", "progressnotelog"   '// 경과기록지 2020-05-25 추가
                cs2002_TableCheck = "prog_chart"
            Case "ingchart"
                cs2002_TableCheck = "ing_chart" '// 중간기록지 2020-05-25 추가
            Case "ttsorder"
                cs2002_TableCheck = "tts_chart" '// 외래체험스크린주문 2020-07-15 추가

            Case "stayoverlist" '외부 체류
                cs2002_TableCheck = "sol_chart" '// 2020-10-18 추가
            Case "dementiaresultlist"
                cs2002_TableCheck = "drl_chart"
            Case "ltcdrglist", "ltcdrglistlog"
                ' Both the base table and its log table set fieldJumin to "ldl_jumin" and return
                ' "ldl_chart".
                fieldJumin = "ldl_jumin"
                cs2002_TableCheck = "ldl_chart"

            Case "adllist"
                cs2002_TableCheck = "adl_chart"

            Case "qualist"
                cs2002_TableCheck = "qua_chart"
            Case "syplist"
                cs2002_TableCheck = "syp_chart"
            Case "pnelist"
                cs2002_TableCheck = "pne_chart"
            Case "seplist"
                cs2002_TableCheck = "sep_chart"
            Case "drgreport"
                cs2002_TableCheck = "drr_chart"

            Case "kardex", "kardexlog"
                cs2002_TableCheck = "kar_chart"
            Case "sspet"
                cs2002_TableCheck = "pet_chart"
            Case "ssgan"
                cs2002_TableCheck = "gan_chart"
            Case "ssfam"
                cs2002_TableCheck = "fam_chart"
            Case "ssaad"
                cs2002_TableCheck = "aad_chart"

            Case "nsnh"
                cs2002_TableCheck = "nnh_chart"
            Case "ntp"
                cs2002_TableCheck = "ntp_chart"
            Case "ins"
                cs2002_TableCheck = "ins_chart"
            Case "nstpr", "nstprlog"
                cs2002_TableCheck = "ntpr_chart"
            Case "po"
                cs2002_TableCheck = "po_chart"

            Case "ns", "nslog", "nslogs", "nso", "nsologs"
                ' Five table names collapse to "ns_chart", including both the "log" and "logs"
                ' forms.
                cs2002_TableCheck = "ns_chart"
            Case "nsdrg"
                cs2002_TableCheck = "nsd_chart"
            Case "tj"
                cs2002_TableCheck = "tj_chart"
            Case "vs", "vslog"
                cs2002_TableCheck = "vs_chart"
            Case "md", "mdlog", "mdlogs", "hmd", "hmdlogs"
                ' "md", its log forms and the "hmd" variants all return "md_chart".
                cs2002_TableCheck = "md_chart"
            Case "nu"
                cs2002_TableCheck = "nu_chart"
            Case "painlist"
                cs2002_TableCheck = "pl_chart"
            Case "nsiosheet"
                cs2002_TableCheck = "io_chart"
            Case "lainterface"
                cs2002_TableCheck = "li_chart"
            Case "outlablist"
                cs2002_TableCheck = "ol_chart" '//검사의뢰내역리스트
            Case "instrorder" '//임시

                ' This case returns "io_chart", the same as "nsiosheet" above.
                cs2002_TableCheck = "io_chart"
            Case "ptschedule"
                cs2002_TableCheck = "ps_chart"

            Case "gb"
                cs2002_TableCheck = "gb_chart" '//granbil챠트 20160705
            Case "bang"
                cs2002_TableCheck = "bang_chart" '//반코드
            Case "chprt", "jchprt", "chprt1", "jchprt1"
                cs2002_TableCheck = "chprt_chart" '//치료내역
            Case "ak"
                cs2002_TableCheck = "ak_chart" '//처방사인
            Case "breport"
                cs2002_TableCheck = "bre_chart" '//치료비영수증
            Case "ptprogress"
                cs2002_TableCheck = "pp_chart" '//환자경과기록
            Case "endo"
                cs2002_TableCheck = "endo_chart"
            Case "rech"
                cs2002_TableCheck = "rech_chart"
            Case "xr"
                cs2002_TableCheck = "xr_chart"
            Case "fd"
                cs2002_TableCheck = "fd_chart"
            Case "ot"
                cs2002_TableCheck = "ot_chart"
            Case "sot"
                cs2002_TableCheck = "sot_chart"
            Case "ma"
                cs2002_TableCheck = "ma_chart"
            Case "phamilyun"
                cs2002_TableCheck = "pi_chart"

            Case "phamchart"
                fieldJumin = "pc_jumin"
                cs2002_TableCheck = "pc_chart" '//2018-05-03추가
            Case "pacs"
                ' From here to "report_inviz", the results are field names without the "_chart"
                ' pattern and use mixed letter case ("PatID", "PATIENT_ID", "cardcode"). Only the
                ' input is lowercased, never the result, so these are returned exactly as written.
                cs2002_TableCheck = "chartno" '//2018-08-17추가
            Case "histab"
                cs2002_TableCheck = "PatID" '//2018-08-17추가
            Case "hisreadingtab"
                cs2002_TableCheck = "PatID" '//2018-08-17추가
            Case "rayinterface"
                cs2002_TableCheck = "IDNO" '//2018-08-17추가
            Case "resresulttab"
                cs2002_TableCheck = "PatientID" '//2018-08-17추가
            Case "resordertab"
                cs2002_TableCheck = "PatientID" '//2018-08-17추가
            Case "orderqueue"
                cs2002_TableCheck = "PATID" '//2018-09-17추가
            Case "reportqueue"
                cs2002_TableCheck = "PATID" '//2018-09-17추가
            Case "mwl"
                cs2002_TableCheck = "PATIENT_ID" '//2018-09-17추가
            Case "queuerecord"
                cs2002_TableCheck = "cardcode" '//2018-08-29추가
            Case "t_hl_exam"
                cs2002_TableCheck = "PATIENT_ID" '//2021-10-12추가
            Case "zettapacs"
                cs2002_TableCheck = "PATIENT_ID" '//2021-10-12추가
            Case "emtech"
                cs2002_TableCheck = "PAT_ID" '//2021-10-12추가
            Case "order_table"
                ' "order_table" returns "Pid " with a trailing space, while "report_inviz" returns
                ' "PID" without one.
                cs2002_TableCheck = "Pid " '//2018-09-17추가
            Case "report_inviz"
                cs2002_TableCheck = "PID" '//2018-09-17추가

            Case "snbaseinfo"
                cs2002_TableCheck = "sinfo_chart"
            Case "snbatch", "snbatchlog"
                cs2002_TableCheck = "snb_chart"
            Case "snbatchlist", "snbatchmoney"
                ' These two names start with "sn" but are caught here first, so they return an
                ' empty string instead of reaching the "sn" prefix rule below. For example,
                ' "snbatchlist" gives "" while an unlisted "snxyz" gives "sn_chart".
                cs2002_TableCheck = ""
            Case "snjip"
                cs2002_TableCheck = "snjip_chart"
            Case "sd"
                cs2002_TableCheck = "sd_chart"

            Case "cash", "cashlog", "card", "cardlog"
                ' Cash and card tables, and their logs, all return "ca_chart", as do "crmadvice"
                ' and "ca" further down.
                cs2002_TableCheck = "ca_chart"
            Case "cashars"
                cs2002_TableCheck = "caa_chart"
            Case "misu"
                cs2002_TableCheck = "ms_chart"

            Case "tongjang"
                cs2002_TableCheck = "tj_chart"
            Case "tongjangcare"
                cs2002_TableCheck = "tj_chart"
            Case "ediilyun"
                cs2002_TableCheck = "eil_chart"
            Case "tr"
                cs2002_TableCheck = "tr_chart"
            Case "is"
                ' "is" returns "is_chart", the same result as "insulin".
                cs2002_TableCheck = "is_chart"
            Case "sbs"
                cs2002_TableCheck = "sbs_chart"
            Case "exerrorlist"
                cs2002_TableCheck = "eel_chart"
            Case "irinfo"
                ' "irinfo" returns the bare name "chart", with no prefix.
                cs2002_TableCheck = "chart"
            Case "nediswj"
                cs2002_TableCheck = "ne_chart"
            Case "certificatelist", "certificatelistlog"
                cs2002_TableCheck = "cl_chart"

            Case "cerlist"
                cs2002_TableCheck = "cer_chart"
            Case "hcheopdata"
                cs2002_TableCheck = "cd_chart"
            Case "balhanglist"
                cs2002_TableCheck = "bhl_chart"
            Case "balhanglistdetail"
                cs2002_TableCheck = "bhld_chart"
            Case "smcrmwj"
                ' Like the other trailing-space results, "smc_clicknum " keeps its space.
                cs2002_TableCheck = "smc_clicknum "

            Case "medisunap"
                cs2002_TableCheck = "mh_chart" '//인터페이스 테이블
            Case "crmadvice"
                cs2002_TableCheck = "ca_chart"
            Case "crmcall"
                cs2002_TableCheck = "cc_chart"
            Case "crmtel"
                cs2002_TableCheck = "ct_chart"
            Case "ca"
                cs2002_TableCheck = "ca_chart"
            Case "caso"
                cs2002_TableCheck = "caso_chart"
            ' Names not listed are tested by prefix, in this order: "emrcert", "durmedi", "cap",
            ' then "sn". Strings.Left returns the whole string when it is shorter than the length
            ' asked for, so short or empty names simply fail each test.
            Case Else
                ' For example, "EmrCert2021" gives the lowercased prefix "emrcert" and returns
                ' "ec_chart".
                If LCase(Strings.Left(tableName, 7)) = "emrcert" Then
                    cs2002_TableCheck = "ec_chart"
                ElseIf LCase(Strings.Left(tableName, 7)) = "durmedi" Then
                    cs2002_TableCheck = "drm_chart"
                ElseIf LCase(Strings.Left(tableName, 3)) = "cap" Then
                    ' Any unlisted name starting with "cap", such as "capsule", returns
                    ' "cap_chart". Names like "cash" or "caso" never get here because their
                    ' explicit labels matched first.
                    cs2002_TableCheck = "cap_chart"
                ElseIf LCase(Strings.Left(tableName, 2)) = "sn" Or LCase(Strings.Left(tableName, 5)) = "snlog" Then
                    cs2002_TableCheck = "sn_chart"
                Else
                    ' Unknown names, including an empty tableName, get an empty string. This is
                    ' the same value "snbatchlist" and "snbatchmoney" return, so a caller cannot
                    ' tell those two apart from an unknown table by the result alone.
                    cs2002_TableCheck = ""
                End If

        End Select
    End Function
End Class
