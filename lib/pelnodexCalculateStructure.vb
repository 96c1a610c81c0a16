' pelnodexCalculateStructure: the records of the treatment tables that the screens read, change
' and write back: admissions (it), insurance periods (ich), treatment days (jr), their orders (jy),
' diagnoses (js), special codes (jc) and slips (kb). Each is a structure of plain fields named as
' the table's columns less their prefix; texts hold codes and yyyyMMdd dates, numbers amounts,
' quantities and row ids.

Namespace pelnodexCalculateStructure

    Public Class clsCalculateStructure

        ''' <summary>
        ''' An admission (table it, columns it_*): chart, admission and discharge dates and times (yyyyMMdd,
        ''' HHmm), bed code, patient and guardian details and the admission's codes. Auto is it_auto;
        ''' sangKumak the carried-over amount; Ilsu the previous days.
        ''' </summary>
        Public Structure itRecord
            Public Age, birthDay, bsCode, Chamgo, Chamoney, Chart, Chojae, doLoad, drgCode, Etc1, Etc2 As String
            Public Etc3, Etc4, Etc5, Etc6, Etc7, Etc8, Etc9, Etc10, Etc11, Etc12, Etc13, Etc14, Etc15 As String
            Public Fymd, Gongje, Gongsang, Group, GuardianName, GuardianName2, GuardianTel, GuardianTel2 As String
            Public Gubun, highRisk, hpTel, ibLoad, IbTime, Ibymd, Ing, Introducer, Jinchal, Jongbl, Jumin As String
            Public Juso, Kwamok, Np, Piboname, Post, Ptseq, sangGubun, Saup, Sex, Sikdae, Suname, teDaegi As String
            Public Tel, TeTime, Teymd, wjChamgo, Yuhyung As String
            Public Auto, Ilsu As Integer
            Public sangKumak As Double

            ''' <summary>Empties every field: texts to "", numbers to 0.</summary>
            Public Sub Initialize()
                Age = "" : birthDay = "" : bsCode = "" : Chamgo = "" : Chamoney = "" : Chart = "" : Chojae = ""
                doLoad = "" : drgCode = "" : Etc1 = "" : Etc2 = "" : Etc3 = "" : Etc4 = "" : Etc5 = "" : Etc6 = ""
                Etc7 = "" : Etc8 = "" : Etc9 = "" : Etc10 = "" : Etc11 = "" : Etc12 = "" : Etc13 = "" : Etc14 = ""
                Etc15 = "" : Fymd = "" : Gongje = "" : Gongsang = "" : Group = "" : GuardianName = "" : GuardianName2 = ""
                GuardianTel = "" : GuardianTel2 = "" : Gubun = "" : highRisk = "" : hpTel = "" : ibLoad = ""
                IbTime = "" : Ibymd = "" : Ing = "" : Introducer = "" : Jinchal = "" : Jongbl = "" : Jumin = ""
                Juso = "" : Kwamok = "" : Np = "" : Piboname = "" : Post = "" : Ptseq = "" : sangGubun = ""
                Saup = "" : Sex = "" : Sikdae = "" : Suname = "" : teDaegi = "" : Tel = "" : TeTime = "" : Teymd = ""
                wjChamgo = "" : Yuhyung = ""
                Auto = 0 : Ilsu = 0 : sangKumak = 0
            End Sub
        End Structure

        ''' <summary>
        ''' One insurance period of an admission (table ich, columns ch_*): from Startymd to Endymd under a
        ''' type (Yuhyung); itAuto points at the admission. bonKumak and Etc1 are amounts; Sang, simChk and
        ''' Etc8 are 0/1 flags; ToyakIlsu a day count.
        ''' </summary>
        Public Structure ichRecord
            Public Chart, Endymd, Etc2, Etc3, Etc4, Etc5, Etc6, Etc7, Etc9, Etc10, Etc11, Etc12, Etc13 As String
            Public Etc14, Etc15, Gubun, Ibymd, Jabo, Kwamok, lastRoom, Saup, Startymd, TeTime, Yuhyung As String
            Public Auto, Etc8, itAuto, Sang, simChk, ToyakIlsu As Integer
            Public bonKumak, Etc1 As Double

            ''' <summary>Empties every field: texts to "", numbers to 0.</summary>
            Public Sub Initialize()
                Chart = "" : Endymd = "" : Etc2 = "" : Etc3 = "" : Etc4 = "" : Etc5 = "" : Etc6 = "" : Etc7 = ""
                Etc9 = "" : Etc10 = "" : Etc11 = "" : Etc12 = "" : Etc13 = "" : Etc14 = "" : Etc15 = "" : Gubun = ""
                Ibymd = "" : Jabo = "" : Kwamok = "" : lastRoom = "" : Saup = "" : Startymd = "" : TeTime = ""
                Yuhyung = ""
                Auto = 0 : bonKumak = 0 : Etc1 = 0 : Etc8 = 0 : itAuto = 0 : Sang = 0 : simChk = 0 : ToyakIlsu = 0
            End Sub
        End Structure

        ''' <summary>
        ''' A treatment day (tables jrYYYYMM, columns jr_*): the visit's keys (Saup, Weibgu, Chart, Yuhyung,
        ''' Jinchal, Ymd), the patient and the totals (Chong, Bon, Chung, Bigub, Gyobu, Chongto, teChongto)
        ''' computed for it.
        ''' </summary>
        Public Structure jrRecord
            Public birthDay, bohunGubun, Caltext, Chart, ChkTime, Chojae, DC, dcCert, dcDate, dcUser As String
            Public Dd, disNumber, docCert, docDate, docUser, Etc1, Etc2, Etc3, Etc4, Etc5, Etc6, Etc7 As String
            Public Etc8, Etc9, Etc10, Etc11, Etc12, Etc13, Etc14, Etc15, Gongdong, Gongje, Gongsang, inCert As String
            Public inDate, Jinchal, Jongbl, Jumin, Jungno, Jy, Kwamok, Np, Piboname, Saup, SaupKiho, Sex As String
            Public Simsa, SisulKiho, sjGubun, sjHuhyu, skCode, skKwamok, Stat, Suname, Time, upCert, upDate As String
            Public upUser, Username, Vcode, Weibgu, Yewe, Ymd, Yuhyung As String
            Public Age, Auto, Gigan, Toyak As Integer
            Public Bigub, Bon, Chong, Chongto, Chung, Gyobu, teChongto As Double
        End Structure

        ''' <summary>
        ''' One order line of a treatment day (tables jyYYYYMM and jiYYYYMM, columns jy_*/ji_*): the code
        ''' (ysCode, hCode, mCode), price and quantities (Danga, Jumsu, Ilto, Haesu, Chongto, Kumak), the o*
        ''' copies of the ordered values and the sequence numbers (Auto, Dup, mcAuto, mIlto).
        ''' </summary>
        Public Structure jyRecord
            Public actCert, actDate, actUser, Basis, bCode, Bs, Chamgo, Changed, Changeymd, Chim, DC As String
            Public dcCert, dcDate, dcUser, docCert, docDate, docUser, dpCode, dpGubun, durNumber, Etc1 As String
            Public Etc2, Etc3, Etc4, Etc5, Etc6, Etc7, Etc8, Etc9, Etc10, Etc11, Etc12, Etc13, Etc14 As String
            Public Etc15, Etc16, Etc17, Etc18, Etc19, Etc20, Extendcode, Giwang, gsChk, Gu, Gumsaymd As String
            Public hCode, Hyul1, Hyul2, Hyul3, inCert, jCode, mcCode, mCode, Myung, oChamgo, odpCode As String
            Public odpGubun, oExtendcode, oGiwang, oGonghyu, oGsChk, oGu, OrderDay, orderNumber, oSend As String
            Public oSimya, oStat, oWecode, oYongbup, puCert, puDate, puUser, seCode, Send, Simya, SutakKiho As String
            Public TewonYak, upCert, upUser, Username, Wecode, ybChasu, Yongbup, ysCode As String
            Public Auto, Dup, mcAuto, oAuto, OldJy, OldJyAuto As Integer
            Public bIlto, Chongto, Danga, dIlto, Gyobu, Haesu, Htoyak, Ilto, Jumsu, Kumak, lIlto, mIlto As Double
            Public oChongto, oHaesu, oIlto, OrderChongto, rIlto As Double
        End Structure

        ''' <summary>
        ''' A diagnosis of a treatment day (tables jsYYYYMM, columns js_*): the disease code (skCode,
        ''' skMyung), its order (Dup) and the treatment day it belongs to (jrAuto).
        ''' </summary>
        Public Structure jsRecord
            Public Chart, Dd, docKind, docMeonheo, Etc1, Etc2, Etc3, Etc4, Etc5, Etc6, Etc7, Etc8, Etc9 As String
            Public Etc10, inDate, Jinchal, Kwamok, Part, Result, Sanghae, Saup, skCode, skMyung, SpecialCode As String
            Public Symd, Username, Weibgu, Ymd, Yuhyung As String
            Public Dup, jrAuto As Integer
        End Structure

        ''' <summary>
        ''' A special code of a treatment day (tables jcYYYYMM, columns jc_*).
        ''' </summary>
        Public Structure jcRecord
            Public Chamgo, chGubun, Etc1, Etc2, Etc3, Etc4, Etc5, inDate, Jinchal, spCode, spGubun, Username As String
            Public ysCode As String
            Public Dup, jrAuto, jyDup As Integer
        End Structure

        ''' <summary>
        ''' A prescription slip of a treatment day (tables kbYYYYMM, columns kb_*): issue number (Gyobu),
        ''' days (Gigan) and total (Chongto).
        ''' </summary>
        Public Structure kbRecord
            Public Etc1, Etc2, Etc3, Etc4, Etc5, inDate, Jinchal As String
            Public Gigan, jrAuto As Integer
            Public Chongto, Gyobu As Double
        End Structure

        ''' <summary>
        ''' The result of reading an order code: its names, item and heading codes; ReadResult is empty when
        ''' the code was found and tells the fault otherwise.
        ''' </summary>
        Public Structure wysRecord
            Public Code, Gasan, hCode, korMyung, mCode, ReadResult, Yakgu As String
        End Structure

        ''' <summary>
        ''' The patient-master values that a treatment-day conversion needs.
        ''' </summary>
        Public Structure wjtRecord
            Public Mansung As String
        End Structure

        ''' <summary>An admission as a conversion of its treatment days passes it along.</summary>
        Public Structure ittRecord
            Public Chart As String
        End Structure

    End Class

End Namespace
