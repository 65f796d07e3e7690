Partial Module FMModule
    ''' <summary>
    ''' Patches the executable image in exear in place. Arrays are reference types, so the caller's
    ''' buffer changes even though it is passed ByVal. The highest offset written here is
    ''' &amp;H50BA8B (5,290,635), so the array needs at least 5,290,636 bytes. The offsets fit one
    ''' file layout only. Nothing here reads exear to confirm that the expected bytes are present
    ''' before writing.
    ''' </summary>
    Public Function player_restrictions_changes(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        ' True writes the patched values and False writes counterpart values to the same offsets.
        ' Every offset written in one branch must also be written in the other, or switching off
        ' leaves a patched byte behind. The hex labels above the blocks are not array offsets; the
        ' second argument of each overwrite is. All values are constants and none is read from
        ' exear, so running a branch again repeats the same writes.
        If flag Then
            '226B93
            overwrite(exear, &H3CD93B, &H32)
            '226BCE
            overwrite(exear, &H3CD976, &H12)

            '6A85B
            overwrite(exear, &H3F1E8, &HEB)
            '6A85C
            overwrite(exear, &H3F1E9, &H1C)
            ' This three-byte block pairs with the three writes at &H3F1E8 to &H3F1EA in the False
            ' branch. A replacement must keep the same length so no stale byte is left between the
            ' two states.
            overwrite(exear, &H3F1EA, &H90)
            '6A880
            overwrite(exear, &H3F206, &HC6)
            overwrite(exear, &H3F207, &H46)
            overwrite(exear, &H3F208, &H13)
            overwrite(exear, &H3F209, &H32)
            overwrite(exear, &H3F20A, &HEB)
            overwrite(exear, &H3F20B, &HDE)
            '6A93B
            overwrite(exear, &H3F2CB, &H3)
            '155C70
            overwrite(exear, &H154250, &HB8)
            ' The run from &H154250 to &H154283 lies right after the &H154234 to &H15424F range
            ' that subs_changes writes. The two do not share a byte, so growing either run would
            ' make the switches collide.
            overwrite(exear, &H154251, &HD)
            overwrite(exear, &H154252, &H0)
            overwrite(exear, &H154253, &H0)
            overwrite(exear, &H154254, &H0)
            overwrite(exear, &H154255, &H3B)
            overwrite(exear, &H154256, &HC8)
            overwrite(exear, &H154257, &H75)
            overwrite(exear, &H154258, &H7)
            overwrite(exear, &H154259, &HC6)
            overwrite(exear, &H15425A, &H42)
            overwrite(exear, &H15425B, &H5)
            overwrite(exear, &H15425C, &H3)
            overwrite(exear, &H15425D, &HC2)
            overwrite(exear, &H15425E, &H8)
            overwrite(exear, &H15425F, &H0)
            '155C80
            overwrite(exear, &H154260, &HB8)
            overwrite(exear, &H154261, &HC)
            overwrite(exear, &H154262, &H0)
            overwrite(exear, &H154263, &H0)
            overwrite(exear, &H154264, &H0)
            overwrite(exear, &H154265, &H3B)
            overwrite(exear, &H154266, &HC8)
            overwrite(exear, &H154267, &H75)
            overwrite(exear, &H154268, &H6)
            overwrite(exear, &H154269, &HC6)
            overwrite(exear, &H15426A, &H42)
            overwrite(exear, &H15426B, &H5)
            overwrite(exear, &H15426C, &H2)
            '155CAB
            overwrite(exear, &H15426D, &HEB)
            ' &H15426E is skipped in both branches, so that byte keeps whatever the file holds in
            ' either state.
            overwrite(exear, &H15426F, &HB8)
            overwrite(exear, &H154270, &H4F)
            overwrite(exear, &H154271, &H1)
            overwrite(exear, &H154272, &H0)
            '155C8C
            overwrite(exear, &H154274, &H3B)
            overwrite(exear, &H154275, &HC8)
            overwrite(exear, &H154276, &H75)
            overwrite(exear, &H154277, &H2)
            overwrite(exear, &H154278, &HEB)
            overwrite(exear, &H154279, &HEF)
            '155C9E
            overwrite(exear, &H15427A, &HC6)
            overwrite(exear, &H15427B, &H42)
            overwrite(exear, &H15427C, &H5)
            overwrite(exear, &H15427D, &H4)
            overwrite(exear, &H15427E, &HEB)
            overwrite(exear, &H15427F, &HDD)
            '155C14
            overwrite(exear, &H154280, &H90)
            overwrite(exear, &H154281, &H90)
            overwrite(exear, &H154282, &H90)
            overwrite(exear, &H154283, &H90)
            '1C3E7A
            overwrite(exear, &H1C1A4A, &HE9)
            overwrite(exear, &H1C1A4B, &H1)
            overwrite(exear, &H1C1A4C, &H28)
            overwrite(exear, &H1C1A4D, &HF9)
            overwrite(exear, &H1C1A4E, &HFF)
            overwrite(exear, &H1C1A4F, &H90)
            overwrite(exear, &H1C1A50, &H90)
            overwrite(exear, &H1C1A51, &H90)
            overwrite(exear, &H1C1A52, &H90)
            overwrite(exear, &H1C1A53, &H90)
            overwrite(exear, &H1C1A54, &H90)
            overwrite(exear, &H1C1A55, &H90)
            overwrite(exear, &H1C1A56, &H90)
            overwrite(exear, &H1C1A57, &H90)
            overwrite(exear, &H1C1A58, &H90)
            overwrite(exear, &H1C1A59, &H90)
            overwrite(exear, &H1C1A5A, &H90)
            overwrite(exear, &H1C1A5B, &H90)
            overwrite(exear, &H1C1A5C, &H90)
            overwrite(exear, &H1C1A5D, &H90)
            overwrite(exear, &H1C1A5E, &H90)
            overwrite(exear, &H1C1A5F, &H90)
            overwrite(exear, &H1C1A60, &H90)
            '50CE0B
            overwrite(exear, &H50BA4B, &H32)
            overwrite(exear, &H50BA8B, &H12)
            '4FE1EA
            overwrite(exear, &H5021AA, &H32)
            '4FE28C
            overwrite(exear, &H502218, &H1C)
            '4FE219
            overwrite(exear, &H502235, &HC6)
            overwrite(exear, &H502236, &H42)
            overwrite(exear, &H502237, &H2)
            overwrite(exear, &H502238, &H2)
            overwrite(exear, &H502239, &H5F)
            overwrite(exear, &H50223A, &HC2)
            overwrite(exear, &H50223B, &H8)
            overwrite(exear, &H50223C, &H0)
            '3D1206
            overwrite(exear, &H3EC8D6, &HC6)
            overwrite(exear, &H3EC8D7, &H42)
            overwrite(exear, &H3EC8D8, &H2)
            overwrite(exear, &H3EC8D9, &H8)
            overwrite(exear, &H3EC8DA, &HC2)
            overwrite(exear, &H3EC8DB, &H8)
            overwrite(exear, &H3EC8DC, &H0)
            '3D1216
            overwrite(exear, &H3EC8DE, &HEB)
            overwrite(exear, &H3EC8DF, &HF6)
            '3D1327
            overwrite(exear, &H3EC94E, &HEB)
            overwrite(exear, &H3EC94F, &H8E)
            '3D1367
            overwrite(exear, &H3EC977, &HD6)
            '1EBFD3
            overwrite(exear, &H1ED013, &HB9)
            ' &H1ED014 is skipped in both branches, so this block leaves it as the file has it.
            overwrite(exear, &H1ED015, &H0)
            overwrite(exear, &H1ED016, &H0)
            overwrite(exear, &H1ED017, &H0)
            overwrite(exear, &H1ED018, &H3B)
            overwrite(exear, &H1ED019, &HC1)
            overwrite(exear, &H1ED01A, &H75)
            overwrite(exear, &H1ED01B, &H33)
            overwrite(exear, &H1ED01C, &HEB)
            overwrite(exear, &H1ED01D, &H39)
            '1EBFF7
            overwrite(exear, &H1ED047, &HCB)
            '1EC00F
            overwrite(exear, &H1ED057, &HC6)
            overwrite(exear, &H1ED058, &H42)
            overwrite(exear, &H1ED059, &H5)
            overwrite(exear, &H1ED05A, &H3)
            overwrite(exear, &H1ED05B, &HC2)
            overwrite(exear, &H1ED05C, &H8)
            overwrite(exear, &H1ED05D, &H0)
            '402948
            overwrite(exear, &H3D43F4, &H12)
            '1e0182
            overwrite(exear, &H1E0302, &H12)
            '394536
            overwrite(exear, &H394756, &H3)
            '176966
            overwrite(exear, &H179C66, &H12)

        Else

            '226B93
            overwrite(exear, &H3CD93B, &H5)
            '226BCE
            overwrite(exear, &H3CD976, &H5)


            '6A85B
            overwrite(exear, &H3F1E8, &H88)
            '6A85C
            overwrite(exear, &H3F1E9, &H56)
            overwrite(exear, &H3F1EA, &H13)
            '6A880
            overwrite(exear, &H3F206, &H90)
            overwrite(exear, &H3F207, &H90)
            overwrite(exear, &H3F208, &H90)
            overwrite(exear, &H3F209, &H90)
            overwrite(exear, &H3F20A, &H90)
            overwrite(exear, &H3F20B, &H90)
            '6A93B
            overwrite(exear, &H3F2CB, &H2)
            '155C70
            overwrite(exear, &H154250, &H56)
            overwrite(exear, &H154251, &HE8)
            overwrite(exear, &H154252, &H6A)
            overwrite(exear, &H154253, &H5F)
            overwrite(exear, &H154254, &H13)
            overwrite(exear, &H154255, &H0)
            overwrite(exear, &H154256, &H66)
            overwrite(exear, &H154257, &H8B)
            overwrite(exear, &H154258, &H4F)
            overwrite(exear, &H154259, &H40)
            overwrite(exear, &H15425A, &H83)
            overwrite(exear, &H15425B, &HC4)
            overwrite(exear, &H15425C, &H40)
            overwrite(exear, &H15425D, &H6A)
            overwrite(exear, &H15425E, &H0)
            overwrite(exear, &H15425F, &H51)
            '155C80
            overwrite(exear, &H154260, &H6A)
            overwrite(exear, &H154261, &H1)
            overwrite(exear, &H154262, &H6A)
            overwrite(exear, &H154263, &H6)
            overwrite(exear, &H154264, &H6A)
            overwrite(exear, &H154265, &H0)
            overwrite(exear, &H154266, &H6A)
            overwrite(exear, &H154267, &H7)
            overwrite(exear, &H154268, &H6A)
            overwrite(exear, &H154269, &H9)
            overwrite(exear, &H15426A, &H6A)
            overwrite(exear, &H15426B, &H1)
            overwrite(exear, &H15426C, &H56)
            overwrite(exear, &H15426D, &HE8)
            '155CAB
            overwrite(exear, &H15426F, &H5E)
            overwrite(exear, &H154270, &H13)
            overwrite(exear, &H154271, &H0)
            overwrite(exear, &H154272, &H6A)
            '155C8C
            overwrite(exear, &H154274, &H6A)
            overwrite(exear, &H154275, &HFF)
            overwrite(exear, &H154276, &H6A)
            overwrite(exear, &H154277, &HFF)
            overwrite(exear, &H154278, &H6A)
            overwrite(exear, &H154279, &HFF)
            overwrite(exear, &H15427A, &H6A)
            overwrite(exear, &H15427B, &H0)
            overwrite(exear, &H15427C, &H6A)
            overwrite(exear, &H15427D, &H1)
            overwrite(exear, &H15427E, &H56)
            overwrite(exear, &H15427F, &HE8)
            '155C14
            overwrite(exear, &H154280, &H3C)
            overwrite(exear, &H154281, &H5F)
            overwrite(exear, &H154282, &H13)
            overwrite(exear, &H154283, &H0)
            '1C3E7A
            overwrite(exear, &H1C1A4A, &HA1)
            overwrite(exear, &H1C1A4B, &HCC)
            overwrite(exear, &H1C1A4C, &HF5)
            overwrite(exear, &H1C1A4D, &H9C)
            overwrite(exear, &H1C1A4E, &H0)
            overwrite(exear, &H1C1A4F, &H3B)
            overwrite(exear, &H1C1A50, &HC8)
            overwrite(exear, &H1C1A51, &H75)
            overwrite(exear, &H1C1A52, &H7)

            overwrite(exear, &H1C1A53, &HC6)
            overwrite(exear, &H1C1A54, &H42)
            overwrite(exear, &H1C1A55, &H5)
            overwrite(exear, &H1C1A56, &H5)
            overwrite(exear, &H1C1A57, &HC2)
            overwrite(exear, &H1C1A58, &H8)
            overwrite(exear, &H1C1A59, &H0)

            overwrite(exear, &H1C1A5A, &HC6)
            overwrite(exear, &H1C1A5B, &H42)
            overwrite(exear, &H1C1A5C, &H5)
            overwrite(exear, &H1C1A5D, &H3)
            overwrite(exear, &H1C1A5E, &HC2)
            overwrite(exear, &H1C1A5F, &H8)
            overwrite(exear, &H1C1A60, &H0)

            '50CE0B
            overwrite(exear, &H50BA4B, &H4)
            overwrite(exear, &H50BA8B, &H4)
            '4FE1EA
            overwrite(exear, &H5021AA, &H8)
            '4FE28C
            overwrite(exear, &H502218, &H18)
            '4FE219
            overwrite(exear, &H502235, &H90)
            overwrite(exear, &H502236, &H90)
            overwrite(exear, &H502237, &H90)
            overwrite(exear, &H502238, &H90)
            overwrite(exear, &H502239, &H90)
            overwrite(exear, &H50223A, &H90)
            overwrite(exear, &H50223B, &H90)
            overwrite(exear, &H50223C, &H90)
            '3D1206
            overwrite(exear, &H3EC8D6, &H90)
            overwrite(exear, &H3EC8D7, &H90)
            overwrite(exear, &H3EC8D8, &H90)
            overwrite(exear, &H3EC8D9, &H90)
            overwrite(exear, &H3EC8DA, &H90)
            overwrite(exear, &H3EC8DB, &H90)
            overwrite(exear, &H3EC8DC, &H90)
            '3D1216
            overwrite(exear, &H3EC8DE, &H90)
            overwrite(exear, &H3EC8DF, &H90)
            '3D1327
            overwrite(exear, &H3EC94E, &H90)
            overwrite(exear, &H3EC94F, &H90)
            '3D1367
            overwrite(exear, &H3EC977, &H4)
            '1EBFD3
            overwrite(exear, &H1ED013, &H90)
            overwrite(exear, &H1ED015, &H90)
            overwrite(exear, &H1ED016, &H90)
            overwrite(exear, &H1ED017, &H90)
            overwrite(exear, &H1ED018, &H90)
            overwrite(exear, &H1ED019, &H90)
            overwrite(exear, &H1ED01A, &H90)
            overwrite(exear, &H1ED01B, &H90)
            overwrite(exear, &H1ED01C, &H90)
            overwrite(exear, &H1ED01D, &H90)
            '1EBFF7
            overwrite(exear, &H1ED047, &H7)
            ' This group has no label of its own and is the counterpart of the block labelled
            ' 1EC00F in the True branch.
            overwrite(exear, &H1ED057, &H90)
            overwrite(exear, &H1ED058, &H90)
            overwrite(exear, &H1ED059, &H90)
            overwrite(exear, &H1ED05A, &H90)
            overwrite(exear, &H1ED05B, &H90)
            overwrite(exear, &H1ED05C, &H90)
            overwrite(exear, &H1ED05D, &H90)
            '402948
            overwrite(exear, &H3D43F4, &H4)
            '1e0182
            overwrite(exear, &H1E0302, &H5)
            '394536
            overwrite(exear, &H394756, &H2)
            '176966
            overwrite(exear, &H179C66, &H3)

        End If

        ' Always returns 0, so the result cannot tell a caller whether the array was large enough
        ' or whether any byte changed.
        Return 0
    End Function

    ''' <summary>
    ''' Uses the same pattern as player_restrictions_changes. Its highest offset is &amp;H3F2A46
    ''' (4,139,590), so the array needs at least 4,139,591 bytes. None of its offsets is written by
    ''' player_restrictions_changes, so the two switches can be applied or reverted in any order
    ''' without one undoing the other.
    ''' </summary>
    Public Function subs_changes(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        If flag Then

            overwrite(exear, &H11D73, &H5)

            overwrite(exear, &H174BF5, &HC6)
            overwrite(exear, &H174BF6, &H46)
            overwrite(exear, &H174BF7, &H49)
            overwrite(exear, &H174BF8, &H7)
            overwrite(exear, &H174BF9, &HFF)
            overwrite(exear, &H174BFA, &H52)
            overwrite(exear, &H174BFB, &H3C)
            overwrite(exear, &H174BFC, &H89)
            overwrite(exear, &H174BFD, &H86)
            overwrite(exear, &H174BFE, &HBA)
            overwrite(exear, &H174BFF, &H0)
            ' &H174C00 and &H174C01 are skipped in both branches and keep their bytes from the
            ' file.
            overwrite(exear, &H174C02, &HB8)
            overwrite(exear, &H174C03, &H1)
            overwrite(exear, &H174C04, &H0)
            overwrite(exear, &H174C05, &H0)
            overwrite(exear, &H174C06, &H0)
            overwrite(exear, &H174C07, &H5E)
            overwrite(exear, &H174C08, &HC3)
            '16EE8F
            overwrite(exear, &H16F037, &HE8)
            overwrite(exear, &H16F038, &HC4)
            overwrite(exear, &H16F039, &HB)
            overwrite(exear, &H16F03A, &HFB)
            overwrite(exear, &H16F03B, &HFF)
            overwrite(exear, &H16F03C, &HEB)
            overwrite(exear, &H16F03D, &H7D)
            '16EFB6
            overwrite(exear, &H16F0B6, &HE9)
            overwrite(exear, &H16F0B7, &H6C)
            overwrite(exear, &H16F0B8, &H1)
            overwrite(exear, &H16F0B9, &H0)
            overwrite(exear, &H16F0BA, &H0)
            '16f333
            overwrite(exear, &H16F227, &HC6)
            overwrite(exear, &H16F228, &H46)
            overwrite(exear, &H16F229, &H49)
            overwrite(exear, &H16F22A, &H7)
            overwrite(exear, &H16F22B, &HE9)
            overwrite(exear, &H16F22C, &H7)
            overwrite(exear, &H16F22D, &HFE)
            overwrite(exear, &H16F22E, &HFF)
            overwrite(exear, &H16F22F, &HFF)
            '16ed7b
            overwrite(exear, &H16C293, &HE8)
            overwrite(exear, &H16C294, &H68)
            overwrite(exear, &H16C295, &H39)
            overwrite(exear, &H16C296, &HFB)
            overwrite(exear, &H16C297, &HFF)
            overwrite(exear, &H16C298, &HE9)
            overwrite(exear, &H16C299, &H84)
            overwrite(exear, &H16C29A, &H0)
            overwrite(exear, &H16C29B, &H0)
            overwrite(exear, &H16C29C, &H0)
            '16EE5C
            overwrite(exear, &H16C31C, &HE9)
            overwrite(exear, &H16C31D, &H56)
            overwrite(exear, &H16C31E, &H1)
            overwrite(exear, &H16C31F, &H0)
            overwrite(exear, &H16C320, &H0)
            '16f327
            overwrite(exear, &H16C477, &HC6)
            overwrite(exear, &H16C478, &H46)
            overwrite(exear, &H16C479, &H49)
            overwrite(exear, &H16C47A, &H7)
            overwrite(exear, &H16C47B, &HE9)
            overwrite(exear, &H16C47C, &H13)
            overwrite(exear, &H16C47D, &HFE)
            overwrite(exear, &H16C47E, &HFF)
            overwrite(exear, &H16C47F, &HFF)
            '1BC12C
            overwrite(exear, &H1BC48C, &H7)
            '1BEAAC
            overwrite(exear, &H1C0782, &HEB)
            overwrite(exear, &H1C0783, &H2D)
            overwrite(exear, &H1C0784, &H90)
            '1BEAF1
            overwrite(exear, &H1C07B1, &HC6)
            overwrite(exear, &H1C07B2, &H46)
            overwrite(exear, &H1C07B3, &H49)
            overwrite(exear, &H1C07B4, &H5)
            overwrite(exear, &H1C07B5, &HEB)
            overwrite(exear, &H1C07B6, &HCD)

            overwrite(exear, &H154234, &HC6)
            overwrite(exear, &H154235, &H46)
            overwrite(exear, &H154236, &H49)
            overwrite(exear, &H154237, &H5)
            overwrite(exear, &H154238, &HC6)
            overwrite(exear, &H154239, &H46)
            overwrite(exear, &H15423A, &H4A)
            overwrite(exear, &H15423B, &H3)
            overwrite(exear, &H15423C, &HE9)
            overwrite(exear, &H15423D, &H5F)
            overwrite(exear, &H15423E, &H5F)
            overwrite(exear, &H15423F, &H6)
            overwrite(exear, &H154240, &H0)
            ' &H154242 and &H154243 get &H90 here and are then rewritten by the next block, which
            ' starts at &H154242. The later write decides the final byte, so these two blocks must
            ' stay in this order.
            overwrite(exear, &H154241, &H90)
            overwrite(exear, &H154242, &H90)
            overwrite(exear, &H154243, &H90)
            '1C442B
            overwrite(exear, &H1BA19B, &HE9)
            overwrite(exear, &H1BA19C, &H94)
            overwrite(exear, &H1BA19D, &HA0)
            overwrite(exear, &H1BA19E, &HF9)
            overwrite(exear, &H1BA19F, &HFF)
            overwrite(exear, &H1BA1A0, &H90)

            ' This block overlaps the previous one by two bytes. Its first two writes replace the
            ' last two of the block above.
            overwrite(exear, &H154242, &HC6)
            overwrite(exear, &H154243, &H46)
            overwrite(exear, &H154244, &H49)
            overwrite(exear, &H154245, &H7)
            overwrite(exear, &H154246, &HC6)
            overwrite(exear, &H154247, &H46)
            overwrite(exear, &H154248, &H4A)
            overwrite(exear, &H154249, &H3)
            overwrite(exear, &H15424A, &HE9)
            overwrite(exear, &H15424B, &HA1)
            overwrite(exear, &H15424C, &H87)
            overwrite(exear, &H15424D, &H6)
            overwrite(exear, &H15424E, &H0)
            overwrite(exear, &H15424F, &H90)
            '1C4447
            overwrite(exear, &H1BC9EB, &HE9)
            overwrite(exear, &H1BC9EC, &H52)
            overwrite(exear, &H1BC9ED, &H78)
            overwrite(exear, &H1BC9EE, &HF9)
            overwrite(exear, &H1BC9EF, &HFF)
            overwrite(exear, &H1BC9F0, &H90)

            ' This single-byte change and the one at &H153A8C are not paired with any labelled
            ' block. Their counterparts in the False branch are &H5 and &H4.
            overwrite(exear, &H3F2A46, &H7)

            overwrite(exear, &H153A8C, &H7)

            overwrite(exear, &H38EDF7, &HEB)
            overwrite(exear, &H38EDF8, &H2D)
            overwrite(exear, &H38EDF9, &H90)
            overwrite(exear, &H38EE26, &HC6)
            overwrite(exear, &H38EE27, &H46)
            overwrite(exear, &H38EE28, &H49)
            overwrite(exear, &H38EE29, &H5)
            overwrite(exear, &H38EE2A, &HEB)
            overwrite(exear, &H38EE2B, &HCD)

            overwrite(exear, &H38A5A9, &HC6)
            overwrite(exear, &H38A5AA, &H46)
            overwrite(exear, &H38A5AB, &H49)
            overwrite(exear, &H38A5AC, &H5)
            overwrite(exear, &H38A5AD, &HEB)
            overwrite(exear, &H38A5AE, &H6E)
            overwrite(exear, &H38A61B, &HEB)
            overwrite(exear, &H38A61C, &H8C)
            overwrite(exear, &H38A61D, &H90)

            ' These three offsets take the same value here and a shared value in the False branch,
            ' so they change together.
            overwrite(exear, &H1DB48C, &H7)
            overwrite(exear, &H1DF47A, &H7)
            overwrite(exear, &H1D8C8C, &H7)
        Else
            ' The False branch repeats every offset from the True branch, in the same grouping,
            ' with the counterpart values.
            overwrite(exear, &H11D73, &H4)

            overwrite(exear, &H174BF5, &HFF)
            overwrite(exear, &H174BF6, &H52)
            overwrite(exear, &H174BF7, &H3C)
            overwrite(exear, &H174BF8, &H89)
            overwrite(exear, &H174BF9, &H86)
            overwrite(exear, &H174BFA, &HBA)
            overwrite(exear, &H174BFB, &H0)
            overwrite(exear, &H174BFC, &H0)
            overwrite(exear, &H174BFD, &H0)
            overwrite(exear, &H174BFE, &HB8)
            overwrite(exear, &H174BFF, &H1)
            overwrite(exear, &H174C02, &H0)
            overwrite(exear, &H174C03, &H5E)
            overwrite(exear, &H174C04, &HC3)
            overwrite(exear, &H174C05, &H90)
            overwrite(exear, &H174C06, &H90)
            overwrite(exear, &H174C07, &H90)
            overwrite(exear, &H174C08, &H90)
            '16EE8F
            overwrite(exear, &H16F037, &H90)
            overwrite(exear, &H16F038, &H90)
            overwrite(exear, &H16F039, &H90)
            overwrite(exear, &H16F03A, &H90)
            overwrite(exear, &H16F03B, &H90)
            overwrite(exear, &H16F03C, &H90)
            overwrite(exear, &H16F03D, &H90)
            '16EFB6
            overwrite(exear, &H16F0B6, &HE8)
            overwrite(exear, &H16F0B7, &H45)
            overwrite(exear, &H16F0B8, &HB)
            overwrite(exear, &H16F0B9, &HFB)
            overwrite(exear, &H16F0BA, &HFF)
            '16f333
            overwrite(exear, &H16F227, &H90)
            overwrite(exear, &H16F228, &H90)
            overwrite(exear, &H16F229, &H90)
            overwrite(exear, &H16F22A, &H90)
            overwrite(exear, &H16F22B, &H90)
            overwrite(exear, &H16F22C, &H90)
            overwrite(exear, &H16F22D, &H90)
            overwrite(exear, &H16F22E, &H90)
            overwrite(exear, &H16F22F, &H90)
            '16ed7b
            overwrite(exear, &H16C293, &H90)
            overwrite(exear, &H16C294, &H90)
            overwrite(exear, &H16C295, &H90)
            overwrite(exear, &H16C296, &H90)
            overwrite(exear, &H16C297, &H90)
            overwrite(exear, &H16C298, &H90)
            overwrite(exear, &H16C299, &H90)
            overwrite(exear, &H16C29A, &H90)
            overwrite(exear, &H16C29B, &H90)
            overwrite(exear, &H16C29C, &H90)
            '16EE5C
            overwrite(exear, &H16C31C, &HE8)
            overwrite(exear, &H16C31D, &HDF)
            overwrite(exear, &H16C31E, &H38)
            overwrite(exear, &H16C31F, &HFB)
            overwrite(exear, &H16C320, &HFF)
            '16f327
            overwrite(exear, &H16C477, &H90)
            overwrite(exear, &H16C478, &H90)
            overwrite(exear, &H16C479, &H90)
            overwrite(exear, &H16C47A, &H90)
            overwrite(exear, &H16C47B, &H90)
            overwrite(exear, &H16C47C, &H90)
            overwrite(exear, &H16C47D, &H90)
            overwrite(exear, &H16C47E, &H90)
            overwrite(exear, &H16C47F, &H90)
            '1BC12C
            overwrite(exear, &H1BC48C, &H5)
            '1BEAAC
            overwrite(exear, &H1C0782, &H88)
            overwrite(exear, &H1C0783, &H46)
            overwrite(exear, &H1C0784, &H49)
            '1BEAF1
            overwrite(exear, &H1C07B1, &H90)
            overwrite(exear, &H1C07B2, &H90)
            overwrite(exear, &H1C07B3, &H90)
            overwrite(exear, &H1C07B4, &H90)
            overwrite(exear, &H1C07B5, &H90)
            overwrite(exear, &H1C07B6, &H90)

            overwrite(exear, &H154234, &H6A)
            overwrite(exear, &H154235, &H6)
            overwrite(exear, &H154236, &H6A)
            overwrite(exear, &H154237, &H0)
            overwrite(exear, &H154238, &H6A)
            overwrite(exear, &H154239, &H7)
            overwrite(exear, &H15423A, &H6A)
            overwrite(exear, &H15423B, &H2)
            overwrite(exear, &H15423C, &H6A)
            overwrite(exear, &H15423D, &H0)
            overwrite(exear, &H15423E, &H56)
            overwrite(exear, &H15423F, &HE8)
            overwrite(exear, &H154240, &H1C)
            overwrite(exear, &H154241, &H5F)
            overwrite(exear, &H154242, &H13)
            overwrite(exear, &H154243, &H0)
            '1C442B
            overwrite(exear, &H1BA19B, &H88)
            overwrite(exear, &H1BA19C, &H46)
            overwrite(exear, &H1BA19D, &H49)
            overwrite(exear, &H1BA19E, &H88)
            overwrite(exear, &H1BA19F, &H46)
            overwrite(exear, &H1BA1A0, &H4A)
            ' In this branch too, &H154242 and &H154243 are written first by the block above and
            ' again here. The final bytes are &H90 and &H90. Swapping the blocks would leave &H13
            ' and &H0 instead.
            overwrite(exear, &H154242, &H90)
            overwrite(exear, &H154243, &H90)
            overwrite(exear, &H154244, &H6A)
            overwrite(exear, &H154245, &H0)
            overwrite(exear, &H154246, &H6A)
            overwrite(exear, &H154247, &HFF)
            overwrite(exear, &H154248, &H6A)
            overwrite(exear, &H154249, &HFF)
            overwrite(exear, &H15424A, &H6A)
            overwrite(exear, &H15424B, &HFF)
            overwrite(exear, &H15424C, &H6A)
            overwrite(exear, &H15424D, &H0)
            overwrite(exear, &H15424E, &H6A)
            overwrite(exear, &H15424F, &H0)
            '1C4447
            overwrite(exear, &H1BC9EB, &H88)
            overwrite(exear, &H1BC9EC, &H46)
            overwrite(exear, &H1BC9ED, &H49)
            overwrite(exear, &H1BC9EE, &H88)
            overwrite(exear, &H1BC9EF, &H46)
            overwrite(exear, &H1BC9F0, &H4A)

            overwrite(exear, &H3F2A46, &H5)

            overwrite(exear, &H153A8C, &H4)

            ' &H38EDF7 to &H38EDF9 and &H38EE26 to &H38EE2B mirror the two groups written together
            ' in the True branch. Both groups must switch as a pair.
            overwrite(exear, &H38EDF7, &H88)
            overwrite(exear, &H38EDF8, &H4E)
            overwrite(exear, &H38EDF9, &H49)
            overwrite(exear, &H38EE26, &H90)
            overwrite(exear, &H38EE27, &H90)
            overwrite(exear, &H38EE28, &H90)
            overwrite(exear, &H38EE29, &H90)
            overwrite(exear, &H38EE2A, &H90)
            overwrite(exear, &H38EE2B, &H90)

            ' &H38A5A9 to &H38A5AE and &H38A61B to &H38A61D likewise pair with one combined group
            ' in the True branch.
            overwrite(exear, &H38A5A9, &H90)
            overwrite(exear, &H38A5AA, &H90)
            overwrite(exear, &H38A5AB, &H90)
            overwrite(exear, &H38A5AC, &H90)
            overwrite(exear, &H38A5AD, &H90)
            overwrite(exear, &H38A5AE, &H90)
            overwrite(exear, &H38A61B, &H88)
            overwrite(exear, &H38A61C, &H46)
            overwrite(exear, &H38A61D, &H49)

            overwrite(exear, &H1DB48C, &H6)
            overwrite(exear, &H1DF47A, &H6)
            overwrite(exear, &H1D8C8C, &H6)
        End If

        ' Always returns 0, whichever branch runs.
        Return 0
    End Function

End Module
