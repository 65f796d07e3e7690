' Patches a caller-supplied byte image at fixed offsets and declares plain record types for files,
' clubs and players. norwey_league holds two byte tables and writes one of them through overwrite,
' chosen by flag. Both tables write exactly the same 216 offsets: 214 in the block from 3741632 to
' 3741858, plus 3745260 and 3745270. Because the offset sets match, a call with False after a call
' with True puts every touched offset back to the values under the 'Original values' label.
' Offsets inside the block that neither table names are left as they were. The three structures
' share no state with the function or with each other.
Partial Module FMModule
    ''' <summary>
    ''' A value type, so assigning one file_type to another copies both strings; Dim fields inside a
    ''' Structure are Public, and each string stays Nothing until it is set.
    ''' </summary>
    Structure file_type
        Dim name As String
        Dim full_path As String
    End Structure
    ''' <summary>
    ''' Takes the image as a ByVal array, which in VB passes the array reference, so overwrite
    ''' receives the caller's own array object rather than a new one. flag picks which table is
    ''' written. The function does no length check of its own and lets overwrite handle each offset.
    ''' For the highest offset, 3745270, to be inside the array, the image must be at least
    ''' 3,745,271 bytes long.
    ''' </summary>
    Public Function norwey_league(ByVal exear() As Byte, ByVal flag As Boolean) As Int32
        ' The True branch writes the patch table and the False branch writes the table labelled as
        ' original values. Since both name the same offsets, calling with the same flag twice
        ' leaves the same bytes as calling once, and alternating calls switch the region back and
        ' forth without leftovers.
        If flag = True Then
            ' The contiguous part of the patch begins here at 3741632 and runs to 3741858, which
            ' is 227 positions. Thirteen of them are skipped in both branches, so 214 writes fall
            ' inside the block.
            overwrite(exear, 3741632, 138)
            overwrite(exear, 3741633, 68)
            overwrite(exear, 3741634, 36)
            overwrite(exear, 3741635, 4)
            overwrite(exear, 3741636, 129)
            overwrite(exear, 3741637, 236)
            overwrite(exear, 3741638, 0)
            overwrite(exear, 3741639, 2)
            overwrite(exear, 3741640, 0)
            overwrite(exear, 3741641, 0)
            overwrite(exear, 3741642, 60)
            overwrite(exear, 3741643, 255)
            overwrite(exear, 3741644, 86)
            overwrite(exear, 3741645, 87)
            overwrite(exear, 3741646, 139)
            overwrite(exear, 3741647, 249)
            overwrite(exear, 3741648, 15)
            overwrite(exear, 3741649, 133)
            overwrite(exear, 3741650, 152)
            overwrite(exear, 3741651, 0)
            overwrite(exear, 3741652, 0)
            ' 3741653 is skipped here and in the else branch, so the byte already in the array at
            ' that offset survives either choice of flag.
            overwrite(exear, 3741654, 139)
            overwrite(exear, 3741655, 132)
            overwrite(exear, 3741656, 36)
            overwrite(exear, 3741657, 24)
            overwrite(exear, 3741658, 2)
            overwrite(exear, 3741659, 0)
            overwrite(exear, 3741660, 0)
            overwrite(exear, 3741661, 133)
            overwrite(exear, 3741662, 192)
            overwrite(exear, 3741663, 116)
            overwrite(exear, 3741664, 6)
            overwrite(exear, 3741665, 199)
            overwrite(exear, 3741666, 0)
            overwrite(exear, 3741667, 1)
            overwrite(exear, 3741668, 0)
            overwrite(exear, 3741669, 0)
            overwrite(exear, 3741670, 0)
            ' 3741671 is skipped in both branches, so it keeps whatever the image held before the
            ' call.
            overwrite(exear, 3741672, 132)
            overwrite(exear, 3741673, 36)
            overwrite(exear, 3741674, 16)
            overwrite(exear, 3741675, 2)
            ' 3741676 and 3741677 are both skipped in both branches, so the write jumps straight
            ' from 3741675 to 3741678.
            overwrite(exear, 3741678, 139)
            overwrite(exear, 3741679, 140)
            overwrite(exear, 3741680, 36)
            overwrite(exear, 3741681, 20)
            overwrite(exear, 3741682, 2)
            overwrite(exear, 3741683, 0)
            ' 3741684 is skipped in both tables, like the other gaps in this block.
            overwrite(exear, 3741685, 104)
            overwrite(exear, 3741686, 36)
            overwrite(exear, 3741687, 9)
            overwrite(exear, 3741688, 0)
            overwrite(exear, 3741689, 0)
            ' Each offset appears at most once per branch, so the order of these calls does not
            ' decide the final value at any offset.
            overwrite(exear, 3741690, 102)
            overwrite(exear, 3741691, 199)
            overwrite(exear, 3741692, 0)
            overwrite(exear, 3741693, 30)
            overwrite(exear, 3741695, 102)
            overwrite(exear, 3741696, 199)
            overwrite(exear, 3741697, 1)
            overwrite(exear, 3741698, 0)
            overwrite(exear, 3741699, 0)
            overwrite(exear, 3741700, 232)
            overwrite(exear, 3741701, 61)
            overwrite(exear, 3741702, 54)
            overwrite(exear, 3741703, 27)
            overwrite(exear, 3741704, 0)
            overwrite(exear, 3741705, 139)
            overwrite(exear, 3741706, 240)
            overwrite(exear, 3741707, 131)
            overwrite(exear, 3741708, 196)
            overwrite(exear, 3741709, 4)
            overwrite(exear, 3741710, 133)
            overwrite(exear, 3741711, 246)
            overwrite(exear, 3741712, 117)
            overwrite(exear, 3741713, 105)
            overwrite(exear, 3741714, 141)
            overwrite(exear, 3741715, 84)
            overwrite(exear, 3741716, 36)
            overwrite(exear, 3741717, 8)
            overwrite(exear, 3741718, 141)
            overwrite(exear, 3741719, 132)
            overwrite(exear, 3741720, 36)
            overwrite(exear, 3741721, 8)
            ' 3741722 through 3741724 are three consecutive skipped offsets in both branches, the
            ' longest gap in the block. A change to either table that starts writing them must
            ' also add them to the other table, or the two states stop being exact inverses.
            overwrite(exear, 3741725, 82)
            overwrite(exear, 3741726, 80)
            overwrite(exear, 3741727, 86)
            overwrite(exear, 3741728, 86)
            overwrite(exear, 3741729, 104)
            overwrite(exear, 3741730, 124)
            overwrite(exear, 3741731, 151)
            overwrite(exear, 3741732, 166)
            overwrite(exear, 3741733, 0)
            overwrite(exear, 3741734, 232)
            overwrite(exear, 3741735, 212)
            overwrite(exear, 3741736, 52)
            overwrite(exear, 3741737, 27)
            overwrite(exear, 3741738, 0)
            overwrite(exear, 3741739, 131)
            overwrite(exear, 3741740, 196)
            overwrite(exear, 3741741, 20)
            overwrite(exear, 3741742, 141)
            overwrite(exear, 3741743, 76)
            overwrite(exear, 3741744, 36)
            overwrite(exear, 3741745, 8)
            overwrite(exear, 3741746, 141)
            overwrite(exear, 3741747, 148)
            overwrite(exear, 3741748, 36)
            overwrite(exear, 3741749, 8)
            overwrite(exear, 3741750, 1)
            overwrite(exear, 3741751, 0)
            overwrite(exear, 3741752, 0)
            overwrite(exear, 3741753, 104)
            overwrite(exear, 3741754, 219)
            overwrite(exear, 3741755, 0)
            overwrite(exear, 3741756, 0)
            overwrite(exear, 3741757, 0)
            overwrite(exear, 3741758, 81)
            overwrite(exear, 3741759, 82)
            overwrite(exear, 3741760, 232)
            overwrite(exear, 3741761, 235)
            overwrite(exear, 3741762, 184)
            overwrite(exear, 3741763, 23)
            overwrite(exear, 3741764, 0)
            overwrite(exear, 3741765, 80)
            overwrite(exear, 3741766, 104)
            overwrite(exear, 3741767, 232)
            overwrite(exear, 3741768, 112)
            overwrite(exear, 3741769, 152)
            overwrite(exear, 3741770, 0)
            overwrite(exear, 3741771, 104)
            overwrite(exear, 3741772, 208)
            ' 3741773 is skipped in both tables.
            overwrite(exear, 3741774, 174)
            overwrite(exear, 3741775, 0)
            overwrite(exear, 3741776, 232)
            overwrite(exear, 3741777, 74)
            overwrite(exear, 3741778, 52)
            overwrite(exear, 3741779, 27)
            ' 3741780 is skipped in both tables.
            overwrite(exear, 3741781, 86)
            overwrite(exear, 3741782, 104)
            overwrite(exear, 3741783, 208)
            overwrite(exear, 3741784, 36)
            overwrite(exear, 3741785, 174)
            overwrite(exear, 3741786, 0)
            overwrite(exear, 3741787, 104)
            overwrite(exear, 3741788, 224)
            overwrite(exear, 3741789, 112)
            overwrite(exear, 3741790, 152)
            overwrite(exear, 3741791, 0)
            ' 3741792 is skipped in both tables.
            overwrite(exear, 3741793, 43)
            overwrite(exear, 3741794, 106)
            overwrite(exear, 3741795, 229)
            overwrite(exear, 3741796, 255)
            overwrite(exear, 3741797, 131)
            overwrite(exear, 3741798, 196)
            overwrite(exear, 3741799, 36)
            overwrite(exear, 3741800, 137)
            overwrite(exear, 3741801, 53)
            overwrite(exear, 3741802, 52)
            overwrite(exear, 3741803, 122)
            overwrite(exear, 3741804, 182)
            ' 3741805 is the last skipped offset. From here to 3741858 every offset is written in
            ' both branches.
            overwrite(exear, 3741806, 95)
            overwrite(exear, 3741807, 51)
            overwrite(exear, 3741808, 192)
            overwrite(exear, 3741809, 94)
            overwrite(exear, 3741810, 129)
            overwrite(exear, 3741811, 196)
            overwrite(exear, 3741812, 0)
            overwrite(exear, 3741813, 2)
            overwrite(exear, 3741814, 0)
            overwrite(exear, 3741815, 0)
            overwrite(exear, 3741816, 194)
            overwrite(exear, 3741817, 16)
            overwrite(exear, 3741818, 0)
            overwrite(exear, 3741819, 233)
            overwrite(exear, 3741820, 91)
            overwrite(exear, 3741821, 138)
            overwrite(exear, 3741822, 5)
            overwrite(exear, 3741823, 0)
            overwrite(exear, 3741824, 194)
            overwrite(exear, 3741825, 16)
            overwrite(exear, 3741826, 0)
            ' From 3741827 through 3741858 the True table writes the same value 144 into 32
            ' consecutive offsets, filling the block to its end. The else branch writes differing
            ' values over the same 32 offsets, so this run is still undone by a False call.
            overwrite(exear, 3741827, 144)
            overwrite(exear, 3741828, 144)
            overwrite(exear, 3741829, 144)
            overwrite(exear, 3741830, 144)
            overwrite(exear, 3741831, 144)
            overwrite(exear, 3741832, 144)
            overwrite(exear, 3741833, 144)
            overwrite(exear, 3741834, 144)
            overwrite(exear, 3741835, 144)
            overwrite(exear, 3741836, 144)
            overwrite(exear, 3741837, 144)
            overwrite(exear, 3741838, 144)
            overwrite(exear, 3741839, 144)
            overwrite(exear, 3741840, 144)
            overwrite(exear, 3741841, 144)
            overwrite(exear, 3741842, 144)
            overwrite(exear, 3741843, 144)
            overwrite(exear, 3741844, 144)
            overwrite(exear, 3741845, 144)
            overwrite(exear, 3741846, 144)
            overwrite(exear, 3741847, 144)
            overwrite(exear, 3741848, 144)
            overwrite(exear, 3741849, 144)
            overwrite(exear, 3741850, 144)
            overwrite(exear, 3741851, 144)
            overwrite(exear, 3741852, 144)
            overwrite(exear, 3741853, 144)
            overwrite(exear, 3741854, 144)
            overwrite(exear, 3741855, 144)
            overwrite(exear, 3741856, 144)
            overwrite(exear, 3741857, 144)
            overwrite(exear, 3741858, 144)
            ' These two writes fall outside the contiguous block, 3402 and 3412 past its last
            ' offset. They are part of the same toggle, and the else branch writes the same two
            ' offsets with its own values.
            overwrite(exear, 3745260, 176)
            overwrite(exear, 3745270, 16)
        Else
            'Original values
            overwrite(exear, 3741632, 100)
            ' The else table writes its first value at 3741632, the same place the True table
            ' starts. Changing any offset here without the matching line in the True branch, or
            ' the other way round, breaks the round trip between the two states.
            overwrite(exear, 3741633, 161)
            overwrite(exear, 3741634, 0)
            overwrite(exear, 3741635, 0)
            overwrite(exear, 3741636, 0)
            overwrite(exear, 3741637, 0)
            overwrite(exear, 3741638, 106)
            overwrite(exear, 3741639, 255)
            overwrite(exear, 3741640, 104)
            overwrite(exear, 3741641, 168)
            overwrite(exear, 3741642, 230)
            overwrite(exear, 3741643, 149)
            overwrite(exear, 3741644, 0)
            overwrite(exear, 3741645, 80)
            overwrite(exear, 3741646, 138)
            overwrite(exear, 3741647, 68)
            overwrite(exear, 3741648, 36)
            overwrite(exear, 3741649, 16)
            overwrite(exear, 3741650, 100)
            overwrite(exear, 3741651, 137)
            overwrite(exear, 3741652, 37)
            overwrite(exear, 3741654, 0)
            overwrite(exear, 3741655, 0)
            overwrite(exear, 3741656, 0)
            overwrite(exear, 3741657, 129)
            overwrite(exear, 3741658, 236)
            overwrite(exear, 3741659, 32)
            overwrite(exear, 3741660, 2)
            overwrite(exear, 3741661, 0)
            overwrite(exear, 3741662, 0)
            overwrite(exear, 3741663, 83)
            overwrite(exear, 3741664, 131)
            overwrite(exear, 3741665, 203)
            overwrite(exear, 3741666, 255)
            overwrite(exear, 3741667, 86)
            overwrite(exear, 3741668, 87)
            overwrite(exear, 3741669, 58)
            overwrite(exear, 3741670, 195)
            overwrite(exear, 3741672, 249)
            overwrite(exear, 3741673, 15)
            overwrite(exear, 3741674, 133)
            overwrite(exear, 3741675, 152)
            overwrite(exear, 3741678, 0)
            overwrite(exear, 3741679, 139)
            overwrite(exear, 3741680, 132)
            overwrite(exear, 3741681, 36)
            overwrite(exear, 3741682, 72)
            overwrite(exear, 3741683, 2)
            overwrite(exear, 3741685, 0)
            overwrite(exear, 3741686, 133)
            overwrite(exear, 3741687, 192)
            overwrite(exear, 3741688, 116)
            overwrite(exear, 3741689, 6)
            overwrite(exear, 3741690, 199)
            overwrite(exear, 3741691, 0)
            overwrite(exear, 3741692, 1)
            overwrite(exear, 3741693, 0)
            overwrite(exear, 3741695, 0)
            overwrite(exear, 3741696, 139)
            overwrite(exear, 3741697, 132)
            overwrite(exear, 3741698, 36)
            overwrite(exear, 3741699, 64)
            overwrite(exear, 3741700, 2)
            overwrite(exear, 3741701, 0)
            overwrite(exear, 3741702, 0)
            overwrite(exear, 3741703, 139)
            overwrite(exear, 3741704, 140)
            overwrite(exear, 3741705, 36)
            overwrite(exear, 3741706, 68)
            overwrite(exear, 3741707, 2)
            overwrite(exear, 3741708, 0)
            overwrite(exear, 3741709, 0)
            overwrite(exear, 3741710, 104)
            overwrite(exear, 3741711, 154)
            overwrite(exear, 3741712, 6)
            overwrite(exear, 3741713, 0)
            overwrite(exear, 3741714, 0)
            overwrite(exear, 3741715, 102)
            overwrite(exear, 3741716, 199)
            overwrite(exear, 3741717, 0)
            overwrite(exear, 3741718, 26)
            overwrite(exear, 3741719, 0)
            overwrite(exear, 3741720, 102)
            overwrite(exear, 3741721, 199)
            overwrite(exear, 3741725, 232)
            overwrite(exear, 3741726, 36)
            overwrite(exear, 3741727, 54)
            overwrite(exear, 3741728, 27)
            overwrite(exear, 3741729, 0)
            overwrite(exear, 3741730, 139)
            overwrite(exear, 3741731, 240)
            overwrite(exear, 3741732, 131)
            overwrite(exear, 3741733, 196)
            overwrite(exear, 3741734, 4)
            overwrite(exear, 3741735, 133)
            overwrite(exear, 3741736, 246)
            overwrite(exear, 3741737, 117)
            overwrite(exear, 3741738, 120)
            overwrite(exear, 3741739, 141)
            overwrite(exear, 3741740, 84)
            overwrite(exear, 3741741, 36)
            overwrite(exear, 3741742, 44)
            overwrite(exear, 3741743, 141)
            overwrite(exear, 3741744, 132)
            overwrite(exear, 3741745, 36)
            overwrite(exear, 3741746, 44)
            overwrite(exear, 3741747, 1)
            overwrite(exear, 3741748, 0)
            overwrite(exear, 3741749, 0)
            overwrite(exear, 3741750, 82)
            overwrite(exear, 3741751, 80)
            overwrite(exear, 3741752, 86)
            overwrite(exear, 3741753, 86)
            overwrite(exear, 3741754, 104)
            overwrite(exear, 3741755, 124)
            overwrite(exear, 3741756, 151)
            overwrite(exear, 3741757, 166)
            overwrite(exear, 3741758, 0)
            overwrite(exear, 3741759, 232)
            overwrite(exear, 3741760, 187)
            overwrite(exear, 3741761, 52)
            overwrite(exear, 3741762, 27)
            overwrite(exear, 3741763, 0)
            overwrite(exear, 3741764, 131)
            overwrite(exear, 3741765, 196)
            overwrite(exear, 3741766, 20)
            overwrite(exear, 3741767, 141)
            overwrite(exear, 3741768, 76)
            overwrite(exear, 3741769, 36)
            overwrite(exear, 3741770, 44)
            overwrite(exear, 3741771, 141)
            overwrite(exear, 3741772, 148)
            overwrite(exear, 3741774, 44)
            overwrite(exear, 3741775, 1)
            overwrite(exear, 3741776, 0)
            overwrite(exear, 3741777, 0)
            overwrite(exear, 3741778, 104)
            overwrite(exear, 3741779, 160)
            overwrite(exear, 3741781, 0)
            overwrite(exear, 3741782, 0)
            overwrite(exear, 3741783, 81)
            overwrite(exear, 3741784, 82)
            overwrite(exear, 3741785, 232)
            overwrite(exear, 3741786, 210)
            overwrite(exear, 3741787, 184)
            overwrite(exear, 3741788, 23)
            overwrite(exear, 3741789, 0)
            overwrite(exear, 3741790, 80)
            overwrite(exear, 3741791, 104)
            overwrite(exear, 3741793, 112)
            overwrite(exear, 3741794, 152)
            overwrite(exear, 3741795, 0)
            overwrite(exear, 3741796, 104)
            overwrite(exear, 3741797, 208)
            overwrite(exear, 3741798, 36)
            overwrite(exear, 3741799, 174)
            overwrite(exear, 3741800, 0)
            overwrite(exear, 3741801, 232)
            overwrite(exear, 3741802, 49)
            overwrite(exear, 3741803, 52)
            overwrite(exear, 3741804, 27)
            overwrite(exear, 3741806, 86)
            overwrite(exear, 3741807, 104)
            overwrite(exear, 3741808, 208)
            overwrite(exear, 3741809, 36)
            overwrite(exear, 3741810, 174)
            overwrite(exear, 3741811, 0)
            overwrite(exear, 3741812, 104)
            overwrite(exear, 3741813, 224)
            overwrite(exear, 3741814, 112)
            overwrite(exear, 3741815, 152)
            overwrite(exear, 3741816, 0)
            overwrite(exear, 3741817, 232)
            overwrite(exear, 3741818, 18)
            overwrite(exear, 3741819, 106)
            overwrite(exear, 3741820, 229)
            overwrite(exear, 3741821, 255)
            overwrite(exear, 3741822, 131)
            overwrite(exear, 3741823, 196)
            overwrite(exear, 3741824, 36)
            overwrite(exear, 3741825, 137)
            overwrite(exear, 3741826, 53)
            overwrite(exear, 3741827, 52)
            overwrite(exear, 3741828, 122)
            overwrite(exear, 3741829, 182)
            overwrite(exear, 3741830, 0)
            overwrite(exear, 3741831, 51)
            overwrite(exear, 3741832, 192)
            overwrite(exear, 3741833, 139)
            overwrite(exear, 3741834, 140)
            overwrite(exear, 3741835, 36)
            overwrite(exear, 3741836, 44)
            overwrite(exear, 3741837, 2)
            overwrite(exear, 3741838, 0)
            overwrite(exear, 3741839, 0)
            overwrite(exear, 3741840, 95)
            overwrite(exear, 3741841, 94)
            overwrite(exear, 3741842, 91)
            overwrite(exear, 3741843, 100)
            overwrite(exear, 3741844, 137)
            overwrite(exear, 3741845, 13)
            overwrite(exear, 3741846, 0)
            overwrite(exear, 3741847, 0)
            overwrite(exear, 3741848, 0)
            overwrite(exear, 3741849, 0)
            overwrite(exear, 3741850, 129)
            overwrite(exear, 3741851, 196)
            overwrite(exear, 3741852, 44)
            overwrite(exear, 3741853, 2)
            overwrite(exear, 3741854, 0)
            overwrite(exear, 3741855, 0)
            overwrite(exear, 3741856, 194)
            overwrite(exear, 3741857, 16)
            overwrite(exear, 3741858, 0)
            ' The two outlying offsets are restored last. Dropping them would leave these
            ' positions in the patched state while the block returns to the original values.
            overwrite(exear, 3745260, 58)
            overwrite(exear, 3745270, 14)
        End If
        ' Zero is returned on both paths and after every write. The return value carries no
        ' information about which table was applied or whether the writes succeeded.
        Return 0
    End Function
    ''' <summary>
    ''' A value type with Public fields; assigning or passing it ByVal copies id and both names. An
    ''' unset id is 0, and unset strings are Nothing.
    ''' </summary>
    Structure club_type
        Dim id As Int32
        Dim full_name As String
        Dim short_name As String
    End Structure
    ''' <summary>
    ''' A value type holding one player's record. Assigning it to another variable or reading it out
    ''' of a collection such as List(Of player_type) gives a copy, so changing that copy leaves the
    ''' stored element unchanged. Int32 fields default to 0, Byte fields to 0 and Date fields to
    ''' Date.MinValue until they are filled.
    ''' </summary>
    Structure player_type
        Dim id As Int32
        ''' <summary>
        ''' fname_id, sname_id and cname_id are stored as Int32 values, not as strings, so any names
        ''' must be looked up elsewhere from these numbers.
        ''' </summary>
        Dim fname_id As Int32
        Dim sname_id As Int32
        Dim cname_id As Int32
        ''' <summary>
        ''' dob and cont_end are Date values. If they are never assigned they hold Date.MinValue, so
        ''' code that compares or displays them should treat that as unset.
        ''' </summary>
        Dim dob As Date
        ''' <summary>
        ''' nat_app and nat_goals are Byte, limited to 0 through 255. Under VB's default checked
        ''' integer conversions, storing a larger or negative number raises an OverflowException.
        ''' </summary>
        Dim nat_app As Byte
        Dim nat_goals As Byte
        Dim club_id As Int32
        ''' <summary>
        ''' job_as_id is a Byte, unlike the other id fields, so it only holds 0 through 255.
        ''' </summary>
        Dim job_as_id As Byte
        Dim cont_end As Date
        ''' <summary>
        ''' wage and value are signed Int32, so each is limited to 2,147,483,647, and nothing here
        ''' stops a negative amount.
        ''' </summary>
        Dim wage As Int32
        Dim value As Int32
        ''' <summary>
        ''' Every field from adapt through wrate is a Byte, so each holds 0 through 255, and
        ''' out-of-range assignments fail with an OverflowException under default checking.
        ''' </summary>
        Dim adapt As Byte
        Dim ambition As Byte
        Dim deter As Byte
        Dim loyal As Byte
        Dim press As Byte
        Dim prof As Byte
        Dim sport As Byte
        Dim temp As Byte
        ''' <summary>
        ''' CA, PA, CR, HR and WR are Byte fields like the ones around them, with the same 0 through
        ''' 255 range.
        ''' </summary>
        Dim CA As Byte
        Dim PA As Byte
        Dim CR As Byte
        Dim HR As Byte
        Dim WR As Byte
        ''' <summary>
        ''' Here begins a run of 42 Byte fields, acc through wrate, with no other field type between
        ''' them. A loop or mapping that fills them in order must keep to this declared order if it
        ''' relies on position.
        ''' </summary>
        Dim acc As Byte
        Dim agg As Byte
        Dim agil As Byte
        Dim antic As Byte
        Dim balan As Byte
        Dim brav As Byte
        Dim consis As Byte
        Dim corn As Byte
        Dim cross As Byte
        Dim decis As Byte
        Dim dirt As Byte
        Dim drib As Byte
        Dim finish As Byte
        Dim flair As Byte
        Dim fkick As Byte
        Dim hand As Byte
        Dim head As Byte
        Dim imp_mat As Byte
        Dim inj As Byte
        Dim jump As Byte
        Dim lead As Byte
        Dim lfoot As Byte
        Dim lshot As Byte
        Dim mark As Byte
        Dim move As Byte
        Dim nat_fit As Byte
        Dim one_on As Byte
        Dim pace As Byte
        Dim pass As Byte
        Dim pent As Byte
        Dim pos As Byte
        Dim reflex As Byte
        Dim rfoot As Byte
        Dim stam As Byte
        Dim stren As Byte
        Dim tack As Byte
        Dim twork As Byte
        Dim tech As Byte
        Dim th_in As Byte
        Dim versat As Byte
        Dim visio As Byte
        Dim wrate As Byte
        ''' <summary>
        ''' att_id is the only Int32 after the Byte block, so it is not limited to 0 through 255
        ''' like the fields before it.
        ''' </summary>
        Dim att_id As Int32
    End Structure
End Module
