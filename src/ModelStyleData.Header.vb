' Builds a fixed-size 34-byte header that identifies an instrument model, returned as a new array
' on each call. Bytes 0 to 15 hold a common ASCII prefix. The only exception is index 12, a
' one-digit family code chosen by model. Bytes 16 to 33 are cleared first, and then the matching
' Select Case branch writes a model label and, for some models, a version text into them. The
' method reads no fields, so calls are independent and need no setup; the caller only supplies a
' label that must equal one of the Case strings to get a model-specific result.
Partial Public Class ModelStyleData
    ''' <summary>
    ''' Returns a fresh array on every call, so a caller may modify or append to it without
    ''' affecting later calls. The model argument only decides what goes into index 12 and indexes
    ''' 16 onward; every other byte is the same for all models.
    ''' </summary>
    Public Function getMFFHeader(ByVal model As String) As Byte()
        ' Dim r(33) gives the upper bound, not the length, so the array holds 34 bytes with
        ' indexes 0 to 33. VB initialises every element to zero, and index 12 keeps that zero when
        ' no Case matches.
        Dim r(33) As Byte
        'Initialize

        r(0) = &H4D    'M
        r(1) = &H44    'D
        r(2) = &H42    'B
        r(3) = &H2D    '-
        r(4) = &H31    '1

        r(5) = &H30    '0
        r(6) = &H30    '0
        r(7) = &H2D    '-
        r(8) = &H31    '1

        r(9) = &H30    '0
        r(10) = &H30   '0
        r(11) = &H2D   '-

        ' Indexes 13 to 15 complete a four-character field that starts at index 12. For example, a
        ' PSR S-970 header reads MDB-100-100-2000 and a Tyros header reads MDB-100-100-1000.
        r(13) = &H30    '0
        r(14) = &H30   '0
        r(15) = &H30   '0

        ' Clears the label and version area, indexes 16 to 33. This loop must stay before the
        ' Select Case, because each branch writes only the bytes of its own text and relies on the
        ' rest being zero as padding and terminator; moving the loop after the Select would erase
        ' the label.
        For i = 16 To r.Length - 1
            r(i) = 0
        Next

        ' Select Case compares the whole string against each label. An unlisted label, an empty
        ' string or Nothing (which VB compares as an empty string) matches no branch, and the
        ' result then has zeros at index 12 and at 16 to 33. All Case labels are distinct, so the
        ' order of the branches does not change any result.
        Select Case model
            ' Family digit 3 at index 12 is shared by Tyros 5, Tyros 4 and CVP 701, 609, 605 and
            ' 509. The other branches use 2 or 1, so several models share each digit.
            Case "Tyros 5"
                '16              TYROS5                       tyros5 v1.04  
                r(12) = &H33  '3

                ' TYROS at 16 to 20 plus the digit at 21 gives a six-character label with no
                ' space, unlike the Tyros 4 branch, which puts a space at 21.
                r(16) = &H54   'T
                r(17) = &H59   'Y
                r(18) = &H52   'R
                r(19) = &H4F   'O
                r(20) = &H53   'S
                r(21) = &H35   ' 5
                ' The zero at 22 ends the label, and v1.04 follows straight away at 23 to 27. This
                ' version therefore starts two bytes earlier than in the Tyros 4 and PSR S
                ' branches, which place theirs at 25 to 29.
                r(22) = &H0    ' 
                r(23) = &H76   'v
                r(24) = &H31   '1
                r(25) = &H2E   '.
                r(26) = &H30   '0
                r(27) = &H34   '4

            ' Writes TYROS at 16 to 20, a space at 21 and the digit shown at 22. Indexes 23 and 24
            ' stay zero from the clearing loop, and v1.02 goes at 25 to 29.
            Case "Tyros 4"
                r(12) = &H33  '3

                r(16) = &H54   'T
                r(17) = &H59   'Y
                r(18) = &H52   'R
                r(19) = &H4F   'O
                r(20) = &H53   'S
                r(21) = &H20   ' 
                r(22) = &H33   '3

                r(25) = &H76   'v
                r(26) = &H31   '1
                r(27) = &H2E   '.
                r(28) = &H30   '0
                r(29) = &H32   '2

            ' The Tyros 3 and Tyros 2 branches write identical bytes, so these two labels produce
            ' the same header. Neither writes a version text, which leaves 23 to 33 zero.
            Case "Tyros 3"
                r(12) = &H32  '2

                r(16) = &H54   'T
                r(17) = &H59   'Y
                r(18) = &H52   'R
                r(19) = &H4F   'O
                r(20) = &H53   'S
                r(21) = &H20   ' 
                r(22) = &H32   '2

            Case "Tyros 2"
                '16              TYROS2                       tyros2 v1.03  
                r(12) = &H32  '2

                r(16) = &H54   'T
                r(17) = &H59   'Y
                r(18) = &H52   'R
                r(19) = &H4F   'O
                r(20) = &H53   'S
                r(21) = &H20   ' 
                r(22) = &H32   '2

            ' Only the five letters TYROS at 16 to 20 are written. The already-zero byte at 21
            ' ends the label, and no version follows.
            Case "Tyros"
                '16              TYROS1                       Tyros1        
                r(12) = &H31  '1

                r(16) = &H54   'T
                r(17) = &H59   'Y
                r(18) = &H52   'R
                r(19) = &H4F   'O
                r(20) = &H53   'S

            ' Every PSR S branch uses one layout: family digit 2, an eight-character label at 16
            ' to 23, a zero separator at 24 and v1.02 at 25 to 29, leaving 30 to 33 zero. For PSR
            ' S-970, bytes 0 to 15 read MDB-100-100-2000, and bytes 16 to 29 read PSR-S970, a
            ' zero, then v1.02.
            Case "PSR S-970"
                ' model S-970      "PSRS970"                                    psr-s970 v1.02

                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H39    '9
                r(22) = &H37    '7
                r(23) = &H30    '0

                ' The clearing loop has already zeroed index 24, so this line only restates that
                ' the byte separates the label from the version text.
                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            ' Only the model digits at 21 to 23 differ from the S-970 branch; the family digit,
            ' the separator and the version bytes are the same.
            Case "PSR S-950"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H39    '9
                r(22) = &H35    '5
                r(23) = &H30    '0

                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            Case "PSR S-910"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H39    '9
                r(22) = &H31    '1
                r(23) = &H30    '0

                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            Case "PSR S-900"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H39    '9
                r(22) = &H30    '0
                r(23) = &H30    '0

                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            Case "PSR S-770"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H37    '7
                r(22) = &H37    '7
                r(23) = &H30    '0

                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            Case "PSR S-750"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H37    '7
                r(22) = &H35    '5
                r(23) = &H30    '0

                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            Case "PSR S-710"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H37    '7
                r(22) = &H31    '1
                r(23) = &H30    '0

                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            ' Same layout as the other PSR S branches; only indexes 21 to 23 change.
            Case "PSR S-700"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H37    '7
                r(22) = &H30    '0
                r(23) = &H30    '0

                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            Case "PSR S-670"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H53    'S
                r(21) = &H36    '6
                r(22) = &H37    '7
                r(23) = &H30    '0

                r(24) = &H0     '
                r(25) = &H76    'v
                r(26) = &H31    '1
                r(27) = &H2E    '.
                r(28) = &H30    '0
                r(29) = &H32    '2

            ' PSR 3000 and PSR 1500 use family digit 2 and an eight-character label at 16 to 23
            ' with no version. The zero at 24 ends the label, and 24 to 33 stay zero.
            Case "PSR 3000"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H33    '3
                r(21) = &H30    '0
                r(22) = &H30    '0
                r(23) = &H30    '0

            Case "PSR 1500"
                r(12) = &H32    '2

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H31    '1
                r(21) = &H35    '5
                r(22) = &H30    '0
                r(23) = &H30    '0

            ' PSR 2100, 1100, 2000 and 1000 use the same label layout as PSR 3000, but with family
            ' digit 1 at index 12.
            Case "PSR 2100"
                r(12) = &H31    '1

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H31    '1
                r(22) = &H30    '0
                r(23) = &H30    '0

            Case "PSR 1100"
                r(12) = &H31    '1

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H31    '1
                r(21) = &H31    '1
                r(22) = &H30    '0
                r(23) = &H30    '0

            Case "PSR 2000"
                r(12) = &H31    '1

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H30    '0
                r(22) = &H30    '0
                r(23) = &H30    '0

            Case "PSR 1000"
                r(12) = &H31    '1

                r(16) = &H50    'P
                r(17) = &H53    'S
                r(18) = &H52    'R
                r(19) = &H2D    '-
                r(20) = &H31    '1
                r(21) = &H30    '0
                r(22) = &H30    '0
                r(23) = &H30    '0

            ' CVP 701, 609, 605 and 509 use family digit 3 and a seven-character label CVP-nnn at
            ' 16 to 22. A zero follows at 23 and a five-character version at 24 to 28, one byte
            ' earlier than in the PSR S layout because the label is one character shorter.
            Case "CVP 701"
                r(12) = &H33    '3

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H37    '7
                r(21) = &H30    '0
                r(22) = &H31    '1
                ' The clearing loop has already set this byte to zero. Writing it here marks the
                ' end of the label before the version text that starts at 24.
                r(23) = &H0

                r(24) = &H76    'v
                r(25) = &H31    '1
                r(26) = &H2E    '.
                r(27) = &H32    '2
                r(28) = &H31    '1


            Case "CVP 609"
                r(12) = &H33    '3

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H36    '6
                r(21) = &H30    '0
                r(22) = &H39    '9
                r(23) = &H0

                r(24) = &H76    'v
                r(25) = &H31    '1
                r(26) = &H2E    '.
                r(27) = &H32    '2
                r(28) = &H31    '1


            Case "CVP 605"
                r(12) = &H33    '3

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H36    '6
                r(21) = &H30    '0
                r(22) = &H35    '5
                r(23) = &H0

                r(24) = &H76    'v
                r(25) = &H31    '1
                r(26) = &H2E    '.
                r(27) = &H32    '2
                r(28) = &H31    '1

            ' Same layout as the CVP 701 branch. Only the label digits at 20 to 22 and the version
            ' digits at 27 and 28 differ, giving v1.01 instead of v1.21.
            Case "CVP 509"
                r(12) = &H33    '3

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H35    '5
                r(21) = &H30    '0
                r(22) = &H39    '9
                r(23) = &H0

                r(24) = &H76    'v
                r(25) = &H31    '1
                r(26) = &H2E    '.
                r(27) = &H30    '0
                r(28) = &H31    '1

            ' From CVP 505 down to CVP 401, all eight branches write the same nine characters,
            ' NetCommon, at 16 to 24 instead of a model label, with family digit 2 and no version.
            ' These eight labels therefore produce one identical header.
            Case "CVP 505"
                r(12) = &H32    '2

                ' NetCommon fills 16 to 24, one byte further than the eight-character PSR labels.
                ' The clearing loop leaves 25 to 33 zero.
                r(16) = &H4E    'N
                r(17) = &H65    'e
                r(18) = &H74    't
                r(19) = &H43    'C
                r(20) = &H6F    'o
                r(21) = &H6D    'm
                r(22) = &H6D    'm
                r(23) = &H6F    'o
                r(24) = &H6E    'n

            Case "CVP 503"
                r(12) = &H32    '2

                r(16) = &H4E    'N
                r(17) = &H65    'e
                r(18) = &H74    't
                r(19) = &H43    'C
                r(20) = &H6F    'o
                r(21) = &H6D    'm
                r(22) = &H6D    'm
                r(23) = &H6F    'o
                r(24) = &H6E    'n

            Case "CVP 501"
                r(12) = &H32    '2

                r(16) = &H4E    'N
                r(17) = &H65    'e
                r(18) = &H74    't
                r(19) = &H43    'C
                r(20) = &H6F    'o
                r(21) = &H6D    'm
                r(22) = &H6D    'm
                r(23) = &H6F    'o
                r(24) = &H6E    'n

            Case "CVP 409"
                r(12) = &H32    '2

                r(16) = &H4E    'N
                r(17) = &H65    'e
                r(18) = &H74    't
                r(19) = &H43    'C
                r(20) = &H6F    'o
                r(21) = &H6D    'm
                r(22) = &H6D    'm
                r(23) = &H6F    'o
                r(24) = &H6E    'n

            Case "CVP 407"
                r(12) = &H32    '2

                r(16) = &H4E    'N
                r(17) = &H65    'e
                r(18) = &H74    't
                r(19) = &H43    'C
                r(20) = &H6F    'o
                r(21) = &H6D    'm
                r(22) = &H6D    'm
                r(23) = &H6F    'o
                r(24) = &H6E    'n

            Case "CVP 405"
                r(12) = &H32    '2

                r(16) = &H4E    'N
                r(17) = &H65    'e
                r(18) = &H74    't
                r(19) = &H43    'C
                r(20) = &H6F    'o
                r(21) = &H6D    'm
                r(22) = &H6D    'm
                r(23) = &H6F    'o
                r(24) = &H6E    'n

            Case "CVP 403"
                r(12) = &H32    '2

                r(16) = &H4E    'N
                r(17) = &H65    'e
                r(18) = &H74    't
                r(19) = &H43    'C
                r(20) = &H6F    'o
                r(21) = &H6D    'm
                r(22) = &H6D    'm
                r(23) = &H6F    'o
                r(24) = &H6E    'n

            Case "CVP 401"
                r(12) = &H32    '2

                r(16) = &H4E    'N
                r(17) = &H65    'e
                r(18) = &H74    't
                r(19) = &H43    'C
                r(20) = &H6F    'o
                r(21) = &H6D    'm
                r(22) = &H6D    'm
                r(23) = &H6F    'o
                r(24) = &H6E    'n

            ' CVP 309, 307 and 305 use family digit 2 and a seven-character label at 16 to 22. No
            ' separator or version is written, so 23 to 33 remain zero.
            Case "CVP 309"
                r(12) = &H32    '2

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H33    '3
                r(21) = &H30    '0
                r(22) = &H39    '9


            Case "CVP 307"
                r(12) = &H32    '2

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H33    '3
                r(21) = &H30    '0
                r(22) = &H37    '7

            Case "CVP 305"
                r(12) = &H32    '2

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H33    '3
                r(21) = &H30    '0
                r(22) = &H35    '5

            ' The CVP 210, 208, 206, 204, 209, 207, 205 and 203 branches use family digit 1. Apart
            ' from that they follow the same version-less, seven-character label layout as CVP
            ' 309.
            Case "CVP 210"
                r(12) = &H31    '1

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H31    '1
                r(22) = &H30    '0


            Case "CVP 208"
                r(12) = &H31    '1

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H30    '0
                r(22) = &H38    '8

            Case "CVP 206"
                r(12) = &H31    '1

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H30    '0
                r(22) = &H36    '6

            Case "CVP 204"
                r(12) = &H31    '1

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H30    '0
                r(22) = &H34    '4

            ' Listed after CVP 204 rather than in numeric order. This has no effect, because each
            ' label matches only its own branch.
            Case "CVP 209"
                r(12) = &H31    '1

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H30    '0
                r(22) = &H39    '9

            Case "CVP 207"
                r(12) = &H31    '1

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H30    '0
                r(22) = &H37    '7

            Case "CVP 205"
                r(12) = &H31    '1

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H30    '0
                r(22) = &H35    '5

            Case "CVP 203"
                r(12) = &H31    '1

                r(16) = &H43    'C
                r(17) = &H56    'V
                r(18) = &H50    'P
                r(19) = &H2D    '-
                r(20) = &H32    '2
                r(21) = &H30    '0
                r(22) = &H33    '3

        End Select
        ' The array is returned whether or not a Case matched. An unmatched model can be
        ' recognised by a zero at index 12 and zeros from 16 to 33, since every matching branch
        ' writes a nonzero digit at 12.
        Return r
    End Function

End Class
