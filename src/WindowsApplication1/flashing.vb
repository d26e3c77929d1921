' Blinks alarm markers on the Main form: each call flips the Visible property of every marker
' whose flag is set, so repeated calls make those markers flash. Three shared flag arrays on Main
' drive it: alarm for the D-numbered markers, hssd_alarm for the HSSD markers and alarm_tang for
' the Status indicator. The routine only reads these flags and writes control visibility; setting
' and clearing the flags, and calling it again and again, are left to its callers. Each check
' stands alone, so any mix of flags may be set at once.
Namespace WindowsApplication1
Module flashing

    ''' <summary>
    ''' Takes no input and returns nothing; its whole effect is on Main's controls. Because it
    ''' toggles rather than sets, a full on-off cycle takes two calls: a visible marker whose flag
    ''' is set is hidden by one call and shown again by the next. A marker whose flag is cleared
    ''' keeps whatever state the last toggle left it in, visible or hidden, since no branch here
    ''' touches it then.
    ''' </summary>
    Sub flashing_daubao()
       
        ' alarm is read from index 1 through 86, and index 0 is never read here. Index n drives
        ' the control named D followed by n padded to three digits, so alarm(7) drives D007 and
        ' alarm(86) drives D086. The array needs an upper bound of at least 86, or the last of
        ' these reads throws an IndexOutOfRangeException.
        If Main.alarm(1) Then
            ' Applying Not to the current Visible value flips it, so the result depends on the
            ' control's state before the call. No separate blink phase is stored anywhere in this
            ' routine.
            Main.D001.Visible = Not Main.D001.Visible
        End If

        If Main.alarm(2) Then
            Main.D002.Visible = Not Main.D002.Visible
        End If

        If Main.alarm(3) Then
            Main.D003.Visible = Not Main.D003.Visible
        End If

        If Main.alarm(4) Then
            Main.D004.Visible = Not Main.D004.Visible
        End If

        If Main.alarm(5) Then
            Main.D005.Visible = Not Main.D005.Visible
        End If

        If Main.alarm(6) Then
            Main.D006.Visible = Not Main.D006.Visible
        End If

        If Main.alarm(7) Then
            Main.D007.Visible = Not Main.D007.Visible
        End If
        ' The checks run top to bottom, but none reads or changes anything another one uses.
        ' Reordering them is harmless, and adding a marker only needs a new flag index paired with
        ' its control.
        If Main.alarm(8) Then
            Main.D008.Visible = Not Main.D008.Visible
        End If
        If Main.alarm(9) Then
            Main.D009.Visible = Not Main.D009.Visible
        End If
        If Main.alarm(10) Then
            Main.D010.Visible = Not Main.D010.Visible
        End If
        If Main.alarm(11) Then
            Main.D011.Visible = Not Main.D011.Visible
        End If
        If Main.alarm(12) Then
            Main.D012.Visible = Not Main.D012.Visible
        End If
        If Main.alarm(13) Then
            Main.D013.Visible = Not Main.D013.Visible
        End If
        If Main.alarm(14) Then
            Main.D014.Visible = Not Main.D014.Visible
        End If
        If Main.alarm(15) Then
            Main.D015.Visible = Not Main.D015.Visible
        End If
        If Main.alarm(16) Then
            Main.D016.Visible = Not Main.D016.Visible
        End If
        If Main.alarm(17) Then
            Main.D017.Visible = Not Main.D017.Visible
        End If
        If Main.alarm(18) Then
            Main.D018.Visible = Not Main.D018.Visible
        End If
        If Main.alarm(19) Then
            Main.D019.Visible = Not Main.D019.Visible
        End If
        If Main.alarm(20) Then
            Main.D020.Visible = Not Main.D020.Visible
        End If
        If Main.alarm(21) Then
            Main.D021.Visible = Not Main.D021.Visible
        End If
        If Main.alarm(22) Then
            Main.D022.Visible = Not Main.D022.Visible
        End If
        If Main.alarm(23) Then
            Main.D023.Visible = Not Main.D023.Visible
        End If
        If Main.alarm(24) Then
            Main.D024.Visible = Not Main.D024.Visible
        End If
        ' These are the last D-marker checks. A detector beyond 86 would need both a longer alarm
        ' array and a matching D-named control on Main, plus a check here.
        If Main.alarm(25) Then
            Main.D025.Visible = Not Main.D025.Visible
        End If
        If Main.alarm(26) Then
            Main.D026.Visible = Not Main.D026.Visible
        End If
        If Main.alarm(27) Then
            Main.D027.Visible = Not Main.D027.Visible
        End If
        If Main.alarm(28) Then
            Main.D028.Visible = Not Main.D028.Visible
        End If
        If Main.alarm(29) Then
            Main.D029.Visible = Not Main.D029.Visible
        End If
        If Main.alarm(30) Then
            Main.D030.Visible = Not Main.D030.Visible
        End If
        If Main.alarm(31) Then
            Main.D031.Visible = Not Main.D031.Visible
        End If
        If Main.alarm(32) Then
            Main.D032.Visible = Not Main.D032.Visible
        End If
        If Main.alarm(33) Then
            Main.D033.Visible = Not Main.D033.Visible
        End If
        If Main.alarm(34) Then
            Main.D034.Visible = Not Main.D034.Visible
        End If
        If Main.alarm(35) Then
            Main.D035.Visible = Not Main.D035.Visible
        End If
        If Main.alarm(36) Then
            Main.D036.Visible = Not Main.D036.Visible
        End If
        If Main.alarm(37) Then
            Main.D037.Visible = Not Main.D037.Visible
        End If
        If Main.alarm(38) Then
            Main.D038.Visible = Not Main.D038.Visible
        End If
        If Main.alarm(39) Then
            Main.D039.Visible = Not Main.D039.Visible
        End If
        If Main.alarm(40) Then
            Main.D040.Visible = Not Main.D040.Visible
        End If
        If Main.alarm(41) Then
            Main.D041.Visible = Not Main.D041.Visible
        End If
        If Main.alarm(42) Then
            Main.D042.Visible = Not Main.D042.Visible
        End If
        If Main.alarm(43) Then
            Main.D043.Visible = Not Main.D043.Visible
        End If
        If Main.alarm(44) Then
            Main.D044.Visible = Not Main.D044.Visible
        End If
        If Main.alarm(45) Then
            Main.D045.Visible = Not Main.D045.Visible
        End If
        If Main.alarm(46) Then
            Main.D046.Visible = Not Main.D046.Visible
        End If
        If Main.alarm(47) Then
            Main.D047.Visible = Not Main.D047.Visible
        End If
        If Main.alarm(48) Then
            Main.D048.Visible = Not Main.D048.Visible
        End If
        If Main.alarm(49) Then
            Main.D049.Visible = Not Main.D049.Visible
        End If
        If Main.alarm(50) Then
            Main.D050.Visible = Not Main.D050.Visible
        End If
        If Main.alarm(51) Then
            Main.D051.Visible = Not Main.D051.Visible
        End If
        If Main.alarm(52) Then
            Main.D052.Visible = Not Main.D052.Visible
        End If
        If Main.alarm(53) Then
            Main.D053.Visible = Not Main.D053.Visible
        End If
        If Main.alarm(54) Then
            Main.D054.Visible = Not Main.D054.Visible
        End If
        If Main.alarm(55) Then
            Main.D055.Visible = Not Main.D055.Visible
        End If
        If Main.alarm(56) Then
            Main.D056.Visible = Not Main.D056.Visible
        End If
        If Main.alarm(57) Then
            Main.D057.Visible = Not Main.D057.Visible
        End If
        If Main.alarm(58) Then
            Main.D058.Visible = Not Main.D058.Visible
        End If
        If Main.alarm(59) Then
            Main.D059.Visible = Not Main.D059.Visible
        End If
        If Main.alarm(60) Then
            Main.D060.Visible = Not Main.D060.Visible
        End If
        If Main.alarm(61) Then
            Main.D061.Visible = Not Main.D061.Visible
        End If
        If Main.alarm(62) Then
            Main.D062.Visible = Not Main.D062.Visible
        End If
        If Main.alarm(63) Then
            Main.D063.Visible = Not Main.D063.Visible
        End If
        If Main.alarm(64) Then
            Main.D064.Visible = Not Main.D064.Visible
        End If
        If Main.alarm(65) Then
            Main.D065.Visible = Not Main.D065.Visible
        End If
        If Main.alarm(66) Then
            Main.D066.Visible = Not Main.D066.Visible
        End If
        If Main.alarm(67) Then
            Main.D067.Visible = Not Main.D067.Visible
        End If
        If Main.alarm(68) Then
            Main.D068.Visible = Not Main.D068.Visible
        End If
        If Main.alarm(69) Then
            Main.D069.Visible = Not Main.D069.Visible
        End If
        If Main.alarm(70) Then
            Main.D070.Visible = Not Main.D070.Visible
        End If
        If Main.alarm(71) Then
            Main.D071.Visible = Not Main.D071.Visible
        End If
        If Main.alarm(72) Then
            Main.D072.Visible = Not Main.D072.Visible
        End If
        If Main.alarm(73) Then
            Main.D073.Visible = Not Main.D073.Visible
        End If
        If Main.alarm(74) Then
            Main.D074.Visible = Not Main.D074.Visible
        End If
        If Main.alarm(75) Then
            Main.D075.Visible = Not Main.D075.Visible
        End If
        If Main.alarm(76) Then
            Main.D076.Visible = Not Main.D076.Visible
        End If
        If Main.alarm(77) Then
            Main.D077.Visible = Not Main.D077.Visible
        End If
        If Main.alarm(78) Then
            Main.D078.Visible = Not Main.D078.Visible
        End If
        If Main.alarm(79) Then
            Main.D079.Visible = Not Main.D079.Visible
        End If
        If Main.alarm(80) Then
            Main.D080.Visible = Not Main.D080.Visible
        End If
        If Main.alarm(81) Then
            Main.D081.Visible = Not Main.D081.Visible
        End If
        If Main.alarm(82) Then
            Main.D082.Visible = Not Main.D082.Visible
        End If
        If Main.alarm(83) Then
            Main.D083.Visible = Not Main.D083.Visible
        End If
        If Main.alarm(84) Then
            Main.D084.Visible = Not Main.D084.Visible
        End If
        If Main.alarm(85) Then
            Main.D085.Visible = Not Main.D085.Visible
        End If
        If Main.alarm(86) Then
            Main.D086.Visible = Not Main.D086.Visible
        End If
        ' hssd_alarm is zero-based, unlike alarm: indices 0 through 5 drive six markers. The first
        ' two indices both belong to the HSSD1 pair.
        If Main.hssd_alarm(0) Then
            Main.HSSD1_1.Visible = Not Main.HSSD1_1.Visible
        End If
        ' HSSD1_1 and HSSD1_2 toggle on separate flags. If one flag is set some calls before the
        ' other, the two halves of the pair can blink out of phase, with one shown while the other
        ' is hidden.
        If Main.hssd_alarm(1) Then
            Main.HSSD1_2.Visible = Not Main.HSSD1_2.Visible
        End If
        If Main.hssd_alarm(2) Then
            ' From index 2 on, index n drives marker HSSDn. For example, hssd_alarm(4) drives
            ' HSSD4.
            Main.HSSD2.Visible = Not Main.HSSD2.Visible
        End If
        If Main.hssd_alarm(3) Then
            Main.HSSD3.Visible = Not Main.HSSD3.Visible
        End If
        If Main.hssd_alarm(4) Then
            Main.HSSD4.Visible = Not Main.HSSD4.Visible
        End If
        ' This is the highest index read from hssd_alarm, so that array needs at least six
        ' elements, indices 0 through 5, for this read to succeed.
        If Main.hssd_alarm(5) Then
            Main.HSSD5.Visible = Not Main.HSSD5.Visible
        End If
        ' alarm_tang(0) is the only entry read here, and it blinks the status indicator Status.
        ' This check is independent of the detector flags, so the indicator blinks only while
        ' alarm_tang(0) is set, whatever state the markers are in.
        If Main.alarm_tang(0) Then
            ' Status uses the same toggle, so it blinks at the same rate as the markers, one full
            ' cycle per two calls. alarm_tang needs at least one element for this read.
            Main.Status.Visible = Not Main.Status.Visible
        End If

    End Sub

End Module
End Namespace
