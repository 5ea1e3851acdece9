' Loads one saved record from the nsnh table by its auto key, copies its columns into an
' emrNsnhRecord, and passes that record to nsnhFormDisplay_sub to fill a spread. When the caller
' passes no spread, SpreadMake prepares one first, and SpreadPrint outputs it after filling. The
' function returns False without touching any spread when no row matches, and True otherwise.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.modGrapes
Imports OokiiDialogs = Ookii.Dialogs.Wpf
Imports pelnodexModels
Imports pelnodexControls


Partial Public Class clsSprDisp

    '' 20170410 추가
    Public Function nsnhFormDisplay(sprObj As FpSpread, Auto As Integer) As Boolean

        Dim emrRecord As New emrNsnhRecord
        Dim k% = 0
        ' The Integer key is concatenated straight into the WHERE clause, so Auto = 15 yields
        ' "WHERE nnh_auto = 15".
        Dim strSql$ = " SELECT * FROM nsnh "
        strSql += vbLf + " WHERE nnh_auto = " & Auto & " "

        ' Only the first row of this result is read later, so any extra rows with the same key are
        ' ignored.
        Dim dt = My_SELECT(DbConnection, strSql, WSREC.DBDir)
        ' An empty result returns False before SpreadMake runs, so a missing record never creates,
        ' fills or prints a spread.
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Return False
        End If

        ' This is captured before SpreadMake runs, so the later print decision depends on whether
        ' the caller supplied a spread, not on whether one exists after SpreadMake.
        Dim IsNewForm = (sprObj Is Nothing) ' 신규차트 여부

        If IsNewForm Then SpreadMake(sprObj) ' 신규차트이면 서식을 불러들임

        With dt.Rows(0)
            ' InCheck gets slots 0 to 9 and the lettered arrays get slots 0 to 4, matching the
            ' loop bounds below. Only Echeck also fills slot 0, so slot 0 of Acheck to Dcheck
            ' stays unassigned.
            ReDim emrRecord.InCheck(9)
            ReDim emrRecord.Acheck(4)
            ReDim emrRecord.Bcheck(4)
            ReDim emrRecord.Ccheck(4)
            ReDim emrRecord.Dcheck(4)
            ReDim emrRecord.Echeck(4)
            ' Appending "" turns a DBNull column into an empty string before Trim, so null columns
            ' load as "" instead of failing. Every field below follows the same pattern.
            emrRecord.Gyungro = Trim(.Item("nnh_gyungro") & "")
            emrRecord.GyungroText = Trim(.Item("nnh_gyungrotext") & "")
            emrRecord.Bohoja = Trim(.Item("nnh_bohoja") & "")
            emrRecord.BohojaText = Trim(.Item("nnh_bohojatext") & "")
            emrRecord.Occupation = Trim(.Item("nnh_occupation") & "")
            emrRecord.Background = Trim(.Item("nnh_background") & "")
            emrRecord.Religion = Trim(.Item("nnh_religion") & "")
            emrRecord.Hobby = Trim(.Item("nnh_hobby") & "")
            emrRecord.Married = Trim(.Item("nnh_married") & "")
            emrRecord.Riches = Trim(.Item("nnh_riches") & "")
            emrRecord.Sleep = Trim(.Item("nnh_sleep") & "")
            emrRecord.Intake = Trim(.Item("nnh_intake") & "")
            emrRecord.Outtake = Trim(.Item("nnh_outtake") & "")
            emrRecord.Likes = Trim(.Item("nnh_likes") & "")
            emrRecord.Kita = Trim(.Item("nnh_kita") & "")
            emrRecord.Bp = Trim(.Item("nnh_bp") & "")
            emrRecord.Temperature = Trim(.Item("nnh_temperature") & "")
            emrRecord.Pulse = Trim(.Item("nnh_pulse") & "")
            emrRecord.Weight = Trim(.Item("nnh_weight") & "")
            emrRecord.Height = Trim(.Item("nnh_height") & "")
            emrRecord.Cause = Trim(.Item("nnh_cause") & "")
            emrRecord.sGigan = Trim(.Item("nnh_sgigan") & "")
            emrRecord.eGigan = Trim(.Item("nnh_egigan") & "")
            emrRecord.OutTreat = Trim(.Item("nnh_outtreat") & "")
            emrRecord.InHospital = Trim(.Item("nnh_inhospital") & "")
            emrRecord.InCount = Trim(.Item("nnh_incount") & "")
            emrRecord.Yoyang = Trim(.Item("nnh_yoyang") & "")
            emrRecord.YoCount = Trim(.Item("nnh_yocount") & "")
            emrRecord.HSk = Trim(.Item("nnh_hsk") & "")
            emrRecord.Skmyung = Trim(.Item("nnh_skmyung") & "")
            emrRecord.Diathesis = Trim(.Item("nnh_diathesis") & "")
            emrRecord.DiathesisText = Trim(.Item("nnh_diathesistext") & "")
            emrRecord.FamilyHis = Trim(.Item("nnh_familyhis") & "")
            emrRecord.FamilyHisText = Trim(.Item("nnh_familyhistext") & "")
            emrRecord.ForeCharacter = Trim(.Item("nnh_forecharacter") & "")
            emrRecord.FamilyRelation = Trim(.Item("nnh_familyrelation") & "")
            emrRecord.Sanitation = Trim(.Item("nnh_sanitation") & "")
            emrRecord.SanitationText = Trim(.Item("nnh_sanitationtext") & "")
            emrRecord.Conduct = Trim(.Item("nnh_conduct") & "")
            emrRecord.ConductText = Trim(.Item("nnh_conducttext") & "")
            emrRecord.Posture = Trim(.Item("nnh_posture") & "")
            emrRecord.PostureText = Trim(.Item("nnh_posturetext") & "")
            emrRecord.Emotion = Trim(.Item("nnh_emotion") & "")
            emrRecord.EmotionText = Trim(.Item("nnh_emotiontext") & "")
            emrRecord.Friendship = Trim(.Item("nnh_friendship") & "")
            emrRecord.FriendshipText = Trim(.Item("nnh_friendshiptext") & "")
            emrRecord.Purpose = Trim(.Item("nnh_purpose") & "")
            emrRecord.PurposeText = Trim(.Item("nnh_purposetext") & "")
            emrRecord.Delution = Trim(.Item("nnh_delution") & "")
            emrRecord.DelutionText = Trim(.Item("nnh_delutiontext") & "")

            emrRecord.Auditory = Trim(.Item("nnh_auditory") & "")
            emrRecord.AuditoryText = Trim(.Item("nnh_auditorytext") & "")
            emrRecord.Recognize = Trim(.Item("nnh_recognize") & "")
            emrRecord.RecognizeText = Trim(.Item("nnh_recognizetext") & "")
            emrRecord.Actuality = Trim(.Item("nnh_actuality") & "")
            emrRecord.ActualityText = Trim(.Item("nnh_actualitytext") & "")
            emrRecord.Prognosis = Trim(.Item("nnh_prognosis") & "")
            emrRecord.PrognosisText = Trim(.Item("nnh_prognosistext") & "")

            emrRecord.Protector = Trim(.Item("nnh_protector") & "")
            emrRecord.ProtectorText = Trim(.Item("nnh_protectortext") & "")
            emrRecord.SkRecognize = Trim(.Item("nnh_skrecognize") & "")
            emrRecord.SkRecognizeText = Trim(.Item("nnh_skrecognizetext") & "")
            emrRecord.Future = Trim(.Item("nnh_future") & "")
            ' The column name is built from the index, so k = 3 reads "nnh_incheck3", covering
            ' nnh_incheck0 to nnh_incheck9.
            For k = 0 To 9
                emrRecord.InCheck(k) = Trim(.Item("nnh_incheck" & k) & "")
            Next
            ' Echeck is the only lettered array that uses slot 0, which comes from the column with
            ' no numeric suffix.
            emrRecord.Echeck(0) = Trim(.Item("nnh_echeck") & "")
            ' This loop starts at 1, so k = 2 reads nnh_acheck2 through nnh_echeck2 into slot 2 of
            ' each array.
            For k = 1 To 4
                emrRecord.Acheck(k) = Trim(.Item("nnh_acheck" & k) & "")
                emrRecord.Bcheck(k) = Trim(.Item("nnh_bcheck" & k) & "")
                emrRecord.Ccheck(k) = Trim(.Item("nnh_ccheck" & k) & "")
                emrRecord.Dcheck(k) = Trim(.Item("nnh_dcheck" & k) & "")
                emrRecord.Echeck(k) = Trim(.Item("nnh_echeck" & k) & "")
            Next
            emrRecord.BohojaSign = Trim(.Item("nnh_bohojasign") & "")
            emrRecord.Nurse = Trim(.Item("nnh_nurse") & "")
        End With

        ' The table is released once its values are copied into emrRecord, which holds only
        ' strings from here on.
        dt.Dispose()
        dt = Nothing

        ' The spread is either the caller's or the one SpreadMake prepared, and the filled record
        ' drives what is written into it.
        nsnhFormDisplay_sub(sprObj, emrRecord)

        If IsNewForm Then
            ' Existing spreads are only refreshed. Output happens only when this call created the
            ' form.
            SpreadPrint(sprObj, "") ' 신규차트의 경우만 임의로 출력
        End If

        ' True means a row was found and the spread was filled.
        Return True

    End Function

End Class
