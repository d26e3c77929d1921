' Turns one alarm code string into alarm state on the main form. A D code from D001 to D086 paints
' the matching D control red and latches alarm(n). M codes from M120 to M149 paint an HSSD control
' with the hssd_alarm image and latch an hssd_alarm slot and a zone flag. Before dispatching, the
' Status control is painted red and alarm_tang(0) is set. After dispatching, five loops scan the
' persistent alarm array in fixed index bands and raise alarmtang1 to alarmtang5, so the zone
' flags reflect every D alarm latched so far, not only the one in this call. This method only ever
' sets flags to True and never clears them.
Namespace WindowsApplication1
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' daubao is expected to be a letter followed by three digits, such as "D037" or "M142". Only
    ''' the last three characters feed the number, so the prefix letter matters only to the Select.
    ''' A code that matches no Case still repaints Status and still reruns the zone scans, which can
    ''' raise zone flags from alarms latched by earlier calls.
    ''' </summary>
    Private Sub system_alarm_1(ByVal daubao As String)
        ' h1 to h5 are separate counters for the five zone scans. i holds the numeric suffix and
        ' is also the alarm array index for D codes.
        Dim i, h1, h2, h3, h4, h5 As Integer
        ' Right takes the last three characters, and the assignment converts them to Integer
        ' implicitly, so "D037" gives 37 and "M142" gives 142. A suffix that is not numeric makes
        ' this conversion throw before anything is painted or flagged.
        i = Microsoft.VisualBasic.Right(daubao, 3)
        If i > 0 Or i < 200 Then
            ' This runs before the Select, so alarm_tang(0) and the Status image change for D and
            ' M codes alike.
            alarm_tang(0) = True
            Status.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
            ' D001 is reset to the gr image on every call while its own alarm is not set. Because
            ' the Select runs afterwards, a "D001" code repaints it red, and a D001 in alarm stays
            ' red whatever code follows.
            If Not alarm(1) Then D001.BackgroundImage = Global.My.Resources.Resources.gr
        End If
        ' Matching is on the whole code string, so the letter and the zero padding must both be
        ' present. Each D case paints the control whose name equals the code and sets alarm at the
        ' index parsed from that same code, so control and array slot stay paired. Adding a new D
        ' code would need its own control, its own Case and a wider scan band below.
        Select Case daubao
            ' Example: "D037" gives i = 37, paints D037 red and sets alarm(37). The third scan
            ' band below, 30 to 48, then raises alarmtang3.
            Case "D001"
                D001.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                ' alarm(i) stays True after this call returns. The reset before the Select only
                ' touches D001, so nothing in this method paints any other D control back from
                ' red.
                alarm(i) = True
            Case "D002"
                D002.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D003"
                D003.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D004"
                D004.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D005"
                D005.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D006"
                D006.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D007"
                D007.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D008"
                D008.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D009"
                D009.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D010"
                D010.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            ' D011 starts the second scan band (indices 11 to 29), so from here to D029 a latched
            ' alarm raises alarmtang2.
            Case "D011"
                D011.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D012"
                D012.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D013"
                D013.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D014"
                D014.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D015"
                D015.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D016"
                D016.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D017"
                D017.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D018"
                D018.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D019"
                D019.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D020"
                D020.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D021"
                D021.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D022"
                D022.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D023"
                D023.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D024"
                D024.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D025"
                D025.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D026"
                D026.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D027"
                D027.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D028"
                D028.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D029"
                D029.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            ' D030 starts the third scan band (indices 30 to 48), which feeds alarmtang3.
            Case "D030"
                D030.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D031"
                D031.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D032"
                D032.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D033"
                D033.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D034"
                D034.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D035"
                D035.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D036"
                D036.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D037"
                D037.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D038"
                D038.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D039"
                D039.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D040"
                D040.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D041"
                D041.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D042"
                D042.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D043"
                D043.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D044"
                D044.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D045"
                D045.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D046"
                D046.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D047"
                D047.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D048"
                D048.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            ' D049 starts the fourth scan band (indices 49 to 67), which feeds alarmtang4.
            Case "D049"
                D049.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D050"
                D050.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D051"
                D051.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D052"
                D052.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D053"
                D053.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D054"
                D054.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D055"
                D055.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D056"
                D056.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D057"
                D057.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D058"
                D058.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D059"
                D059.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D060"
                D060.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D061"
                D061.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D062"
                D062.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D063"
                D063.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D064"
                D064.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D065"
                D065.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D066"
                D066.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D067"
                D067.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            ' D068 starts the fifth scan band (indices 68 to 86), which feeds alarmtang5.
            Case "D068"
                D068.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D069"
                D069.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D070"
                D070.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D071"
                D071.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D072"
                D072.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D073"
                D073.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D074"
                D074.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D075"
                D075.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D076"
                D076.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D077"
                D077.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D078"
                D078.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D079"
                D079.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D080"
                D080.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D081"
                D081.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D082"
                D082.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D083"
                D083.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D084"
                D084.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D085"
                D085.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                alarm(i) = True
            Case "D086"
                D086.BackgroundImage = Global.My.Resources.Resources.Red_duoisan
                ' D086 is the highest D code handled. A higher D number matches no Case and writes
                ' nothing into alarm.
                alarm(i) = True


            ' M codes never write alarm(i); here i is 120 or higher and falls outside the D range.
            ' Each block of five codes maps to one HSSD image, one hssd_alarm slot and one zone
            ' flag: M120–M124 to HSSD2, slot 2, zone 2; M125–M129 to HSSD3, slot 3, zone 3;
            ' M130–M134 to HSSD4, slot 4, zone 4; M135–M139 to HSSD5, slot 5, zone 5.
            Case "M120"
                ' HSSD cases set hssd_alarm and the zone flag directly rather than through alarm,
                ' so the scans after the Select never see them. Repeating an M code only reassigns
                ' the same values.
                HSSD2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(2) = True
                alarmtang2 = True
            Case "M121"
                HSSD2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(2) = True
                alarmtang2 = True
            Case "M122"
                HSSD2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(2) = True
                alarmtang2 = True
            Case "M123"
                HSSD2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(2) = True
                alarmtang2 = True
            Case "M124"
                HSSD2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(2) = True
                alarmtang2 = True
            Case "M125"
                HSSD3.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(3) = True
                alarmtang3 = True
            Case "M126"
                HSSD3.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(3) = True
                alarmtang3 = True
            Case "M127"
                HSSD3.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(3) = True
                alarmtang3 = True
            Case "M128"
                HSSD3.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(3) = True
                alarmtang3 = True
            Case "M129"
                HSSD3.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(3) = True
                alarmtang3 = True
            Case "M130"
                HSSD4.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(4) = True
                alarmtang4 = True
            Case "M131"
                HSSD4.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(4) = True
                alarmtang4 = True
            Case "M132"
                HSSD4.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(4) = True
                alarmtang4 = True
            Case "M133"
                HSSD4.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(4) = True
                alarmtang4 = True
            Case "M134"
                HSSD4.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(4) = True
                alarmtang4 = True

            Case "M135"
                HSSD5.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(5) = True
                alarmtang5 = True
            Case "M136"
                HSSD5.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(5) = True
                alarmtang5 = True
            Case "M137"
                HSSD5.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(5) = True
                alarmtang5 = True
            Case "M138"
                HSSD5.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(5) = True
                alarmtang5 = True
            Case "M139"
                HSSD5.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(5) = True
                alarmtang5 = True


            ' M140 to M149 do not follow the pattern above. Both blocks of five feed zone 1:
            ' M140–M144 through HSSD1_1 and hssd_alarm(0), and M145–M149 through HSSD1_2 and
            ' hssd_alarm(1). As a result, each of hssd_alarm(0) to hssd_alarm(5) has one block,
            ' and alarmtang1 has two.
            Case "M140"
                HSSD1_1.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                ' Slots 2 to 5 match the HSSD number, but here slot 0 belongs to HSSD1_1, and slot
                ' 1 to HSSD1_2.
                hssd_alarm(0) = True
                alarmtang1 = True
            Case "M141"
                HSSD1_1.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(0) = True
                alarmtang1 = True
            Case "M142"
                HSSD1_1.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(0) = True
                alarmtang1 = True
            Case "M143"
                HSSD1_1.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(0) = True
                alarmtang1 = True
            Case "M144"
                HSSD1_1.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(0) = True
                alarmtang1 = True

            ' This block uses the same zone flag as M140–M144 but a separate image and slot. Code
            ' reading hssd_alarm can therefore tell the two zone-1 sources apart, while alarmtang1
            ' cannot.
            Case "M145"
                HSSD1_2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(1) = True
                alarmtang1 = True
            Case "M146"
                HSSD1_2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(1) = True
                alarmtang1 = True
            Case "M147"
                HSSD1_2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(1) = True
                alarmtang1 = True
            Case "M148"
                HSSD1_2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(1) = True
                alarmtang1 = True
            Case "M149"
                HSSD1_2.BackgroundImage = Global.My.Resources.Resources.hssd_alarm
                hssd_alarm(1) = True
                alarmtang1 = True
        End Select
        ' The scans run after the Select so that an alarm latched in this call is counted. They
        ' read the whole persistent array, so a zone flag also goes up for D alarms raised in
        ' earlier calls. This first band, 0 to 10, covers D001 to D010 plus index 0, which no Case
        ' here sets.
        For h1 = 0 To 10
            If alarm(h1) Then
                alarmtang1 = True
            End If
        Next
        ' Band 11 to 29 covers D011 to D029, which is 19 codes. The bands for zones 3, 4 and 5
        ' have the same width.
        For h2 = 11 To 29
            If alarm(h2) Then
                alarmtang2 = True
            End If
        Next
        ' Band 30 to 48 covers D030 to D048. For example, alarm(45) latched by an earlier "D045"
        ' sets alarmtang3 here, even if this call carried an M code.
        For h3 = 30 To 48
            If alarm(h3) Then
                alarmtang3 = True
            End If
        Next
        ' Band 49 to 67 covers D049 to D067. One True entry is enough to raise the flag; further
        ' True entries only reassign alarmtang4.
        For h4 = 49 To 67
            If alarm(h4) Then
                alarmtang4 = True
            End If
        Next
        ' Band 68 to 86 ends at D086, so every index written by a D case, 1 to 86, falls in
        ' exactly one of the five bands.
        For h5 = 68 To 86
            If alarm(h5) Then
                alarmtang5 = True
            End If
        Next
    End Sub
End Class
End Namespace
