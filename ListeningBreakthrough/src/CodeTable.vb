''' <summary>
''' Declares a shared table of unsigned integer codes, each set to the number in its own name,
''' alongside a shared Labels array of strings. The codes are mutable Public variables, not
''' constants, so any part of the program may reassign one and every reader then sees the new value.
''' For the same reason they cannot appear where Visual Basic requires a constant expression. The
''' values run from 2 to 110, but not every number in that span has a field, so code that maps a
''' number to a field must allow for the gaps.
''' </summary>
Module CodeTable
    ''' <summary>
    ''' The upper bound is 300, giving 301 slots indexed 0 to 300, all Nothing until assigned; every
    ''' code value declared here (at most 110) falls inside that range.
    ''' </summary>
    Public Labels(300) As String
    ''' <summary>
    ''' The UI suffix makes each literal a UInteger, so arithmetic on these fields is unsigned;
    ''' subtracting a larger code from a smaller one, as 2UI - 3UI, overflows and throws under the
    ''' default checked arithmetic.
    ''' </summary>
    Public Code2 As UInteger = 2UI
    Public Code3 As UInteger = 3UI
    Public Code4 As UInteger = 4UI
    Public Code5 As UInteger = 5UI
    Public Code6 As UInteger = 6UI
    Public Code7 As UInteger = 7UI
    Public Code8 As UInteger = 8UI
    Public Code9 As UInteger = 9UI
    Public Code10 As UInteger = 10UI
    Public Code11 As UInteger = 11UI
    Public Code12 As UInteger = 12UI
    Public Code13 As UInteger = 13UI
    Public Code14 As UInteger = 14UI
    Public Code15 As UInteger = 15UI
    Public Code16 As UInteger = 16UI
    Public Code17 As UInteger = 17UI
    Public Code18 As UInteger = 18UI
    Public Code19 As UInteger = 19UI
    Public Code20 As UInteger = 20UI
    Public Code21 As UInteger = 21UI
    Public Code22 As UInteger = 22UI
    Public Code23 As UInteger = 23UI
    Public Code24 As UInteger = 24UI
    Public Code25 As UInteger = 25UI
    Public Code26 As UInteger = 26UI
    Public Code27 As UInteger = 27UI
    Public Code28 As UInteger = 28UI
    Public Code29 As UInteger = 29UI
    Public Code30 As UInteger = 30UI
    Public Code31 As UInteger = 31UI
    Public Code32 As UInteger = 32UI
    Public Code33 As UInteger = 33UI
    Public Code34 As UInteger = 34UI
    Public Code35 As UInteger = 35UI
    Public Code36 As UInteger = 36UI
    Public Code37 As UInteger = 37UI
    Public Code38 As UInteger = 38UI
    Public Code39 As UInteger = 39UI
    Public Code40 As UInteger = 40UI
    Public Code41 As UInteger = 41UI
    Public Code42 As UInteger = 42UI
    Public Code43 As UInteger = 43UI
    Public Code44 As UInteger = 44UI
    Public Code45 As UInteger = 45UI
    Public Code46 As UInteger = 46UI
    Public Code47 As UInteger = 47UI
    Public Code48 As UInteger = 48UI
    Public Code49 As UInteger = 49UI
    Public Code50 As UInteger = 50UI
    Public Code51 As UInteger = 51UI
    Public Code52 As UInteger = 52UI
    Public Code53 As UInteger = 53UI
    Public Code54 As UInteger = 54UI
    Public Code55 As UInteger = 55UI
    Public Code56 As UInteger = 56UI
    Public Code57 As UInteger = 57UI
    Public Code58 As UInteger = 58UI
    Public Code59 As UInteger = 59UI
    Public Code60 As UInteger = 60UI
    Public Code61 As UInteger = 61UI
    Public Code62 As UInteger = 62UI
    Public Code63 As UInteger = 63UI
    Public Code64 As UInteger = 64UI
    Public Code65 As UInteger = 65UI
    ''' <summary>
    ''' The sequence jumps from 65 to 68 here, so a loop over 2 to 110 that expects one field per
    ''' number finds none for 66 or 67.
    ''' </summary>
    Public Code68 As UInteger = 68UI
    Public Code69 As UInteger = 69UI
    Public Code70 As UInteger = 70UI
    Public Code71 As UInteger = 71UI
    Public Code72 As UInteger = 72UI
    Public Code73 As UInteger = 73UI
    Public Code74 As UInteger = 74UI
    Public Code75 As UInteger = 75UI
    Public Code76 As UInteger = 76UI
    Public Code77 As UInteger = 77UI
    Public Code78 As UInteger = 78UI
    Public Code79 As UInteger = 79UI
    Public Code80 As UInteger = 80UI
    ''' <summary>
    ''' More jumps follow: 80 to 83, 88 to 91, 91 to 94, and 105 to 108.
    ''' </summary>
    Public Code83 As UInteger = 83UI
    Public Code84 As UInteger = 84UI
    Public Code85 As UInteger = 85UI
    Public Code86 As UInteger = 86UI
    Public Code87 As UInteger = 87UI
    Public Code88 As UInteger = 88UI
    Public Code91 As UInteger = 91UI
    Public Code94 As UInteger = 94UI
    Public Code95 As UInteger = 95UI
    Public Code96 As UInteger = 96UI
    Public Code97 As UInteger = 97UI
    Public Code98 As UInteger = 98UI
    Public Code99 As UInteger = 99UI
    Public Code100 As UInteger = 100UI
    Public Code101 As UInteger = 101UI
    Public Code102 As UInteger = 102UI
    Public Code103 As UInteger = 103UI
    Public Code104 As UInteger = 104UI
    Public Code105 As UInteger = 105UI
    Public Code108 As UInteger = 108UI
    Public Code109 As UInteger = 109UI
    Public Code110 As UInteger = 110UI
End Module
