''' <summary>
''' Module-wide state for the three device families. Each family has a map from slot number to
''' device id (ArrControl_CZ, ArrControl_CB, ArrControl_FK) and 256 control fields whose three-digit
''' suffix is the slot number. The Get and Set functions below connect the two through Select Case
''' blocks, so the map, the fields and the cases must always cover the same 0 to 255 range.
''' </summary>
Module Var_Device
    '==========================================================================
    Public RunForm As Windows.Forms.Control.ControlCollection = FormMain.Controls
    ''' <summary>
    ''' Element type is the CZKEM class, and this declaration creates 256 empty references for
    ''' indices 0 to 255, not 256 objects. Every element reads Nothing until some code stores an
    ''' object in it. The per-slot CZ controls used by the Get and Set functions are the CZKnnn
    ''' fields further down, not the elements of this array.
    ''' </summary>
    Public ArrCzOcx(255) As zkemkeeper.CZKEM
    ''' <summary>
    ''' Uses the same 0 to 255 index range as ArrControl_CB, and every element starts as Nothing.
    ''' GetFpControl_CB and SetFpControl_CB read and write only the CSBnnn fields, so storing a
    ''' wrapper in this array does not change what the CB lookup returns for any device.
    ''' </summary>
    Public ArrCbOcx(255) As AxSB100PCLib.AxSB100PC
    ''' <summary>
    ''' Holds AxFKAttend references for indices 0 to 255, all Nothing at first. The FK Get and Set
    ''' functions work only on the CFKnnn fields, so this array and those fields are separate
    ''' storage even where they share an index.
    ''' </summary>
    Public ArrFkOcx(255) As AxFKAttendLib.AxFKAttend
    '==========================================================================
#Region "Variable ADD EDIT Datagridview"
    ''' <summary>
    ''' Starts as False when the module is initialized. As a module field it is one value for the
    ''' whole process, so it keeps whatever the last writer stored, whichever form or routine that
    ''' was.
    ''' </summary>
    Public TzAddEditFlag As Boolean
    ''' <summary>
    ''' Starts as Nothing. Being a module field, it is a single shared reference for the whole
    ''' application, so two callers that both assign it replace each other's row.
    ''' </summary>
    Public TzDgvRows As DataGridViewRow
    '=========================
    Public ArrAddEditTz(50) As Integer
    '=========================
    Public AllAttCount, NewAttCount As Integer
#End Region

#Region "Variable Device Type"
    ''' <summary>
    ''' Assigned once, when the module is initialized. It is a writable Public field rather than a
    ''' Const, so any code may change it at run time and every later reader sees the new value.
    ''' </summary>
    Public FK_License As Integer = 1263
#End Region

#Region "Dim Control Device ID"
    'long array for device id
    Public ArrControl_CZ(255) As Integer
    ''' <summary>
    ''' Index is the slot number and value is the device id held in that slot. Unused slots hold 0,
    ''' so a device id of 0 cannot be told apart from an empty slot by any lookup here.
    ''' </summary>
    Public ArrControl_CB(255) As Integer
    ''' <summary>
    ''' Same layout as the CB map. FK device ids are matched only against this array, so the same id
    ''' may also appear in the CZ or CB map without conflict.
    ''' </summary>
    Public ArrControl_FK(255) As Integer
    'Mang Control Device ID
    Public Sub SetArrayDevice(ByVal DTSeries As DataTable, ByVal DTConnection As DataTable)
        ' One running count per family, because slot numbers restart at 0 in each family. A CZ
        ' device and a CB device can both be in slot 0 and still use different control fields.
        Dim i_CB, i_CZ, i_FK As Integer
        ' Dim already gives Integer locals the value 0, so this line only makes the starting slot
        ' explicit. Because the counters are locals, every call numbers slots from 0 again, which
        ' matches the freshly zeroed maps below.
        i_CB = 0 : i_CZ = 0 : i_FK = 0

        ' ReDim without Preserve rebuilds each map as 256 zeroed elements, so every call starts
        ' from an empty map. A device removed from DTConnection loses its slot, and reordering the
        ' rows moves devices to other slots. The control fields are not touched, so a slot that
        ' passes to a different device still holds whatever control object was left in it before.
        ReDim ArrControl_CZ(255)
        ' ReDim assigns a new array to the field rather than clearing the old one in place. Code
        ' that kept a reference to the previous ArrControl_CB array therefore still sees the old
        ' slot assignments.
        ReDim ArrControl_CB(255)
        ' All three maps are emptied before any row is read. If the loop below throws partway
        ' through, the maps hold only the rows processed before the error and not the mapping from
        ' the previous call.
        ReDim ArrControl_FK(255)

        ' An empty DTConnection leaves all three maps at zero. An empty DTSeries leaves every
        ' device without a family, so again no slots are filled.
        For Each Row_Connect As DataRow In DTConnection.Rows

            ' The initializer runs on every pass of the outer loop. A VB local declared inside a
            ' loop without an initializer keeps its value from the previous pass. Without this, a
            ' connection row with no matching series row would take the family of the row before
            ' it.
            Dim Volue_Series As String = ""
            ' Each connection row scans the series table from its first row, so the work is the
            ' number of connection rows times the number of series rows. For example, 20 devices
            ' and 5 series rows make at most 100 comparisons.
            For Each Row_Series As DataRow In DTSeries.Rows
                ' The series table's Device_id column is compared with the connection table's
                ' Device_Series column. The connection row carries the key of its series row, not
                ' the series code itself. Both cells are Object values, so the comparison is
                ' late-bound and converts between the two cell types at run time.
                If Row_Series("Device_id") = Row_Connect("Device_Series") Then
                    ' The Device_Series cell is converted to String late-bound. The text is used
                    ' exactly as stored, with no trimming or case change, so the tests below match
                    ' only a cell whose text equals CB, CZ or FK under the file's string
                    ' comparison setting.
                    Volue_Series = Row_Series("Device_Series")
                    ' The first series row with a matching key decides the family, and any later
                    ' series rows with the same key are never looked at.
                    Exit For
                End If
            Next
            ' A connection row takes no slot in any family when its key matched no series row
            ' (Volue_Series stays empty) or when the matched code is none of the three codes
            ' tested here. Such a device cannot be found by any of the Get or Set functions.
            If Volue_Series = "CB" Then
                ' Slots are handed out in the order rows appear in DTConnection, with a separate
                ' count per family. Example: connection rows whose series are CZ, CB, CZ, FK in
                ' that order give the CZ devices slots 0 and 1, the CB device slot 0 and the FK
                ' device slot 0. The second CZ device is therefore served by CZK001, and the CB
                ' and FK devices by CSB000 and CFK000.
                ArrControl_CB(i_CB) = Row_Connect("Device_ID")
                ' Nothing here caps the counter. A 257th device of one family makes the next
                ' assignment use index 256, which throws IndexOutOfRangeException and leaves that
                ' family's map filled only up to slot 255, with the later rows unprocessed.
                i_CB += 1
            ElseIf Volue_Series = "CZ" Then
                ' The Device_ID cell is converted late-bound to Integer when it is assigned. A
                ' cell that cannot be converted raises an exception that ends SetArrayDevice with
                ' the maps filled only up to the failing row.
                ArrControl_CZ(i_CZ) = Row_Connect("Device_ID")
                ' This counter advances only for CZ rows. It therefore always equals the number of
                ' CZ devices mapped so far, which is also the slot the next CZ row receives.
                i_CZ += 1
            ElseIf Volue_Series = "FK" Then
                ' FK rows pass the same exact text test as CB and CZ rows. A device ID of 0 stored
                ' here cannot be told apart from an unused FK slot by the FK lookups.
                ArrControl_FK(i_FK) = Row_Connect("Device_ID")
                ' After the loop, i_FK holds the number of FK devices mapped, and slots i_FK to
                ' 255 keep the 0 set by ReDim. When no mapped FK device has ID 0, a lookup for
                ' DeviceID 0 lands on slot i_FK. For example, three FK devices leave slots 3 to
                ' 255 at 0, and GetFpControl_FK(0) returns CFK003.
                i_FK += 1
            End If
        Next
    End Sub 'SetArrayDevice

    'Get Ocx number by Device ID, DeviceID=MachineNumb
    Public Function GetOCXnumber(ByVal deviceID As Integer) As Integer
        ' Returns the CZ slot index that holds deviceID. Only the CZ map is searched, so CB and FK
        ' devices are never found here. When the id is in no slot the result is 0, which is the
        ' same value returned for the device in slot 0. Callers cannot tell the two cases apart
        ' from the return value alone.
        Try
            ' The For statement below sets i to its own start value, so this initializer does not
            ' affect the scan. It only declares i outside the loop.
            Dim i As Integer = 0
            ' Starts at 0, which becomes the result when no slot matches. For example, with
            ' ArrControl_CZ holding 17 and 42 followed by zeros, GetOCXnumber(42) returns 1 and
            ' GetOCXnumber(99) returns 0.
            Dim result As Integer = 0
            ' The bounds 0 To 255 match the 256 elements that ReDim(255) creates. If the maps
            ' change size, this bound and the While bounds below must change with them.
            For i = 0 To 255
                ' The first match wins. If an id appears twice, only its lower slot is ever
                ' returned.
                If ArrControl_CZ(i) = deviceID Then
                    ' The value returned is a slot index, not the device id. For DeviceID 0, with
                    ' CZ ids 17 and 42 in slots 0 and 1, the first empty slot matches and the
                    ' result is 2.
                    result = i
                    ' Leaving the loop here makes the lowest matching slot the answer and skips
                    ' the remaining comparisons.
                    Exit For
                End If
            Next
            ' The result is always in the range 0 to 255, because it is either the starting 0 or a
            ' loop index within those bounds.
            Return result
        Catch ex As Exception
            ' Any exception raised by the scan is turned into 0, the same value as "not found" and
            ' "slot 0".
            Return 0
        End Try
    End Function 'GetOCXnumber

    'Lay Control khi biet device id
    Public Function GetFpControl_CZ(ByVal DeviceID As Integer) As zkemkeeper.CZKEM
        ' This freshly created CZKEM is what the caller receives when DeviceID is in no CZ slot.
        ' When a match is found, this object is dropped and the slot's field is returned instead.
        ' One COM object is therefore created on every call, whether it is used or not.
        Dim r_CZK As New zkemkeeper.CZKEM
        ' Starting at 0 makes the scan begin at the lowest slot. This order is what lets the
        ' lowest duplicate win.
        Dim i As Integer = 0
        ' A linear scan over all 256 slots. With a duplicate id, the lower slot always wins and
        ' the higher one is unreachable through this function.
        While i < 256
            ' Each pass reads one element of ArrControl_CZ. A device in slot 200 is found after
            ' 201 comparisons, and an id that appears nowhere in the map costs all 256.
            If ArrControl_CZ(i) = DeviceID Then
                ' Case number, slot index and field suffix are the same number. For example, slot
                ' 7 maps to CZK007. The cases must cover every index the loop can produce, 0 to
                ' 255. An index without a case would fall through and return the fresh object.
                Select Case i
                    ' The object held in the module field is returned, so calls made through it
                    ' act on the same object that every other caller of this slot sees. A later
                    ' SetFpControl_CZ for this device replaces the field, but references already
                    ' handed out keep pointing to the old object.
                    Case 0 : r_CZK = Var_Device.CZK000
                    ' Slot 1 belongs to the second CZ row in DTConnection order, counting only the
                    ' rows whose series resolves to CZ.
                    Case 1 : r_CZK = Var_Device.CZK001
                    Case 2 : r_CZK = Var_Device.CZK002
                    Case 3 : r_CZK = Var_Device.CZK003
                    Case 4 : r_CZK = Var_Device.CZK004
                    Case 5 : r_CZK = Var_Device.CZK005
                    Case 6 : r_CZK = Var_Device.CZK006
                    Case 7 : r_CZK = Var_Device.CZK007
                    Case 8 : r_CZK = Var_Device.CZK008
                    Case 9 : r_CZK = Var_Device.CZK009
                    ' From slot 10 onward the suffix still has three digits with a leading zero,
                    ' so slot 10 reads CZK010. This numbering pattern is what ties each case to
                    ' its slot.
                    Case 10 : r_CZK = Var_Device.CZK010
                    Case 11 : r_CZK = Var_Device.CZK011
                    Case 12 : r_CZK = Var_Device.CZK012
                    Case 13 : r_CZK = Var_Device.CZK013
                    Case 14 : r_CZK = Var_Device.CZK014
                    Case 15 : r_CZK = Var_Device.CZK015
                    Case 16 : r_CZK = Var_Device.CZK016
                    Case 17 : r_CZK = Var_Device.CZK017
                    Case 18 : r_CZK = Var_Device.CZK018
                    Case 19 : r_CZK = Var_Device.CZK019
                    Case 20 : r_CZK = Var_Device.CZK020
                    Case 21 : r_CZK = Var_Device.CZK021
                    Case 22 : r_CZK = Var_Device.CZK022
                    Case 23 : r_CZK = Var_Device.CZK023
                    Case 24 : r_CZK = Var_Device.CZK024
                    Case 25 : r_CZK = Var_Device.CZK025
                    Case 26 : r_CZK = Var_Device.CZK026
                    Case 27 : r_CZK = Var_Device.CZK027
                    Case 28 : r_CZK = Var_Device.CZK028
                    Case 29 : r_CZK = Var_Device.CZK029
                    Case 30 : r_CZK = Var_Device.CZK030
                    Case 31 : r_CZK = Var_Device.CZK031
                    Case 32 : r_CZK = Var_Device.CZK032
                    Case 33 : r_CZK = Var_Device.CZK033
                    Case 34 : r_CZK = Var_Device.CZK034
                    Case 35 : r_CZK = Var_Device.CZK035
                    Case 36 : r_CZK = Var_Device.CZK036
                    Case 37 : r_CZK = Var_Device.CZK037
                    Case 38 : r_CZK = Var_Device.CZK038
                    Case 39 : r_CZK = Var_Device.CZK039
                    Case 40 : r_CZK = Var_Device.CZK040
                    Case 41 : r_CZK = Var_Device.CZK041
                    Case 42 : r_CZK = Var_Device.CZK042
                    Case 43 : r_CZK = Var_Device.CZK043
                    Case 44 : r_CZK = Var_Device.CZK044
                    Case 45 : r_CZK = Var_Device.CZK045
                    Case 46 : r_CZK = Var_Device.CZK046
                    Case 47 : r_CZK = Var_Device.CZK047
                    Case 48 : r_CZK = Var_Device.CZK048
                    Case 49 : r_CZK = Var_Device.CZK049
                    Case 50 : r_CZK = Var_Device.CZK050
                    Case 51 : r_CZK = Var_Device.CZK051
                    Case 52 : r_CZK = Var_Device.CZK052
                    Case 53 : r_CZK = Var_Device.CZK053
                    Case 54 : r_CZK = Var_Device.CZK054
                    Case 55 : r_CZK = Var_Device.CZK055
                    Case 56 : r_CZK = Var_Device.CZK056
                    ' Each Case only reads its field and neither resets nor replaces it. Two calls
                    ' for the same id therefore return the same object, as long as no Set runs
                    ' between them.
                    Case 57 : r_CZK = Var_Device.CZK057
                    Case 58 : r_CZK = Var_Device.CZK058
                    Case 59 : r_CZK = Var_Device.CZK059
                    Case 60 : r_CZK = Var_Device.CZK060
                    Case 61 : r_CZK = Var_Device.CZK061
                    Case 62 : r_CZK = Var_Device.CZK062
                    Case 63 : r_CZK = Var_Device.CZK063
                    Case 64 : r_CZK = Var_Device.CZK064
                    Case 65 : r_CZK = Var_Device.CZK065
                    Case 66 : r_CZK = Var_Device.CZK066
                    Case 67 : r_CZK = Var_Device.CZK067
                    Case 68 : r_CZK = Var_Device.CZK068
                    Case 69 : r_CZK = Var_Device.CZK069
                    Case 70 : r_CZK = Var_Device.CZK070
                    Case 71 : r_CZK = Var_Device.CZK071
                    Case 72 : r_CZK = Var_Device.CZK072
                    Case 73 : r_CZK = Var_Device.CZK073
                    Case 74 : r_CZK = Var_Device.CZK074
                    Case 75 : r_CZK = Var_Device.CZK075
                    Case 76 : r_CZK = Var_Device.CZK076
                    Case 77 : r_CZK = Var_Device.CZK077
                    Case 78 : r_CZK = Var_Device.CZK078
                    Case 79 : r_CZK = Var_Device.CZK079
                    Case 80 : r_CZK = Var_Device.CZK080
                    Case 81 : r_CZK = Var_Device.CZK081
                    Case 82 : r_CZK = Var_Device.CZK082
                    Case 83 : r_CZK = Var_Device.CZK083
                    Case 84 : r_CZK = Var_Device.CZK084
                    Case 85 : r_CZK = Var_Device.CZK085
                    Case 86 : r_CZK = Var_Device.CZK086
                    Case 87 : r_CZK = Var_Device.CZK087
                    Case 88 : r_CZK = Var_Device.CZK088
                    Case 89 : r_CZK = Var_Device.CZK089
                    Case 90 : r_CZK = Var_Device.CZK090
                    Case 91 : r_CZK = Var_Device.CZK091
                    Case 92 : r_CZK = Var_Device.CZK092
                    Case 93 : r_CZK = Var_Device.CZK093
                    Case 94 : r_CZK = Var_Device.CZK094
                    Case 95 : r_CZK = Var_Device.CZK095
                    Case 96 : r_CZK = Var_Device.CZK096
                    Case 97 : r_CZK = Var_Device.CZK097
                    Case 98 : r_CZK = Var_Device.CZK098
                    Case 99 : r_CZK = Var_Device.CZK099
                    ' Slot 100 is reached only when at least 101 CZ rows were mapped, or for
                    ' DeviceID 0 when slots 0 to 99 all hold nonzero ids.
                    Case 100 : r_CZK = Var_Device.CZK100
                    Case 101 : r_CZK = Var_Device.CZK101
                    Case 102 : r_CZK = Var_Device.CZK102
                    Case 103 : r_CZK = Var_Device.CZK103
                    Case 104 : r_CZK = Var_Device.CZK104
                    Case 105 : r_CZK = Var_Device.CZK105
                    Case 106 : r_CZK = Var_Device.CZK106
                    Case 107 : r_CZK = Var_Device.CZK107
                    Case 108 : r_CZK = Var_Device.CZK108
                    Case 109 : r_CZK = Var_Device.CZK109
                    Case 110 : r_CZK = Var_Device.CZK110
                    Case 111 : r_CZK = Var_Device.CZK111
                    Case 112 : r_CZK = Var_Device.CZK112
                    Case 113 : r_CZK = Var_Device.CZK113
                    Case 114 : r_CZK = Var_Device.CZK114
                    Case 115 : r_CZK = Var_Device.CZK115
                    Case 116 : r_CZK = Var_Device.CZK116
                    Case 117 : r_CZK = Var_Device.CZK117
                    Case 118 : r_CZK = Var_Device.CZK118
                    Case 119 : r_CZK = Var_Device.CZK119
                    Case 120 : r_CZK = Var_Device.CZK120
                    Case 121 : r_CZK = Var_Device.CZK121
                    Case 122 : r_CZK = Var_Device.CZK122
                    Case 123 : r_CZK = Var_Device.CZK123
                    Case 124 : r_CZK = Var_Device.CZK124
                    Case 125 : r_CZK = Var_Device.CZK125
                    Case 126 : r_CZK = Var_Device.CZK126
                    Case 127 : r_CZK = Var_Device.CZK127
                    Case 128 : r_CZK = Var_Device.CZK128
                    Case 129 : r_CZK = Var_Device.CZK129
                    Case 130 : r_CZK = Var_Device.CZK130
                    Case 131 : r_CZK = Var_Device.CZK131
                    Case 132 : r_CZK = Var_Device.CZK132
                    Case 133 : r_CZK = Var_Device.CZK133
                    Case 134 : r_CZK = Var_Device.CZK134
                    Case 135 : r_CZK = Var_Device.CZK135
                    Case 136 : r_CZK = Var_Device.CZK136
                    Case 137 : r_CZK = Var_Device.CZK137
                    Case 138 : r_CZK = Var_Device.CZK138
                    Case 139 : r_CZK = Var_Device.CZK139
                    Case 140 : r_CZK = Var_Device.CZK140
                    Case 141 : r_CZK = Var_Device.CZK141
                    Case 142 : r_CZK = Var_Device.CZK142
                    Case 143 : r_CZK = Var_Device.CZK143
                    Case 144 : r_CZK = Var_Device.CZK144
                    Case 145 : r_CZK = Var_Device.CZK145
                    Case 146 : r_CZK = Var_Device.CZK146
                    Case 147 : r_CZK = Var_Device.CZK147
                    Case 148 : r_CZK = Var_Device.CZK148
                    Case 149 : r_CZK = Var_Device.CZK149
                    Case 150 : r_CZK = Var_Device.CZK150
                    Case 151 : r_CZK = Var_Device.CZK151
                    Case 152 : r_CZK = Var_Device.CZK152
                    Case 153 : r_CZK = Var_Device.CZK153
                    Case 154 : r_CZK = Var_Device.CZK154
                    Case 155 : r_CZK = Var_Device.CZK155
                    ' The Var_Device qualifier names this same module, so Var_Device.CZK156 and a
                    ' bare CZK156 are one field. SetFpControl_CZ writes the same objects through
                    ' the bare names.
                    Case 156 : r_CZK = Var_Device.CZK156
                    Case 157 : r_CZK = Var_Device.CZK157
                    Case 158 : r_CZK = Var_Device.CZK158
                    Case 159 : r_CZK = Var_Device.CZK159
                    Case 160 : r_CZK = Var_Device.CZK160
                    Case 161 : r_CZK = Var_Device.CZK161
                    Case 162 : r_CZK = Var_Device.CZK162
                    Case 163 : r_CZK = Var_Device.CZK163
                    Case 164 : r_CZK = Var_Device.CZK164
                    Case 165 : r_CZK = Var_Device.CZK165
                    Case 166 : r_CZK = Var_Device.CZK166
                    Case 167 : r_CZK = Var_Device.CZK167
                    Case 168 : r_CZK = Var_Device.CZK168
                    Case 169 : r_CZK = Var_Device.CZK169
                    Case 170 : r_CZK = Var_Device.CZK170
                    Case 171 : r_CZK = Var_Device.CZK171
                    Case 172 : r_CZK = Var_Device.CZK172
                    Case 173 : r_CZK = Var_Device.CZK173
                    Case 174 : r_CZK = Var_Device.CZK174
                    Case 175 : r_CZK = Var_Device.CZK175
                    Case 176 : r_CZK = Var_Device.CZK176
                    Case 177 : r_CZK = Var_Device.CZK177
                    Case 178 : r_CZK = Var_Device.CZK178
                    Case 179 : r_CZK = Var_Device.CZK179
                    Case 180 : r_CZK = Var_Device.CZK180
                    Case 181 : r_CZK = Var_Device.CZK181
                    Case 182 : r_CZK = Var_Device.CZK182
                    Case 183 : r_CZK = Var_Device.CZK183
                    Case 184 : r_CZK = Var_Device.CZK184
                    Case 185 : r_CZK = Var_Device.CZK185
                    Case 186 : r_CZK = Var_Device.CZK186
                    Case 187 : r_CZK = Var_Device.CZK187
                    Case 188 : r_CZK = Var_Device.CZK188
                    Case 189 : r_CZK = Var_Device.CZK189
                    Case 190 : r_CZK = Var_Device.CZK190
                    Case 191 : r_CZK = Var_Device.CZK191
                    Case 192 : r_CZK = Var_Device.CZK192
                    Case 193 : r_CZK = Var_Device.CZK193
                    Case 194 : r_CZK = Var_Device.CZK194
                    Case 195 : r_CZK = Var_Device.CZK195
                    Case 196 : r_CZK = Var_Device.CZK196
                    Case 197 : r_CZK = Var_Device.CZK197
                    Case 198 : r_CZK = Var_Device.CZK198
                    Case 199 : r_CZK = Var_Device.CZK199
                    Case 200 : r_CZK = Var_Device.CZK200
                    Case 201 : r_CZK = Var_Device.CZK201
                    Case 202 : r_CZK = Var_Device.CZK202
                    Case 203 : r_CZK = Var_Device.CZK203
                    Case 204 : r_CZK = Var_Device.CZK204
                    Case 205 : r_CZK = Var_Device.CZK205
                    Case 206 : r_CZK = Var_Device.CZK206
                    Case 207 : r_CZK = Var_Device.CZK207
                    Case 208 : r_CZK = Var_Device.CZK208
                    Case 209 : r_CZK = Var_Device.CZK209
                    Case 210 : r_CZK = Var_Device.CZK210
                    Case 211 : r_CZK = Var_Device.CZK211
                    Case 212 : r_CZK = Var_Device.CZK212
                    Case 213 : r_CZK = Var_Device.CZK213
                    Case 214 : r_CZK = Var_Device.CZK214
                    Case 215 : r_CZK = Var_Device.CZK215
                    Case 216 : r_CZK = Var_Device.CZK216
                    Case 217 : r_CZK = Var_Device.CZK217
                    Case 218 : r_CZK = Var_Device.CZK218
                    Case 219 : r_CZK = Var_Device.CZK219
                    Case 220 : r_CZK = Var_Device.CZK220
                    Case 221 : r_CZK = Var_Device.CZK221
                    Case 222 : r_CZK = Var_Device.CZK222
                    Case 223 : r_CZK = Var_Device.CZK223
                    Case 224 : r_CZK = Var_Device.CZK224
                    Case 225 : r_CZK = Var_Device.CZK225
                    Case 226 : r_CZK = Var_Device.CZK226
                    Case 227 : r_CZK = Var_Device.CZK227
                    Case 228 : r_CZK = Var_Device.CZK228
                    Case 229 : r_CZK = Var_Device.CZK229
                    Case 230 : r_CZK = Var_Device.CZK230
                    Case 231 : r_CZK = Var_Device.CZK231
                    Case 232 : r_CZK = Var_Device.CZK232
                    Case 233 : r_CZK = Var_Device.CZK233
                    Case 234 : r_CZK = Var_Device.CZK234
                    Case 235 : r_CZK = Var_Device.CZK235
                    Case 236 : r_CZK = Var_Device.CZK236
                    Case 237 : r_CZK = Var_Device.CZK237
                    Case 238 : r_CZK = Var_Device.CZK238
                    Case 239 : r_CZK = Var_Device.CZK239
                    Case 240 : r_CZK = Var_Device.CZK240
                    Case 241 : r_CZK = Var_Device.CZK241
                    Case 242 : r_CZK = Var_Device.CZK242
                    Case 243 : r_CZK = Var_Device.CZK243
                    Case 244 : r_CZK = Var_Device.CZK244
                    Case 245 : r_CZK = Var_Device.CZK245
                    Case 246 : r_CZK = Var_Device.CZK246
                    Case 247 : r_CZK = Var_Device.CZK247
                    Case 248 : r_CZK = Var_Device.CZK248
                    Case 249 : r_CZK = Var_Device.CZK249
                    Case 250 : r_CZK = Var_Device.CZK250
                    Case 251 : r_CZK = Var_Device.CZK251
                    Case 252 : r_CZK = Var_Device.CZK252
                    Case 253 : r_CZK = Var_Device.CZK253
                    Case 254 : r_CZK = Var_Device.CZK254
                    ' Case 255 is the highest index the condition i < 256 lets through. No index
                    ' can therefore reach the end of this Select without a matching case.
                    Case 255 : r_CZK = Var_Device.CZK255
                End Select
                ' Exit While stops after the first match. Without it the scan would go on, and a
                ' later slot holding the same id would replace the result.
                Exit While
            End If
            ' This line runs only on a mismatch, because a match leaves through Exit While. When i
            ' reaches 256 the loop ends, and the object created at the top is returned.
            i += 1
        End While
        ' For DeviceID 0, the first unused slot matches because unused slots hold 0, so the result
        ' is that slot's field rather than the fresh object. If SetFpControl_CZ stored Nothing in
        ' the matched slot, Nothing is returned here.
        Return r_CZK
    End Function 'GetFpControl_CZ
    '
    Public Function GetFpControl_CB(ByVal DeviceID As Integer) As AxSB100PCLib.AxSB100PC
        ' Same lookup as GetFpControl_CZ, against the CB map and the CSB fields. When the id is
        ' not found, the caller gets this new AxSB100PC wrapper. It is not placed on any form by
        ' this function.
        Dim r_CB As New AxSB100PCLib.AxSB100PC
        ' The CB scan also starts at slot 0, so when a CB id appears twice, the lower slot always
        ' answers.
        Dim i As Integer = 0
        ' The first matching slot wins, and the bound of 256 matches the size of ArrControl_CB.
        While i < 256
            ' Only ArrControl_CB is checked. An id that belongs to a CZ or FK device finds nothing
            ' here, and the caller gets the new wrapper rather than an error.
            If ArrControl_CB(i) = DeviceID Then
                ' Slot index equals the CSB field suffix. For example, the third CB row in
                ' DTConnection is slot 2 and maps to CSB002.
                Select Case i
                    ' Slot 0 holds the first CB row in DTConnection order. When no CB device is
                    ' mapped at all, every slot is 0, so DeviceID 0 matches here and CSB000 is
                    ' returned.
                    Case 0 : r_CB = Var_Device.CSB000
                    Case 1 : r_CB = Var_Device.CSB001
                    Case 2 : r_CB = Var_Device.CSB002
                    Case 3 : r_CB = Var_Device.CSB003
                    Case 4 : r_CB = Var_Device.CSB004
                    Case 5 : r_CB = Var_Device.CSB005
                    Case 6 : r_CB = Var_Device.CSB006
                    Case 7 : r_CB = Var_Device.CSB007
                    Case 8 : r_CB = Var_Device.CSB008
                    ' Single-digit slots carry two leading zeros in the suffix, as CSB009 for slot
                    ' 9.
                    Case 9 : r_CB = Var_Device.CSB009
                    Case 10 : r_CB = Var_Device.CSB010
                    Case 11 : r_CB = Var_Device.CSB011
                    Case 12 : r_CB = Var_Device.CSB012
                    Case 13 : r_CB = Var_Device.CSB013
                    Case 14 : r_CB = Var_Device.CSB014
                    Case 15 : r_CB = Var_Device.CSB015
                    Case 16 : r_CB = Var_Device.CSB016
                    Case 17 : r_CB = Var_Device.CSB017
                    Case 18 : r_CB = Var_Device.CSB018
                    Case 19 : r_CB = Var_Device.CSB019
                    Case 20 : r_CB = Var_Device.CSB020
                    Case 21 : r_CB = Var_Device.CSB021
                    Case 22 : r_CB = Var_Device.CSB022
                    Case 23 : r_CB = Var_Device.CSB023
                    Case 24 : r_CB = Var_Device.CSB024
                    Case 25 : r_CB = Var_Device.CSB025
                    Case 26 : r_CB = Var_Device.CSB026
                    Case 27 : r_CB = Var_Device.CSB027
                    Case 28 : r_CB = Var_Device.CSB028
                    Case 29 : r_CB = Var_Device.CSB029
                    Case 30 : r_CB = Var_Device.CSB030
                    Case 31 : r_CB = Var_Device.CSB031
                    Case 32 : r_CB = Var_Device.CSB032
                    Case 33 : r_CB = Var_Device.CSB033
                    Case 34 : r_CB = Var_Device.CSB034
                    Case 35 : r_CB = Var_Device.CSB035
                    Case 36 : r_CB = Var_Device.CSB036
                    Case 37 : r_CB = Var_Device.CSB037
                    Case 38 : r_CB = Var_Device.CSB038
                    Case 39 : r_CB = Var_Device.CSB039
                    Case 40 : r_CB = Var_Device.CSB040
                    Case 41 : r_CB = Var_Device.CSB041
                    Case 42 : r_CB = Var_Device.CSB042
                    Case 43 : r_CB = Var_Device.CSB043
                    Case 44 : r_CB = Var_Device.CSB044
                    Case 45 : r_CB = Var_Device.CSB045
                    Case 46 : r_CB = Var_Device.CSB046
                    Case 47 : r_CB = Var_Device.CSB047
                    Case 48 : r_CB = Var_Device.CSB048
                    Case 49 : r_CB = Var_Device.CSB049
                    Case 50 : r_CB = Var_Device.CSB050
                    Case 51 : r_CB = Var_Device.CSB051
                    Case 52 : r_CB = Var_Device.CSB052
                    Case 53 : r_CB = Var_Device.CSB053
                    Case 54 : r_CB = Var_Device.CSB054
                    Case 55 : r_CB = Var_Device.CSB055
                    ' As in the CZ lookup, the field itself is returned. Code that receives CSB056
                    ' and changes its properties changes what every later lookup for that device
                    ' returns.
                    Case 56 : r_CB = Var_Device.CSB056
                    Case 57 : r_CB = Var_Device.CSB057
                    Case 58 : r_CB = Var_Device.CSB058
                    Case 59 : r_CB = Var_Device.CSB059
                    Case 60 : r_CB = Var_Device.CSB060
                    Case 61 : r_CB = Var_Device.CSB061
                    Case 62 : r_CB = Var_Device.CSB062
                    Case 63 : r_CB = Var_Device.CSB063
                    Case 64 : r_CB = Var_Device.CSB064
                    Case 65 : r_CB = Var_Device.CSB065
                    Case 66 : r_CB = Var_Device.CSB066
                    Case 67 : r_CB = Var_Device.CSB067
                    Case 68 : r_CB = Var_Device.CSB068
                    Case 69 : r_CB = Var_Device.CSB069
                    Case 70 : r_CB = Var_Device.CSB070
                    Case 71 : r_CB = Var_Device.CSB071
                    Case 72 : r_CB = Var_Device.CSB072
                    Case 73 : r_CB = Var_Device.CSB073
                    Case 74 : r_CB = Var_Device.CSB074
                    Case 75 : r_CB = Var_Device.CSB075
                    Case 76 : r_CB = Var_Device.CSB076
                    Case 77 : r_CB = Var_Device.CSB077
                    Case 78 : r_CB = Var_Device.CSB078
                    Case 79 : r_CB = Var_Device.CSB079
                    Case 80 : r_CB = Var_Device.CSB080
                    Case 81 : r_CB = Var_Device.CSB081
                    Case 82 : r_CB = Var_Device.CSB082
                    Case 83 : r_CB = Var_Device.CSB083
                    Case 84 : r_CB = Var_Device.CSB084
                    Case 85 : r_CB = Var_Device.CSB085
                    Case 86 : r_CB = Var_Device.CSB086
                    Case 87 : r_CB = Var_Device.CSB087
                    Case 88 : r_CB = Var_Device.CSB088
                    Case 89 : r_CB = Var_Device.CSB089
                    Case 90 : r_CB = Var_Device.CSB090
                    Case 91 : r_CB = Var_Device.CSB091
                    Case 92 : r_CB = Var_Device.CSB092
                    Case 93 : r_CB = Var_Device.CSB093
                    Case 94 : r_CB = Var_Device.CSB094
                    Case 95 : r_CB = Var_Device.CSB095
                    Case 96 : r_CB = Var_Device.CSB096
                    Case 97 : r_CB = Var_Device.CSB097
                    Case 98 : r_CB = Var_Device.CSB098
                    Case 99 : r_CB = Var_Device.CSB099
                    ' Slot 100 needs at least 101 CB rows in DTConnection, because slots are
                    ' filled one per CB row starting at 0.
                    Case 100 : r_CB = Var_Device.CSB100
                    Case 101 : r_CB = Var_Device.CSB101
                    Case 102 : r_CB = Var_Device.CSB102
                    Case 103 : r_CB = Var_Device.CSB103
                    Case 104 : r_CB = Var_Device.CSB104
                    Case 105 : r_CB = Var_Device.CSB105
                    Case 106 : r_CB = Var_Device.CSB106
                    Case 107 : r_CB = Var_Device.CSB107
                    Case 108 : r_CB = Var_Device.CSB108
                    Case 109 : r_CB = Var_Device.CSB109
                    Case 110 : r_CB = Var_Device.CSB110
                    Case 111 : r_CB = Var_Device.CSB111
                    Case 112 : r_CB = Var_Device.CSB112
                    Case 113 : r_CB = Var_Device.CSB113
                    Case 114 : r_CB = Var_Device.CSB114
                    Case 115 : r_CB = Var_Device.CSB115
                    Case 116 : r_CB = Var_Device.CSB116
                    Case 117 : r_CB = Var_Device.CSB117
                    Case 118 : r_CB = Var_Device.CSB118
                    Case 119 : r_CB = Var_Device.CSB119
                    Case 120 : r_CB = Var_Device.CSB120
                    Case 121 : r_CB = Var_Device.CSB121
                    Case 122 : r_CB = Var_Device.CSB122
                    Case 123 : r_CB = Var_Device.CSB123
                    Case 124 : r_CB = Var_Device.CSB124
                    Case 125 : r_CB = Var_Device.CSB125
                    Case 126 : r_CB = Var_Device.CSB126
                    Case 127 : r_CB = Var_Device.CSB127
                    Case 128 : r_CB = Var_Device.CSB128
                    Case 129 : r_CB = Var_Device.CSB129
                    Case 130 : r_CB = Var_Device.CSB130
                    Case 131 : r_CB = Var_Device.CSB131
                    Case 132 : r_CB = Var_Device.CSB132
                    Case 133 : r_CB = Var_Device.CSB133
                    Case 134 : r_CB = Var_Device.CSB134
                    Case 135 : r_CB = Var_Device.CSB135
                    Case 136 : r_CB = Var_Device.CSB136
                    Case 137 : r_CB = Var_Device.CSB137
                    Case 138 : r_CB = Var_Device.CSB138
                    Case 139 : r_CB = Var_Device.CSB139
                    Case 140 : r_CB = Var_Device.CSB140
                    Case 141 : r_CB = Var_Device.CSB141
                    Case 142 : r_CB = Var_Device.CSB142
                    Case 143 : r_CB = Var_Device.CSB143
                    Case 144 : r_CB = Var_Device.CSB144
                    Case 145 : r_CB = Var_Device.CSB145
                    Case 146 : r_CB = Var_Device.CSB146
                    Case 147 : r_CB = Var_Device.CSB147
                    Case 148 : r_CB = Var_Device.CSB148
                    Case 149 : r_CB = Var_Device.CSB149
                    Case 150 : r_CB = Var_Device.CSB150
                    Case 151 : r_CB = Var_Device.CSB151
                    Case 152 : r_CB = Var_Device.CSB152
                    Case 153 : r_CB = Var_Device.CSB153
                    Case 154 : r_CB = Var_Device.CSB154
                    Case 155 : r_CB = Var_Device.CSB155
                    Case 156 : r_CB = Var_Device.CSB156
                    Case 157 : r_CB = Var_Device.CSB157
                    Case 158 : r_CB = Var_Device.CSB158
                    Case 159 : r_CB = Var_Device.CSB159
                    Case 160 : r_CB = Var_Device.CSB160
                    Case 161 : r_CB = Var_Device.CSB161
                    Case 162 : r_CB = Var_Device.CSB162
                    Case 163 : r_CB = Var_Device.CSB163
                    Case 164 : r_CB = Var_Device.CSB164
                    Case 165 : r_CB = Var_Device.CSB165
                    Case 166 : r_CB = Var_Device.CSB166
                    Case 167 : r_CB = Var_Device.CSB167
                    Case 168 : r_CB = Var_Device.CSB168
                    Case 169 : r_CB = Var_Device.CSB169
                    Case 170 : r_CB = Var_Device.CSB170
                    Case 171 : r_CB = Var_Device.CSB171
                    Case 172 : r_CB = Var_Device.CSB172
                    Case 173 : r_CB = Var_Device.CSB173
                    Case 174 : r_CB = Var_Device.CSB174
                    Case 175 : r_CB = Var_Device.CSB175
                    ' A device found at this case was compared against the 176 lower slots first,
                    ' each read from ArrControl_CB.
                    Case 176 : r_CB = Var_Device.CSB176
                    Case 177 : r_CB = Var_Device.CSB177
                    Case 178 : r_CB = Var_Device.CSB178
                    Case 179 : r_CB = Var_Device.CSB179
                    Case 180 : r_CB = Var_Device.CSB180
                    Case 181 : r_CB = Var_Device.CSB181
                    Case 182 : r_CB = Var_Device.CSB182
                    Case 183 : r_CB = Var_Device.CSB183
                    Case 184 : r_CB = Var_Device.CSB184
                    Case 185 : r_CB = Var_Device.CSB185
                    Case 186 : r_CB = Var_Device.CSB186
                    Case 187 : r_CB = Var_Device.CSB187
                    Case 188 : r_CB = Var_Device.CSB188
                    Case 189 : r_CB = Var_Device.CSB189
                    Case 190 : r_CB = Var_Device.CSB190
                    Case 191 : r_CB = Var_Device.CSB191
                    Case 192 : r_CB = Var_Device.CSB192
                    Case 193 : r_CB = Var_Device.CSB193
                    Case 194 : r_CB = Var_Device.CSB194
                    Case 195 : r_CB = Var_Device.CSB195
                    Case 196 : r_CB = Var_Device.CSB196
                    Case 197 : r_CB = Var_Device.CSB197
                    Case 198 : r_CB = Var_Device.CSB198
                    Case 199 : r_CB = Var_Device.CSB199
                    Case 200 : r_CB = Var_Device.CSB200
                    Case 201 : r_CB = Var_Device.CSB201
                    Case 202 : r_CB = Var_Device.CSB202
                    Case 203 : r_CB = Var_Device.CSB203
                    Case 204 : r_CB = Var_Device.CSB204
                    Case 205 : r_CB = Var_Device.CSB205
                    Case 206 : r_CB = Var_Device.CSB206
                    Case 207 : r_CB = Var_Device.CSB207
                    Case 208 : r_CB = Var_Device.CSB208
                    Case 209 : r_CB = Var_Device.CSB209
                    Case 210 : r_CB = Var_Device.CSB210
                    Case 211 : r_CB = Var_Device.CSB211
                    Case 212 : r_CB = Var_Device.CSB212
                    Case 213 : r_CB = Var_Device.CSB213
                    Case 214 : r_CB = Var_Device.CSB214
                    Case 215 : r_CB = Var_Device.CSB215
                    Case 216 : r_CB = Var_Device.CSB216
                    Case 217 : r_CB = Var_Device.CSB217
                    Case 218 : r_CB = Var_Device.CSB218
                    Case 219 : r_CB = Var_Device.CSB219
                    Case 220 : r_CB = Var_Device.CSB220
                    Case 221 : r_CB = Var_Device.CSB221
                    Case 222 : r_CB = Var_Device.CSB222
                    Case 223 : r_CB = Var_Device.CSB223
                    Case 224 : r_CB = Var_Device.CSB224
                    Case 225 : r_CB = Var_Device.CSB225
                    Case 226 : r_CB = Var_Device.CSB226
                    Case 227 : r_CB = Var_Device.CSB227
                    Case 228 : r_CB = Var_Device.CSB228
                    Case 229 : r_CB = Var_Device.CSB229
                    Case 230 : r_CB = Var_Device.CSB230
                    Case 231 : r_CB = Var_Device.CSB231
                    Case 232 : r_CB = Var_Device.CSB232
                    Case 233 : r_CB = Var_Device.CSB233
                    Case 234 : r_CB = Var_Device.CSB234
                    Case 235 : r_CB = Var_Device.CSB235
                    Case 236 : r_CB = Var_Device.CSB236
                    Case 237 : r_CB = Var_Device.CSB237
                    Case 238 : r_CB = Var_Device.CSB238
                    Case 239 : r_CB = Var_Device.CSB239
                    Case 240 : r_CB = Var_Device.CSB240
                    Case 241 : r_CB = Var_Device.CSB241
                    Case 242 : r_CB = Var_Device.CSB242
                    Case 243 : r_CB = Var_Device.CSB243
                    Case 244 : r_CB = Var_Device.CSB244
                    Case 245 : r_CB = Var_Device.CSB245
                    Case 246 : r_CB = Var_Device.CSB246
                    Case 247 : r_CB = Var_Device.CSB247
                    Case 248 : r_CB = Var_Device.CSB248
                    Case 249 : r_CB = Var_Device.CSB249
                    Case 250 : r_CB = Var_Device.CSB250
                    Case 251 : r_CB = Var_Device.CSB251
                    Case 252 : r_CB = Var_Device.CSB252
                    Case 253 : r_CB = Var_Device.CSB253
                    Case 254 : r_CB = Var_Device.CSB254
                    ' This is the highest index the loop can yield, so every value of i that
                    ' reaches this Select has a case.
                    Case 255 : r_CB = Var_Device.CSB255
                End Select
                ' Stops after the first match, so a duplicate id in a higher slot never replaces
                ' the result.
                Exit While
            End If
            ' Advances only after a mismatch. Reaching 256 means DeviceID was in no CB slot, and
            ' the wrapper created at the top is returned.
            i += 1
        End While
        ' Holds either the matched field, which may be Nothing if a Set stored Nothing, or the
        ' wrapper created at the top when no slot held DeviceID.
        Return r_CB
    End Function 'GetFpControl_CB

    ''' <summary>
    ''' Same lookup as GetFpControl_CZ, against the FK map and the CFK fields. When the id is not
    ''' found, the caller gets a new AxFKAttend wrapper that is not attached to any form here.
    ''' </summary>
    Public Function GetFpControl_FK(ByVal DeviceID As Integer) As AxFKAttendLib.AxFKAttend
        ' r_FK ends up holding either a CFKnnn field or a newly created AxFKAttend, depending on
        ' whether any FK slot matches.
        Dim r_FK As New AxFKAttendLib.AxFKAttend
        ' The object assigned on this line is what the caller receives when no FK slot matches
        ' DeviceID.
        r_FK = New AxFKAttendLib.AxFKAttend
        ' The FK scan starts at slot 0, so duplicate ids resolve to the lowest slot.
        Dim i As Integer = 0
        ' The first matching slot wins, and the bound of 256 matches the size of ArrControl_FK.
        While i < 256
            ' Only the FK map is tested. CZ and CB ids are never seen here, even when they equal
            ' an FK id.
            If ArrControl_FK(i) = DeviceID Then
                ' Slot index equals the CFK field suffix, so slot 12 maps to CFK012.
                Select Case i
                    ' Slot 0 is the first FK row in DTConnection order.
                    Case 0 : r_FK = Var_Device.CFK000
                    Case 1 : r_FK = Var_Device.CFK001
                    Case 2 : r_FK = Var_Device.CFK002
                    Case 3 : r_FK = Var_Device.CFK003
                    Case 4 : r_FK = Var_Device.CFK004
                    Case 5 : r_FK = Var_Device.CFK005
                    Case 6 : r_FK = Var_Device.CFK006
                    Case 7 : r_FK = Var_Device.CFK007
                    Case 8 : r_FK = Var_Device.CFK008
                    Case 9 : r_FK = Var_Device.CFK009
                    ' Slot 10 maps to CFK010, because the suffix is always three digits.
                    Case 10 : r_FK = Var_Device.CFK010
                    Case 11 : r_FK = Var_Device.CFK011
                    Case 12 : r_FK = Var_Device.CFK012
                    Case 13 : r_FK = Var_Device.CFK013
                    Case 14 : r_FK = Var_Device.CFK014
                    Case 15 : r_FK = Var_Device.CFK015
                    Case 16 : r_FK = Var_Device.CFK016
                    Case 17 : r_FK = Var_Device.CFK017
                    Case 18 : r_FK = Var_Device.CFK018
                    Case 19 : r_FK = Var_Device.CFK019
                    Case 20 : r_FK = Var_Device.CFK020
                    Case 21 : r_FK = Var_Device.CFK021
                    Case 22 : r_FK = Var_Device.CFK022
                    Case 23 : r_FK = Var_Device.CFK023
                    Case 24 : r_FK = Var_Device.CFK024
                    Case 25 : r_FK = Var_Device.CFK025
                    Case 26 : r_FK = Var_Device.CFK026
                    Case 27 : r_FK = Var_Device.CFK027
                    Case 28 : r_FK = Var_Device.CFK028
                    Case 29 : r_FK = Var_Device.CFK029
                    Case 30 : r_FK = Var_Device.CFK030
                    Case 31 : r_FK = Var_Device.CFK031
                    Case 32 : r_FK = Var_Device.CFK032
                    Case 33 : r_FK = Var_Device.CFK033
                    Case 34 : r_FK = Var_Device.CFK034
                    Case 35 : r_FK = Var_Device.CFK035
                    Case 36 : r_FK = Var_Device.CFK036
                    Case 37 : r_FK = Var_Device.CFK037
                    Case 38 : r_FK = Var_Device.CFK038
                    Case 39 : r_FK = Var_Device.CFK039
                    Case 40 : r_FK = Var_Device.CFK040
                    Case 41 : r_FK = Var_Device.CFK041
                    Case 42 : r_FK = Var_Device.CFK042
                    Case 43 : r_FK = Var_Device.CFK043
                    Case 44 : r_FK = Var_Device.CFK044
                    Case 45 : r_FK = Var_Device.CFK045
                    Case 46 : r_FK = Var_Device.CFK046
                    Case 47 : r_FK = Var_Device.CFK047
                    Case 48 : r_FK = Var_Device.CFK048
                    Case 49 : r_FK = Var_Device.CFK049
                    ' This case is reached only after slots 0 to 49 failed to match, which is 50
                    ' comparisons before it.
                    Case 50 : r_FK = Var_Device.CFK050
                    Case 51 : r_FK = Var_Device.CFK051
                    Case 52 : r_FK = Var_Device.CFK052
                    Case 53 : r_FK = Var_Device.CFK053
                    Case 54 : r_FK = Var_Device.CFK054
                    Case 55 : r_FK = Var_Device.CFK055
                    Case 56 : r_FK = Var_Device.CFK056
                    Case 57 : r_FK = Var_Device.CFK057
                    Case 58 : r_FK = Var_Device.CFK058
                    Case 59 : r_FK = Var_Device.CFK059
                    Case 60 : r_FK = Var_Device.CFK060
                    Case 61 : r_FK = Var_Device.CFK061
                    Case 62 : r_FK = Var_Device.CFK062
                    Case 63 : r_FK = Var_Device.CFK063
                    Case 64 : r_FK = Var_Device.CFK064
                    Case 65 : r_FK = Var_Device.CFK065
                    Case 66 : r_FK = Var_Device.CFK066
                    Case 67 : r_FK = Var_Device.CFK067
                    Case 68 : r_FK = Var_Device.CFK068
                    Case 69 : r_FK = Var_Device.CFK069
                    Case 70 : r_FK = Var_Device.CFK070
                    Case 71 : r_FK = Var_Device.CFK071
                    Case 72 : r_FK = Var_Device.CFK072
                    Case 73 : r_FK = Var_Device.CFK073
                    Case 74 : r_FK = Var_Device.CFK074
                    Case 75 : r_FK = Var_Device.CFK075
                    Case 76 : r_FK = Var_Device.CFK076
                    Case 77 : r_FK = Var_Device.CFK077
                    Case 78 : r_FK = Var_Device.CFK078
                    Case 79 : r_FK = Var_Device.CFK079
                    Case 80 : r_FK = Var_Device.CFK080
                    Case 81 : r_FK = Var_Device.CFK081
                    Case 82 : r_FK = Var_Device.CFK082
                    Case 83 : r_FK = Var_Device.CFK083
                    Case 84 : r_FK = Var_Device.CFK084
                    Case 85 : r_FK = Var_Device.CFK085
                    Case 86 : r_FK = Var_Device.CFK086
                    Case 87 : r_FK = Var_Device.CFK087
                    Case 88 : r_FK = Var_Device.CFK088
                    Case 89 : r_FK = Var_Device.CFK089
                    Case 90 : r_FK = Var_Device.CFK090
                    Case 91 : r_FK = Var_Device.CFK091
                    Case 92 : r_FK = Var_Device.CFK092
                    Case 93 : r_FK = Var_Device.CFK093
                    Case 94 : r_FK = Var_Device.CFK094
                    Case 95 : r_FK = Var_Device.CFK095
                    Case 96 : r_FK = Var_Device.CFK096
                    Case 97 : r_FK = Var_Device.CFK097
                    Case 98 : r_FK = Var_Device.CFK098
                    Case 99 : r_FK = Var_Device.CFK099
                    ' Any case from here on needs more than 100 mapped FK rows, unless DeviceID is
                    ' 0 and every lower slot holds a nonzero id.
                    Case 100 : r_FK = Var_Device.CFK100
                    Case 101 : r_FK = Var_Device.CFK101
                    Case 102 : r_FK = Var_Device.CFK102
                    Case 103 : r_FK = Var_Device.CFK103
                    Case 104 : r_FK = Var_Device.CFK104
                    Case 105 : r_FK = Var_Device.CFK105
                    Case 106 : r_FK = Var_Device.CFK106
                    Case 107 : r_FK = Var_Device.CFK107
                    Case 108 : r_FK = Var_Device.CFK108
                    Case 109 : r_FK = Var_Device.CFK109
                    Case 110 : r_FK = Var_Device.CFK110
                    Case 111 : r_FK = Var_Device.CFK111
                    Case 112 : r_FK = Var_Device.CFK112
                    Case 113 : r_FK = Var_Device.CFK113
                    Case 114 : r_FK = Var_Device.CFK114
                    Case 115 : r_FK = Var_Device.CFK115
                    Case 116 : r_FK = Var_Device.CFK116
                    Case 117 : r_FK = Var_Device.CFK117
                    Case 118 : r_FK = Var_Device.CFK118
                    Case 119 : r_FK = Var_Device.CFK119
                    Case 120 : r_FK = Var_Device.CFK120
                    Case 121 : r_FK = Var_Device.CFK121
                    Case 122 : r_FK = Var_Device.CFK122
                    Case 123 : r_FK = Var_Device.CFK123
                    Case 124 : r_FK = Var_Device.CFK124
                    Case 125 : r_FK = Var_Device.CFK125
                    Case 126 : r_FK = Var_Device.CFK126
                    Case 127 : r_FK = Var_Device.CFK127
                    Case 128 : r_FK = Var_Device.CFK128
                    Case 129 : r_FK = Var_Device.CFK129
                    Case 130 : r_FK = Var_Device.CFK130
                    Case 131 : r_FK = Var_Device.CFK131
                    Case 132 : r_FK = Var_Device.CFK132
                    Case 133 : r_FK = Var_Device.CFK133
                    Case 134 : r_FK = Var_Device.CFK134
                    Case 135 : r_FK = Var_Device.CFK135
                    Case 136 : r_FK = Var_Device.CFK136
                    Case 137 : r_FK = Var_Device.CFK137
                    Case 138 : r_FK = Var_Device.CFK138
                    Case 139 : r_FK = Var_Device.CFK139
                    Case 140 : r_FK = Var_Device.CFK140
                    Case 141 : r_FK = Var_Device.CFK141
                    Case 142 : r_FK = Var_Device.CFK142
                    Case 143 : r_FK = Var_Device.CFK143
                    Case 144 : r_FK = Var_Device.CFK144
                    Case 145 : r_FK = Var_Device.CFK145
                    Case 146 : r_FK = Var_Device.CFK146
                    Case 147 : r_FK = Var_Device.CFK147
                    Case 148 : r_FK = Var_Device.CFK148
                    Case 149 : r_FK = Var_Device.CFK149
                    Case 150 : r_FK = Var_Device.CFK150
                    Case 151 : r_FK = Var_Device.CFK151
                    Case 152 : r_FK = Var_Device.CFK152
                    Case 153 : r_FK = Var_Device.CFK153
                    Case 154 : r_FK = Var_Device.CFK154
                    Case 155 : r_FK = Var_Device.CFK155
                    Case 156 : r_FK = Var_Device.CFK156
                    Case 157 : r_FK = Var_Device.CFK157
                    Case 158 : r_FK = Var_Device.CFK158
                    Case 159 : r_FK = Var_Device.CFK159
                    Case 160 : r_FK = Var_Device.CFK160
                    Case 161 : r_FK = Var_Device.CFK161
                    Case 162 : r_FK = Var_Device.CFK162
                    Case 163 : r_FK = Var_Device.CFK163
                    Case 164 : r_FK = Var_Device.CFK164
                    Case 165 : r_FK = Var_Device.CFK165
                    Case 166 : r_FK = Var_Device.CFK166
                    Case 167 : r_FK = Var_Device.CFK167
                    Case 168 : r_FK = Var_Device.CFK168
                    Case 169 : r_FK = Var_Device.CFK169
                    Case 170 : r_FK = Var_Device.CFK170
                    Case 171 : r_FK = Var_Device.CFK171
                    Case 172 : r_FK = Var_Device.CFK172
                    Case 173 : r_FK = Var_Device.CFK173
                    Case 174 : r_FK = Var_Device.CFK174
                    ' The returned CFK175 is the same object that every other caller gets for this
                    ' device, so changes made through it are seen by all of them.
                    Case 175 : r_FK = Var_Device.CFK175
                    Case 176 : r_FK = Var_Device.CFK176
                    Case 177 : r_FK = Var_Device.CFK177
                    Case 178 : r_FK = Var_Device.CFK178
                    Case 179 : r_FK = Var_Device.CFK179
                    Case 180 : r_FK = Var_Device.CFK180
                    Case 181 : r_FK = Var_Device.CFK181
                    Case 182 : r_FK = Var_Device.CFK182
                    Case 183 : r_FK = Var_Device.CFK183
                    Case 184 : r_FK = Var_Device.CFK184
                    Case 185 : r_FK = Var_Device.CFK185
                    Case 186 : r_FK = Var_Device.CFK186
                    Case 187 : r_FK = Var_Device.CFK187
                    Case 188 : r_FK = Var_Device.CFK188
                    Case 189 : r_FK = Var_Device.CFK189
                    Case 190 : r_FK = Var_Device.CFK190
                    Case 191 : r_FK = Var_Device.CFK191
                    Case 192 : r_FK = Var_Device.CFK192
                    Case 193 : r_FK = Var_Device.CFK193
                    Case 194 : r_FK = Var_Device.CFK194
                    Case 195 : r_FK = Var_Device.CFK195
                    Case 196 : r_FK = Var_Device.CFK196
                    Case 197 : r_FK = Var_Device.CFK197
                    Case 198 : r_FK = Var_Device.CFK198
                    Case 199 : r_FK = Var_Device.CFK199
                    Case 200 : r_FK = Var_Device.CFK200
                    Case 201 : r_FK = Var_Device.CFK201
                    Case 202 : r_FK = Var_Device.CFK202
                    Case 203 : r_FK = Var_Device.CFK203
                    Case 204 : r_FK = Var_Device.CFK204
                    Case 205 : r_FK = Var_Device.CFK205
                    Case 206 : r_FK = Var_Device.CFK206
                    Case 207 : r_FK = Var_Device.CFK207
                    Case 208 : r_FK = Var_Device.CFK208
                    Case 209 : r_FK = Var_Device.CFK209
                    Case 210 : r_FK = Var_Device.CFK210
                    Case 211 : r_FK = Var_Device.CFK211
                    Case 212 : r_FK = Var_Device.CFK212
                    Case 213 : r_FK = Var_Device.CFK213
                    Case 214 : r_FK = Var_Device.CFK214
                    Case 215 : r_FK = Var_Device.CFK215
                    Case 216 : r_FK = Var_Device.CFK216
                    Case 217 : r_FK = Var_Device.CFK217
                    Case 218 : r_FK = Var_Device.CFK218
                    Case 219 : r_FK = Var_Device.CFK219
                    Case 220 : r_FK = Var_Device.CFK220
                    Case 221 : r_FK = Var_Device.CFK221
                    Case 222 : r_FK = Var_Device.CFK222
                    Case 223 : r_FK = Var_Device.CFK223
                    Case 224 : r_FK = Var_Device.CFK224
                    Case 225 : r_FK = Var_Device.CFK225
                    Case 226 : r_FK = Var_Device.CFK226
                    Case 227 : r_FK = Var_Device.CFK227
                    Case 228 : r_FK = Var_Device.CFK228
                    Case 229 : r_FK = Var_Device.CFK229
                    Case 230 : r_FK = Var_Device.CFK230
                    Case 231 : r_FK = Var_Device.CFK231
                    Case 232 : r_FK = Var_Device.CFK232
                    Case 233 : r_FK = Var_Device.CFK233
                    Case 234 : r_FK = Var_Device.CFK234
                    Case 235 : r_FK = Var_Device.CFK235
                    Case 236 : r_FK = Var_Device.CFK236
                    Case 237 : r_FK = Var_Device.CFK237
                    Case 238 : r_FK = Var_Device.CFK238
                    Case 239 : r_FK = Var_Device.CFK239
                    Case 240 : r_FK = Var_Device.CFK240
                    Case 241 : r_FK = Var_Device.CFK241
                    Case 242 : r_FK = Var_Device.CFK242
                    Case 243 : r_FK = Var_Device.CFK243
                    Case 244 : r_FK = Var_Device.CFK244
                    Case 245 : r_FK = Var_Device.CFK245
                    Case 246 : r_FK = Var_Device.CFK246
                    Case 247 : r_FK = Var_Device.CFK247
                    Case 248 : r_FK = Var_Device.CFK248
                    Case 249 : r_FK = Var_Device.CFK249
                    Case 250 : r_FK = Var_Device.CFK250
                    Case 251 : r_FK = Var_Device.CFK251
                    Case 252 : r_FK = Var_Device.CFK252
                    Case 253 : r_FK = Var_Device.CFK253
                    Case 254 : r_FK = Var_Device.CFK254
                    ' This is the last case and matches the highest value the i < 256 test allows.
                    Case 255 : r_FK = Var_Device.CFK255
                End Select
                ' Stops after the first match, for the same reason as in the CZ lookup.
                Exit While
            End If
            ' Skipped on a match. After 256 mismatches the loop ends, and r_FK still holds the
            ' newly created wrapper.
            i += 1
        End While
        ' For DeviceID 0, the first empty FK slot matches and its field is returned.
        Return r_FK
    End Function 'GetFpControl_FK
    '
    Public Sub SetFpControl_CZ(ByVal DeviceID As Integer, ByVal NewCZ As zkemkeeper.CZKEM)
        ' Replaces the control held in DeviceID's CZ slot. When DeviceID is in no slot, nothing is
        ' stored and no error is raised, so callers cannot tell from this call whether the store
        ' happened. ArrControl_CZ is not changed, so the device keeps its slot number.
        Dim i As Integer = 0
        ' The bound of 256 covers indices 0 to 255 of ArrControl_CZ. The scan runs lowest slot
        ' first, as in GetFpControl_CZ, so a Set and a later Get for one id always reach the same
        ' field.
        While i < 256
            ' Only the first slot holding DeviceID is updated. A duplicate in a higher slot keeps
            ' its old control.
            If ArrControl_CZ(i) = DeviceID Then
                ' The slot index picks the field to overwrite. For example, with id 42 in slot 1,
                ' SetFpControl_CZ(42, obj) writes CZK001, and GetFpControl_CZ(42) then returns
                ' obj.
                Select Case i
                    ' Storing Nothing empties the slot. GetFpControl_CZ then returns Nothing for
                    ' this device instead of a fresh object.
                    Case 0 : CZK000 = NewCZ
                    ' After this store, the object the caller passed becomes the shared control
                    ' for the slot. The caller and every later lookup hold the same reference.
                    Case 1 : CZK001 = NewCZ
                    Case 2 : CZK002 = NewCZ
                    Case 3 : CZK003 = NewCZ
                    Case 4 : CZK004 = NewCZ
                    Case 5 : CZK005 = NewCZ
                    Case 6 : CZK006 = NewCZ
                    Case 7 : CZK007 = NewCZ
                    Case 8 : CZK008 = NewCZ
                    Case 9 : CZK009 = NewCZ
                    Case 10 : CZK010 = NewCZ
                    Case 11 : CZK011 = NewCZ
                    Case 12 : CZK012 = NewCZ
                    Case 13 : CZK013 = NewCZ
                    Case 14 : CZK014 = NewCZ
                    Case 15 : CZK015 = NewCZ
                    Case 16 : CZK016 = NewCZ
                    ' Assigning the field does not touch ArrControl_CZ, so the device stays in
                    ' slot 17 and keeps using CZK017.
                    Case 17 : CZK017 = NewCZ
                    Case 18 : CZK018 = NewCZ
                    Case 19 : CZK019 = NewCZ
                    Case 20 : CZK020 = NewCZ
                    Case 21 : CZK021 = NewCZ
                    Case 22 : CZK022 = NewCZ
                    Case 23 : CZK023 = NewCZ
                    Case 24 : CZK024 = NewCZ
                    Case 25 : CZK025 = NewCZ
                    Case 26 : CZK026 = NewCZ
                    Case 27 : CZK027 = NewCZ
                    Case 28 : CZK028 = NewCZ
                    Case 29 : CZK029 = NewCZ
                    Case 30 : CZK030 = NewCZ
                    Case 31 : CZK031 = NewCZ
                    Case 32 : CZK032 = NewCZ
                    Case 33 : CZK033 = NewCZ
                    Case 34 : CZK034 = NewCZ
                    Case 35 : CZK035 = NewCZ
                    Case 36 : CZK036 = NewCZ
                    Case 37 : CZK037 = NewCZ
                    Case 38 : CZK038 = NewCZ
                    Case 39 : CZK039 = NewCZ
                    Case 40 : CZK040 = NewCZ
                    Case 41 : CZK041 = NewCZ
                    Case 42 : CZK042 = NewCZ
                    Case 43 : CZK043 = NewCZ
                    Case 44 : CZK044 = NewCZ
                    Case 45 : CZK045 = NewCZ
                    Case 46 : CZK046 = NewCZ
                    Case 47 : CZK047 = NewCZ
                    Case 48 : CZK048 = NewCZ
                    Case 49 : CZK049 = NewCZ
                    Case 50 : CZK050 = NewCZ
                    Case 51 : CZK051 = NewCZ
                    Case 52 : CZK052 = NewCZ
                    Case 53 : CZK053 = NewCZ
                    Case 54 : CZK054 = NewCZ
                    Case 55 : CZK055 = NewCZ
                    Case 56 : CZK056 = NewCZ
                    Case 57 : CZK057 = NewCZ
                    Case 58 : CZK058 = NewCZ
                    Case 59 : CZK059 = NewCZ
                    Case 60 : CZK060 = NewCZ
                    Case 61 : CZK061 = NewCZ
                    Case 62 : CZK062 = NewCZ
                    Case 63 : CZK063 = NewCZ
                    Case 64 : CZK064 = NewCZ
                    Case 65 : CZK065 = NewCZ
                    Case 66 : CZK066 = NewCZ
                    ' The object held before is no longer reachable through this field. This code
                    ' does not dispose or disconnect it, and references already handed out still
                    ' point to it.
                    Case 67 : CZK067 = NewCZ
                    Case 68 : CZK068 = NewCZ
                    Case 69 : CZK069 = NewCZ
                    Case 70 : CZK070 = NewCZ
                    Case 71 : CZK071 = NewCZ
                    Case 72 : CZK072 = NewCZ
                    Case 73 : CZK073 = NewCZ
                    Case 74 : CZK074 = NewCZ
                    Case 75 : CZK075 = NewCZ
                    Case 76 : CZK076 = NewCZ
                    Case 77 : CZK077 = NewCZ
                    Case 78 : CZK078 = NewCZ
                    Case 79 : CZK079 = NewCZ
                    Case 80 : CZK080 = NewCZ
                    Case 81 : CZK081 = NewCZ
                    Case 82 : CZK082 = NewCZ
                    Case 83 : CZK083 = NewCZ
                    Case 84 : CZK084 = NewCZ
                    Case 85 : CZK085 = NewCZ
                    Case 86 : CZK086 = NewCZ
                    Case 87 : CZK087 = NewCZ
                    Case 88 : CZK088 = NewCZ
                    Case 89 : CZK089 = NewCZ
                    Case 90 : CZK090 = NewCZ
                    Case 91 : CZK091 = NewCZ
                    Case 92 : CZK092 = NewCZ
                    Case 93 : CZK093 = NewCZ
                    Case 94 : CZK094 = NewCZ
                    Case 95 : CZK095 = NewCZ
                    Case 96 : CZK096 = NewCZ
                    Case 97 : CZK097 = NewCZ
                    Case 98 : CZK098 = NewCZ
                    Case 99 : CZK099 = NewCZ
                    ' The bare name CZK100 resolves to the module field, the same one
                    ' GetFpControl_CZ reads as Var_Device.CZK100.
                    Case 100 : CZK100 = NewCZ
                    Case 101 : CZK101 = NewCZ
                    Case 102 : CZK102 = NewCZ
                    Case 103 : CZK103 = NewCZ
                    Case 104 : CZK104 = NewCZ
                    Case 105 : CZK105 = NewCZ
                    Case 106 : CZK106 = NewCZ
                    Case 107 : CZK107 = NewCZ
                    Case 108 : CZK108 = NewCZ
                    Case 109 : CZK109 = NewCZ
                    Case 110 : CZK110 = NewCZ
                    Case 111 : CZK111 = NewCZ
                    Case 112 : CZK112 = NewCZ
                    Case 113 : CZK113 = NewCZ
                    Case 114 : CZK114 = NewCZ
                    Case 115 : CZK115 = NewCZ
                    Case 116 : CZK116 = NewCZ
                    Case 117 : CZK117 = NewCZ
                    Case 118 : CZK118 = NewCZ
                    Case 119 : CZK119 = NewCZ
                    Case 120 : CZK120 = NewCZ
                    Case 121 : CZK121 = NewCZ
                    Case 122 : CZK122 = NewCZ
                    Case 123 : CZK123 = NewCZ
                    Case 124 : CZK124 = NewCZ
                    Case 125 : CZK125 = NewCZ
                    Case 126 : CZK126 = NewCZ
                    Case 127 : CZK127 = NewCZ
                    Case 128 : CZK128 = NewCZ
                    Case 129 : CZK129 = NewCZ
                    Case 130 : CZK130 = NewCZ
                    Case 131 : CZK131 = NewCZ
                    Case 132 : CZK132 = NewCZ
                    Case 133 : CZK133 = NewCZ
                    Case 134 : CZK134 = NewCZ
                    Case 135 : CZK135 = NewCZ
                    Case 136 : CZK136 = NewCZ
                    Case 137 : CZK137 = NewCZ
                    Case 138 : CZK138 = NewCZ
                    Case 139 : CZK139 = NewCZ
                    Case 140 : CZK140 = NewCZ
                    Case 141 : CZK141 = NewCZ
                    Case 142 : CZK142 = NewCZ
                    Case 143 : CZK143 = NewCZ
                    Case 144 : CZK144 = NewCZ
                    Case 145 : CZK145 = NewCZ
                    Case 146 : CZK146 = NewCZ
                    Case 147 : CZK147 = NewCZ
                    Case 148 : CZK148 = NewCZ
                    Case 149 : CZK149 = NewCZ
                    Case 150 : CZK150 = NewCZ
                    Case 151 : CZK151 = NewCZ
                    Case 152 : CZK152 = NewCZ
                    Case 153 : CZK153 = NewCZ
                    Case 154 : CZK154 = NewCZ
                    Case 155 : CZK155 = NewCZ
                    Case 156 : CZK156 = NewCZ
                    Case 157 : CZK157 = NewCZ
                    Case 158 : CZK158 = NewCZ
                    Case 159 : CZK159 = NewCZ
                    Case 160 : CZK160 = NewCZ
                    Case 161 : CZK161 = NewCZ
                    Case 162 : CZK162 = NewCZ
                    Case 163 : CZK163 = NewCZ
                    Case 164 : CZK164 = NewCZ
                    Case 165 : CZK165 = NewCZ
                    Case 166 : CZK166 = NewCZ
                    ' Nothing checks whether NewCZ is already stored in another slot. The same
                    ' object passed for two ids ends up serving both slots.
                    Case 167 : CZK167 = NewCZ
                    Case 168 : CZK168 = NewCZ
                    Case 169 : CZK169 = NewCZ
                    Case 170 : CZK170 = NewCZ
                    Case 171 : CZK171 = NewCZ
                    Case 172 : CZK172 = NewCZ
                    Case 173 : CZK173 = NewCZ
                    Case 174 : CZK174 = NewCZ
                    Case 175 : CZK175 = NewCZ
                    Case 176 : CZK176 = NewCZ
                    Case 177 : CZK177 = NewCZ
                    Case 178 : CZK178 = NewCZ
                    Case 179 : CZK179 = NewCZ
                    Case 180 : CZK180 = NewCZ
                    Case 181 : CZK181 = NewCZ
                    Case 182 : CZK182 = NewCZ
                    Case 183 : CZK183 = NewCZ
                    Case 184 : CZK184 = NewCZ
                    Case 185 : CZK185 = NewCZ
                    Case 186 : CZK186 = NewCZ
                    Case 187 : CZK187 = NewCZ
                    Case 188 : CZK188 = NewCZ
                    Case 189 : CZK189 = NewCZ
                    Case 190 : CZK190 = NewCZ
                    Case 191 : CZK191 = NewCZ
                    Case 192 : CZK192 = NewCZ
                    Case 193 : CZK193 = NewCZ
                    Case 194 : CZK194 = NewCZ
                    Case 195 : CZK195 = NewCZ
                    Case 196 : CZK196 = NewCZ
                    Case 197 : CZK197 = NewCZ
                    Case 198 : CZK198 = NewCZ
                    Case 199 : CZK199 = NewCZ
                    Case 200 : CZK200 = NewCZ
                    Case 201 : CZK201 = NewCZ
                    Case 202 : CZK202 = NewCZ
                    Case 203 : CZK203 = NewCZ
                    Case 204 : CZK204 = NewCZ
                    Case 205 : CZK205 = NewCZ
                    Case 206 : CZK206 = NewCZ
                    Case 207 : CZK207 = NewCZ
                    Case 208 : CZK208 = NewCZ
                    Case 209 : CZK209 = NewCZ
                    Case 210 : CZK210 = NewCZ
                    Case 211 : CZK211 = NewCZ
                    Case 212 : CZK212 = NewCZ
                    Case 213 : CZK213 = NewCZ
                    Case 214 : CZK214 = NewCZ
                    Case 215 : CZK215 = NewCZ
                    Case 216 : CZK216 = NewCZ
                    Case 217 : CZK217 = NewCZ
                    Case 218 : CZK218 = NewCZ
                    Case 219 : CZK219 = NewCZ
                    Case 220 : CZK220 = NewCZ
                    Case 221 : CZK221 = NewCZ
                    Case 222 : CZK222 = NewCZ
                    Case 223 : CZK223 = NewCZ
                    Case 224 : CZK224 = NewCZ
                    Case 225 : CZK225 = NewCZ
                    Case 226 : CZK226 = NewCZ
                    Case 227 : CZK227 = NewCZ
                    Case 228 : CZK228 = NewCZ
                    Case 229 : CZK229 = NewCZ
                    Case 230 : CZK230 = NewCZ
                    Case 231 : CZK231 = NewCZ
                    Case 232 : CZK232 = NewCZ
                    Case 233 : CZK233 = NewCZ
                    Case 234 : CZK234 = NewCZ
                    Case 235 : CZK235 = NewCZ
                    Case 236 : CZK236 = NewCZ
                    Case 237 : CZK237 = NewCZ
                    Case 238 : CZK238 = NewCZ
                    Case 239 : CZK239 = NewCZ
                    Case 240 : CZK240 = NewCZ
                    Case 241 : CZK241 = NewCZ
                    Case 242 : CZK242 = NewCZ
                    Case 243 : CZK243 = NewCZ
                    Case 244 : CZK244 = NewCZ
                    Case 245 : CZK245 = NewCZ
                    Case 246 : CZK246 = NewCZ
                    Case 247 : CZK247 = NewCZ
                    Case 248 : CZK248 = NewCZ
                    Case 249 : CZK249 = NewCZ
                    Case 250 : CZK250 = NewCZ
                    Case 251 : CZK251 = NewCZ
                    Case 252 : CZK252 = NewCZ
                    Case 253 : CZK253 = NewCZ
                    Case 254 : CZK254 = NewCZ
                    ' This is the last case. Together with i < 256, it means every matched index
                    ' writes exactly one field.
                    Case 255 : CZK255 = NewCZ
                End Select
                ' Exit While keeps the store to a single slot, even when the id appears more than
                ' once in the map.
                Exit While
            End If
            ' Advances only on a mismatch. When the id is absent, the loop runs out at 256 and the
            ' Sub returns without storing anything.
            i += 1
        End While
    End Sub 'SetFpControl_CZ
    '
    Public Sub SetFpControl_CB(ByVal DeviceID As Integer, ByVal NewCB As AxSB100PCLib.AxSB100PC)
        ' Replaces the control in DeviceID's CB slot. The rules match SetFpControl_CZ: an unknown
        ' id stores nothing, and only the first matching slot is written.
        Dim i As Integer = 0
        ' Scans at most all 256 CB slots, in the same order as GetFpControl_CB.
        While i < 256
            ' Only the CB map decides the slot. A CZ or FK id passed here stores nothing, unless
            ' the same number is also a CB id.
            If ArrControl_CB(i) = DeviceID Then
                ' For example, with CB ids 5 and 9 in slots 0 and 1, SetFpControl_CB(9, x) takes
                ' Case 1 and writes CSB001.
                Select Case i
                    ' Case number is the CSB field suffix, so the cases must run from 0 to 255 to
                    ' match the loop and ArrControl_CB.
                    Case 0 : CSB000 = NewCB
                    ' Slot 1 belongs to the second CB row in DTConnection order.
                    Case 1 : CSB001 = NewCB
                    Case 2 : CSB002 = NewCB
                    Case 3 : CSB003 = NewCB
                    Case 4 : CSB004 = NewCB
                    Case 5 : CSB005 = NewCB
                    Case 6 : CSB006 = NewCB
                    Case 7 : CSB007 = NewCB
                    Case 8 : CSB008 = NewCB
                    Case 9 : CSB009 = NewCB
                    Case 10 : CSB010 = NewCB
                    Case 11 : CSB011 = NewCB
                    Case 12 : CSB012 = NewCB
                    Case 13 : CSB013 = NewCB
                    Case 14 : CSB014 = NewCB
                    Case 15 : CSB015 = NewCB
                    Case 16 : CSB016 = NewCB
                    Case 17 : CSB017 = NewCB
                    Case 18 : CSB018 = NewCB
                    Case 19 : CSB019 = NewCB
                    Case 20 : CSB020 = NewCB
                    Case 21 : CSB021 = NewCB
                    Case 22 : CSB022 = NewCB
                    Case 23 : CSB023 = NewCB
                    Case 24 : CSB024 = NewCB
                    Case 25 : CSB025 = NewCB
                    Case 26 : CSB026 = NewCB
                    Case 27 : CSB027 = NewCB
                    Case 28 : CSB028 = NewCB
                    Case 29 : CSB029 = NewCB
                    Case 30 : CSB030 = NewCB
                    Case 31 : CSB031 = NewCB
                    Case 32 : CSB032 = NewCB
                    Case 33 : CSB033 = NewCB
                    Case 34 : CSB034 = NewCB
                    Case 35 : CSB035 = NewCB
                    Case 36 : CSB036 = NewCB
                    Case 37 : CSB037 = NewCB
                    Case 38 : CSB038 = NewCB
                    Case 39 : CSB039 = NewCB
                    Case 40 : CSB040 = NewCB
                    Case 41 : CSB041 = NewCB
                    Case 42 : CSB042 = NewCB
                    Case 43 : CSB043 = NewCB
                    Case 44 : CSB044 = NewCB
                    Case 45 : CSB045 = NewCB
                    Case 46 : CSB046 = NewCB
                    Case 47 : CSB047 = NewCB
                    Case 48 : CSB048 = NewCB
                    Case 49 : CSB049 = NewCB
                    Case 50 : CSB050 = NewCB
                    Case 51 : CSB051 = NewCB
                    Case 52 : CSB052 = NewCB
                    Case 53 : CSB053 = NewCB
                    Case 54 : CSB054 = NewCB
                    Case 55 : CSB055 = NewCB
                    Case 56 : CSB056 = NewCB
                    Case 57 : CSB057 = NewCB
                    Case 58 : CSB058 = NewCB
                    Case 59 : CSB059 = NewCB
                    Case 60 : CSB060 = NewCB
                    Case 61 : CSB061 = NewCB
                    Case 62 : CSB062 = NewCB
                    Case 63 : CSB063 = NewCB
                    Case 64 : CSB064 = NewCB
                    Case 65 : CSB065 = NewCB
                    Case 66 : CSB066 = NewCB
                    Case 67 : CSB067 = NewCB
                    Case 68 : CSB068 = NewCB
                    Case 69 : CSB069 = NewCB
                    Case 70 : CSB070 = NewCB
                    Case 71 : CSB071 = NewCB
                    Case 72 : CSB072 = NewCB
                    Case 73 : CSB073 = NewCB
                    Case 74 : CSB074 = NewCB
                    Case 75 : CSB075 = NewCB
                    Case 76 : CSB076 = NewCB
                    Case 77 : CSB077 = NewCB
                    Case 78 : CSB078 = NewCB
                    Case 79 : CSB079 = NewCB
                    Case 80 : CSB080 = NewCB
                    Case 81 : CSB081 = NewCB
                    Case 82 : CSB082 = NewCB
                    Case 83 : CSB083 = NewCB
                    Case 84 : CSB084 = NewCB
                    Case 85 : CSB085 = NewCB
                    Case 86 : CSB086 = NewCB
                    Case 87 : CSB087 = NewCB
                    Case 88 : CSB088 = NewCB
                    Case 89 : CSB089 = NewCB
                    Case 90 : CSB090 = NewCB
                    Case 91 : CSB091 = NewCB
                    Case 92 : CSB092 = NewCB
                    Case 93 : CSB093 = NewCB
                    Case 94 : CSB094 = NewCB
                    Case 95 : CSB095 = NewCB
                    Case 96 : CSB096 = NewCB
                    Case 97 : CSB097 = NewCB
                    Case 98 : CSB098 = NewCB
                    Case 99 : CSB099 = NewCB
                    ' The three-digit suffix matters: slot 100 writes CSB100, and slot 10 writes
                    ' CSB010.
                    Case 100 : CSB100 = NewCB
                    Case 101 : CSB101 = NewCB
                    Case 102 : CSB102 = NewCB
                    Case 103 : CSB103 = NewCB
                    Case 104 : CSB104 = NewCB
                    Case 105 : CSB105 = NewCB
                    Case 106 : CSB106 = NewCB
                    Case 107 : CSB107 = NewCB
                    Case 108 : CSB108 = NewCB
                    Case 109 : CSB109 = NewCB
                    Case 110 : CSB110 = NewCB
                    Case 111 : CSB111 = NewCB
                    Case 112 : CSB112 = NewCB
                    Case 113 : CSB113 = NewCB
                    Case 114 : CSB114 = NewCB
                    Case 115 : CSB115 = NewCB
                    Case 116 : CSB116 = NewCB
                    Case 117 : CSB117 = NewCB
                    Case 118 : CSB118 = NewCB
                    Case 119 : CSB119 = NewCB
                    Case 120 : CSB120 = NewCB
                    Case 121 : CSB121 = NewCB
                    Case 122 : CSB122 = NewCB
                    Case 123 : CSB123 = NewCB
                    Case 124 : CSB124 = NewCB
                    Case 125 : CSB125 = NewCB
                    Case 126 : CSB126 = NewCB
                    Case 127 : CSB127 = NewCB
                    Case 128 : CSB128 = NewCB
                    Case 129 : CSB129 = NewCB
                    Case 130 : CSB130 = NewCB
                    Case 131 : CSB131 = NewCB
                    Case 132 : CSB132 = NewCB
                    Case 133 : CSB133 = NewCB
                    Case 134 : CSB134 = NewCB
                    Case 135 : CSB135 = NewCB
                    Case 136 : CSB136 = NewCB
                    Case 137 : CSB137 = NewCB
                    Case 138 : CSB138 = NewCB
                    Case 139 : CSB139 = NewCB
                    Case 140 : CSB140 = NewCB
                    Case 141 : CSB141 = NewCB
                    Case 142 : CSB142 = NewCB
                    Case 143 : CSB143 = NewCB
                    Case 144 : CSB144 = NewCB
                    Case 145 : CSB145 = NewCB
                    Case 146 : CSB146 = NewCB
                    Case 147 : CSB147 = NewCB
                    Case 148 : CSB148 = NewCB
                    Case 149 : CSB149 = NewCB
                    Case 150 : CSB150 = NewCB
                    Case 151 : CSB151 = NewCB
                    Case 152 : CSB152 = NewCB
                    Case 153 : CSB153 = NewCB
                    Case 154 : CSB154 = NewCB
                    Case 155 : CSB155 = NewCB
                    Case 156 : CSB156 = NewCB
                    Case 157 : CSB157 = NewCB
                    Case 158 : CSB158 = NewCB
                    Case 159 : CSB159 = NewCB
                    Case 160 : CSB160 = NewCB
                    Case 161 : CSB161 = NewCB
                    Case 162 : CSB162 = NewCB
                    Case 163 : CSB163 = NewCB
                    Case 164 : CSB164 = NewCB
                    Case 165 : CSB165 = NewCB
                    Case 166 : CSB166 = NewCB
                    Case 167 : CSB167 = NewCB
                    Case 168 : CSB168 = NewCB
                    Case 169 : CSB169 = NewCB
                    Case 170 : CSB170 = NewCB
                    Case 171 : CSB171 = NewCB
                    Case 172 : CSB172 = NewCB
                    Case 173 : CSB173 = NewCB
                    Case 174 : CSB174 = NewCB
                    Case 175 : CSB175 = NewCB
                    Case 176 : CSB176 = NewCB
                    Case 177 : CSB177 = NewCB
                    Case 178 : CSB178 = NewCB
                    Case 179 : CSB179 = NewCB
                    Case 180 : CSB180 = NewCB
                    Case 181 : CSB181 = NewCB
                    Case 182 : CSB182 = NewCB
                    Case 183 : CSB183 = NewCB
                    Case 184 : CSB184 = NewCB
                    Case 185 : CSB185 = NewCB
                    Case 186 : CSB186 = NewCB
                    Case 187 : CSB187 = NewCB
                    Case 188 : CSB188 = NewCB
                    Case 189 : CSB189 = NewCB
                    Case 190 : CSB190 = NewCB
                    Case 191 : CSB191 = NewCB
                    Case 192 : CSB192 = NewCB
                    ' The new wrapper is stored as given. This function does not place it on a
                    ' form or change its properties.
                    Case 193 : CSB193 = NewCB
                    Case 194 : CSB194 = NewCB
                    Case 195 : CSB195 = NewCB
                    Case 196 : CSB196 = NewCB
                    Case 197 : CSB197 = NewCB
                    Case 198 : CSB198 = NewCB
                    Case 199 : CSB199 = NewCB
                    Case 200 : CSB200 = NewCB
                    Case 201 : CSB201 = NewCB
                    Case 202 : CSB202 = NewCB
                    Case 203 : CSB203 = NewCB
                    Case 204 : CSB204 = NewCB
                    Case 205 : CSB205 = NewCB
                    Case 206 : CSB206 = NewCB
                    Case 207 : CSB207 = NewCB
                    Case 208 : CSB208 = NewCB
                    Case 209 : CSB209 = NewCB
                    Case 210 : CSB210 = NewCB
                    Case 211 : CSB211 = NewCB
                    Case 212 : CSB212 = NewCB
                    Case 213 : CSB213 = NewCB
                    Case 214 : CSB214 = NewCB
                    Case 215 : CSB215 = NewCB
                    Case 216 : CSB216 = NewCB
                    Case 217 : CSB217 = NewCB
                    Case 218 : CSB218 = NewCB
                    Case 219 : CSB219 = NewCB
                    Case 220 : CSB220 = NewCB
                    Case 221 : CSB221 = NewCB
                    Case 222 : CSB222 = NewCB
                    Case 223 : CSB223 = NewCB
                    Case 224 : CSB224 = NewCB
                    Case 225 : CSB225 = NewCB
                    Case 226 : CSB226 = NewCB
                    Case 227 : CSB227 = NewCB
                    Case 228 : CSB228 = NewCB
                    Case 229 : CSB229 = NewCB
                    Case 230 : CSB230 = NewCB
                    Case 231 : CSB231 = NewCB
                    Case 232 : CSB232 = NewCB
                    Case 233 : CSB233 = NewCB
                    Case 234 : CSB234 = NewCB
                    Case 235 : CSB235 = NewCB
                    Case 236 : CSB236 = NewCB
                    Case 237 : CSB237 = NewCB
                    Case 238 : CSB238 = NewCB
                    Case 239 : CSB239 = NewCB
                    Case 240 : CSB240 = NewCB
                    Case 241 : CSB241 = NewCB
                    Case 242 : CSB242 = NewCB
                    Case 243 : CSB243 = NewCB
                    Case 244 : CSB244 = NewCB
                    Case 245 : CSB245 = NewCB
                    Case 246 : CSB246 = NewCB
                    Case 247 : CSB247 = NewCB
                    Case 248 : CSB248 = NewCB
                    Case 249 : CSB249 = NewCB
                    Case 250 : CSB250 = NewCB
                    Case 251 : CSB251 = NewCB
                    Case 252 : CSB252 = NewCB
                    Case 253 : CSB253 = NewCB
                    Case 254 : CSB254 = NewCB
                    ' This is the last case and matches the largest index the loop can produce.
                    Case 255 : CSB255 = NewCB
                End Select
                ' Stops after the first match, so later slots with the same id are never written.
                Exit While
            End If
            ' Reached only on a mismatch. An id missing from ArrControl_CB runs the loop to 256
            ' and leaves every CSB field unchanged.
            i += 1
        End While
    End Sub 'SetFpControl_CB

    ''' <summary>
    ''' Replaces the control in DeviceID's FK slot. The rules match SetFpControl_CZ: an unknown id
    ''' stores nothing, and only the first matching slot is written. For DeviceID 0, the first empty
    ''' FK slot receives NewFK.
    ''' </summary>
    Public Sub SetFpControl_FK(ByVal DeviceID As Integer, ByVal NewFK As AxFKAttendLib.AxFKAttend)
        ' The FK scan starts at slot 0, as in GetFpControl_FK, so both functions resolve a
        ' duplicate id to the same lowest slot.
        Dim i As Integer = 0
        While i < 256
            ' Only ArrControl_FK is consulted, so the FK slot numbering from SetArrayDevice alone
            ' decides which CFK field is written.
            If ArrControl_FK(i) = DeviceID Then
                ' For example, with FK ids 3, 8 and 12 in slots 0 to 2, SetFpControl_FK(12, x)
                ' takes Case 2 and writes CFK002.
                Select Case i
                    ' Case number is the CFK field suffix. Slot and field stay paired only as long
                    ' as these cases match GetFpControl_FK.
                    Case 0 : CFK000 = NewFK
                    ' Slot 1 is the second FK row in DTConnection order.
                    Case 1 : CFK001 = NewFK
                    Case 2 : CFK002 = NewFK
                    Case 3 : CFK003 = NewFK
                    Case 4 : CFK004 = NewFK
                    Case 5 : CFK005 = NewFK
                    Case 6 : CFK006 = NewFK
                    Case 7 : CFK007 = NewFK
                    Case 8 : CFK008 = NewFK
                    Case 9 : CFK009 = NewFK
                    Case 10 : CFK010 = NewFK
                    Case 11 : CFK011 = NewFK
                    Case 12 : CFK012 = NewFK
                    Case 13 : CFK013 = NewFK
                    Case 14 : CFK014 = NewFK
                    Case 15 : CFK015 = NewFK
                    Case 16 : CFK016 = NewFK
                    Case 17 : CFK017 = NewFK
                    Case 18 : CFK018 = NewFK
                    Case 19 : CFK019 = NewFK
                    Case 20 : CFK020 = NewFK
                    Case 21 : CFK021 = NewFK
                    Case 22 : CFK022 = NewFK
                    Case 23 : CFK023 = NewFK
                    Case 24 : CFK024 = NewFK
                    Case 25 : CFK025 = NewFK
                    Case 26 : CFK026 = NewFK
                    Case 27 : CFK027 = NewFK
                    Case 28 : CFK028 = NewFK
                    Case 29 : CFK029 = NewFK
                    Case 30 : CFK030 = NewFK
                    Case 31 : CFK031 = NewFK
                    Case 32 : CFK032 = NewFK
                    Case 33 : CFK033 = NewFK
                    Case 34 : CFK034 = NewFK
                    Case 35 : CFK035 = NewFK
                    Case 36 : CFK036 = NewFK
                    Case 37 : CFK037 = NewFK
                    Case 38 : CFK038 = NewFK
                    Case 39 : CFK039 = NewFK
                    Case 40 : CFK040 = NewFK
                    Case 41 : CFK041 = NewFK
                    Case 42 : CFK042 = NewFK
                    Case 43 : CFK043 = NewFK
                    Case 44 : CFK044 = NewFK
                    Case 45 : CFK045 = NewFK
                    Case 46 : CFK046 = NewFK
                    Case 47 : CFK047 = NewFK
                    Case 48 : CFK048 = NewFK
                    Case 49 : CFK049 = NewFK
                    ' The field takes the caller's object directly, so a later GetFpControl_FK for
                    ' this device returns that same object.
                    Case 50 : CFK050 = NewFK
                    Case 51 : CFK051 = NewFK
                    Case 52 : CFK052 = NewFK
                    Case 53 : CFK053 = NewFK
                    Case 54 : CFK054 = NewFK
                    Case 55 : CFK055 = NewFK
                    Case 56 : CFK056 = NewFK
                    Case 57 : CFK057 = NewFK
                    Case 58 : CFK058 = NewFK
                    Case 59 : CFK059 = NewFK
                    Case 60 : CFK060 = NewFK
                    Case 61 : CFK061 = NewFK
                    Case 62 : CFK062 = NewFK
                    Case 63 : CFK063 = NewFK
                    Case 64 : CFK064 = NewFK
                    Case 65 : CFK065 = NewFK
                    Case 66 : CFK066 = NewFK
                    Case 67 : CFK067 = NewFK
                    Case 68 : CFK068 = NewFK
                    Case 69 : CFK069 = NewFK
                    Case 70 : CFK070 = NewFK
                    Case 71 : CFK071 = NewFK
                    Case 72 : CFK072 = NewFK
                    Case 73 : CFK073 = NewFK
                    Case 74 : CFK074 = NewFK
                    Case 75 : CFK075 = NewFK
                    Case 76 : CFK076 = NewFK
                    Case 77 : CFK077 = NewFK
                    Case 78 : CFK078 = NewFK
                    Case 79 : CFK079 = NewFK
                    Case 80 : CFK080 = NewFK
                    Case 81 : CFK081 = NewFK
                    Case 82 : CFK082 = NewFK
                    Case 83 : CFK083 = NewFK
                    Case 84 : CFK084 = NewFK
                    Case 85 : CFK085 = NewFK
                    Case 86 : CFK086 = NewFK
                    Case 87 : CFK087 = NewFK
                    Case 88 : CFK088 = NewFK
                    Case 89 : CFK089 = NewFK
                    Case 90 : CFK090 = NewFK
                    Case 91 : CFK091 = NewFK
                    Case 92 : CFK092 = NewFK
                    Case 93 : CFK093 = NewFK
                    Case 94 : CFK094 = NewFK
                    Case 95 : CFK095 = NewFK
                    Case 96 : CFK096 = NewFK
                    Case 97 : CFK097 = NewFK
                    Case 98 : CFK098 = NewFK
                    Case 99 : CFK099 = NewFK
                    ' Slot 100 is written only when at least 101 FK rows were mapped, or for
                    ' DeviceID 0 when slots 0 to 99 all hold nonzero ids.
                    Case 100 : CFK100 = NewFK
                    Case 101 : CFK101 = NewFK
                    Case 102 : CFK102 = NewFK
                    Case 103 : CFK103 = NewFK
                    Case 104 : CFK104 = NewFK
                    Case 105 : CFK105 = NewFK
                    Case 106 : CFK106 = NewFK
                    Case 107 : CFK107 = NewFK
                    Case 108 : CFK108 = NewFK
                    Case 109 : CFK109 = NewFK
                    Case 110 : CFK110 = NewFK
                    Case 111 : CFK111 = NewFK
                    Case 112 : CFK112 = NewFK
                    Case 113 : CFK113 = NewFK
                    Case 114 : CFK114 = NewFK
                    Case 115 : CFK115 = NewFK
                    Case 116 : CFK116 = NewFK
                    Case 117 : CFK117 = NewFK
                    Case 118 : CFK118 = NewFK
                    Case 119 : CFK119 = NewFK
                    Case 120 : CFK120 = NewFK
                    Case 121 : CFK121 = NewFK
                    Case 122 : CFK122 = NewFK
                    Case 123 : CFK123 = NewFK
                    Case 124 : CFK124 = NewFK
                    Case 125 : CFK125 = NewFK
                    Case 126 : CFK126 = NewFK
                    Case 127 : CFK127 = NewFK
                    Case 128 : CFK128 = NewFK
                    Case 129 : CFK129 = NewFK
                    Case 130 : CFK130 = NewFK
                    Case 131 : CFK131 = NewFK
                    Case 132 : CFK132 = NewFK
                    Case 133 : CFK133 = NewFK
                    Case 134 : CFK134 = NewFK
                    Case 135 : CFK135 = NewFK
                    Case 136 : CFK136 = NewFK
                    Case 137 : CFK137 = NewFK
                    Case 138 : CFK138 = NewFK
                    Case 139 : CFK139 = NewFK
                    Case 140 : CFK140 = NewFK
                    Case 141 : CFK141 = NewFK
                    Case 142 : CFK142 = NewFK
                    Case 143 : CFK143 = NewFK
                    Case 144 : CFK144 = NewFK
                    Case 145 : CFK145 = NewFK
                    Case 146 : CFK146 = NewFK
                    Case 147 : CFK147 = NewFK
                    Case 148 : CFK148 = NewFK
                    Case 149 : CFK149 = NewFK
                    Case 150 : CFK150 = NewFK
                    Case 151 : CFK151 = NewFK
                    Case 152 : CFK152 = NewFK
                    Case 153 : CFK153 = NewFK
                    Case 154 : CFK154 = NewFK
                    Case 155 : CFK155 = NewFK
                    Case 156 : CFK156 = NewFK
                    Case 157 : CFK157 = NewFK
                    Case 158 : CFK158 = NewFK
                    Case 159 : CFK159 = NewFK
                    Case 160 : CFK160 = NewFK
                    Case 161 : CFK161 = NewFK
                    Case 162 : CFK162 = NewFK
                    Case 163 : CFK163 = NewFK
                    Case 164 : CFK164 = NewFK
                    Case 165 : CFK165 = NewFK
                    Case 166 : CFK166 = NewFK
                    Case 167 : CFK167 = NewFK
                    Case 168 : CFK168 = NewFK
                    Case 169 : CFK169 = NewFK
                    Case 170 : CFK170 = NewFK
                    Case 171 : CFK171 = NewFK
                    Case 172 : CFK172 = NewFK
                    Case 173 : CFK173 = NewFK
                    Case 174 : CFK174 = NewFK
                    Case 175 : CFK175 = NewFK
                    Case 176 : CFK176 = NewFK
                    Case 177 : CFK177 = NewFK
                    Case 178 : CFK178 = NewFK
                    Case 179 : CFK179 = NewFK
                    Case 180 : CFK180 = NewFK
                    Case 181 : CFK181 = NewFK
                    Case 182 : CFK182 = NewFK
                    Case 183 : CFK183 = NewFK
                    Case 184 : CFK184 = NewFK
                    Case 185 : CFK185 = NewFK
                    Case 186 : CFK186 = NewFK
                    Case 187 : CFK187 = NewFK
                    Case 188 : CFK188 = NewFK
                    Case 189 : CFK189 = NewFK
                    Case 190 : CFK190 = NewFK
                    Case 191 : CFK191 = NewFK
                    Case 192 : CFK192 = NewFK
                    Case 193 : CFK193 = NewFK
                    Case 194 : CFK194 = NewFK
                    Case 195 : CFK195 = NewFK
                    Case 196 : CFK196 = NewFK
                    ' The previous CFK197 object stays alive wherever it is still referenced. This
                    ' assignment only changes what the field points to.
                    Case 197 : CFK197 = NewFK
                    Case 198 : CFK198 = NewFK
                    Case 199 : CFK199 = NewFK
                    Case 200 : CFK200 = NewFK
                    Case 201 : CFK201 = NewFK
                    Case 202 : CFK202 = NewFK
                    Case 203 : CFK203 = NewFK
                    Case 204 : CFK204 = NewFK
                    Case 205 : CFK205 = NewFK
                    Case 206 : CFK206 = NewFK
                    Case 207 : CFK207 = NewFK
                    Case 208 : CFK208 = NewFK
                    Case 209 : CFK209 = NewFK
                    Case 210 : CFK210 = NewFK
                    Case 211 : CFK211 = NewFK
                    Case 212 : CFK212 = NewFK
                    Case 213 : CFK213 = NewFK
                    Case 214 : CFK214 = NewFK
                    Case 215 : CFK215 = NewFK
                    Case 216 : CFK216 = NewFK
                    Case 217 : CFK217 = NewFK
                    Case 218 : CFK218 = NewFK
                    Case 219 : CFK219 = NewFK
                    Case 220 : CFK220 = NewFK
                    Case 221 : CFK221 = NewFK
                    Case 222 : CFK222 = NewFK
                    Case 223 : CFK223 = NewFK
                    Case 224 : CFK224 = NewFK
                    Case 225 : CFK225 = NewFK
                    Case 226 : CFK226 = NewFK
                    Case 227 : CFK227 = NewFK
                    Case 228 : CFK228 = NewFK
                    Case 229 : CFK229 = NewFK
                    Case 230 : CFK230 = NewFK
                    Case 231 : CFK231 = NewFK
                    Case 232 : CFK232 = NewFK
                    Case 233 : CFK233 = NewFK
                    Case 234 : CFK234 = NewFK
                    Case 235 : CFK235 = NewFK
                    Case 236 : CFK236 = NewFK
                    Case 237 : CFK237 = NewFK
                    Case 238 : CFK238 = NewFK
                    Case 239 : CFK239 = NewFK
                    Case 240 : CFK240 = NewFK
                    Case 241 : CFK241 = NewFK
                    Case 242 : CFK242 = NewFK
                    Case 243 : CFK243 = NewFK
                    Case 244 : CFK244 = NewFK
                    Case 245 : CFK245 = NewFK
                    Case 246 : CFK246 = NewFK
                    Case 247 : CFK247 = NewFK
                    Case 248 : CFK248 = NewFK
                    Case 249 : CFK249 = NewFK
                    Case 250 : CFK250 = NewFK
                    Case 251 : CFK251 = NewFK
                    Case 252 : CFK252 = NewFK
                    Case 253 : CFK253 = NewFK
                    Case 254 : CFK254 = NewFK
                    ' This is the final case and matches the upper bound of the While condition.
                    Case 255 : CFK255 = NewFK
                End Select
                ' Stops after the first match, so exactly one field is replaced at most.
                Exit While
            End If
            ' Runs only after a mismatch. When all 256 slots miss, the Sub ends and no CFK field
            ' changes.
            i += 1
        End While
    End Sub 'SetFpControl_FK
    '
#End Region
#Region "Var Control Device"
    ''' <summary>
    ''' Field CZKnnn is the control for CZ slot nnn. These As New initializers run once, when the
    ''' module is initialized, so 256 CZKEM objects exist before any device is mapped. If creating
    ''' one of them fails, the module itself fails to initialize, and every member of Var_Device
    ''' becomes unusable.
    ''' </summary>
    Public CZK000 As New zkemkeeper.CZKEM
    ''' <summary>
    ''' Module initializers run in declaration order, so CZK000 is created before CZK001, and all
    ''' 256 CZ objects exist before the first CB wrapper. With three blocks of 256, the first use of
    ''' any Var_Device member creates 768 objects.
    ''' </summary>
    Public CZK001 As New zkemkeeper.CZKEM
    Public CZK002 As New zkemkeeper.CZKEM
    Public CZK003 As New zkemkeeper.CZKEM
    Public CZK004 As New zkemkeeper.CZKEM
    Public CZK005 As New zkemkeeper.CZKEM
    Public CZK006 As New zkemkeeper.CZKEM
    Public CZK007 As New zkemkeeper.CZKEM
    Public CZK008 As New zkemkeeper.CZKEM
    Public CZK009 As New zkemkeeper.CZKEM
    ''' <summary>
    ''' Fields at or above the number of mapped CZ devices are still created. When no device has ID
    ''' 0, only the first of them is ever reached, and only by a lookup for DeviceID 0.
    ''' </summary>
    Public CZK010 As New zkemkeeper.CZKEM
    Public CZK011 As New zkemkeeper.CZKEM
    Public CZK012 As New zkemkeeper.CZKEM
    Public CZK013 As New zkemkeeper.CZKEM
    Public CZK014 As New zkemkeeper.CZKEM
    Public CZK015 As New zkemkeeper.CZKEM
    Public CZK016 As New zkemkeeper.CZKEM
    Public CZK017 As New zkemkeeper.CZKEM
    Public CZK018 As New zkemkeeper.CZKEM
    Public CZK019 As New zkemkeeper.CZKEM
    Public CZK020 As New zkemkeeper.CZKEM
    Public CZK021 As New zkemkeeper.CZKEM
    Public CZK022 As New zkemkeeper.CZKEM
    Public CZK023 As New zkemkeeper.CZKEM
    Public CZK024 As New zkemkeeper.CZKEM
    Public CZK025 As New zkemkeeper.CZKEM
    Public CZK026 As New zkemkeeper.CZKEM
    Public CZK027 As New zkemkeeper.CZKEM
    Public CZK028 As New zkemkeeper.CZKEM
    Public CZK029 As New zkemkeeper.CZKEM
    Public CZK030 As New zkemkeeper.CZKEM
    Public CZK031 As New zkemkeeper.CZKEM
    Public CZK032 As New zkemkeeper.CZKEM
    Public CZK033 As New zkemkeeper.CZKEM
    Public CZK034 As New zkemkeeper.CZKEM
    Public CZK035 As New zkemkeeper.CZKEM
    Public CZK036 As New zkemkeeper.CZKEM
    Public CZK037 As New zkemkeeper.CZKEM
    Public CZK038 As New zkemkeeper.CZKEM
    Public CZK039 As New zkemkeeper.CZKEM
    Public CZK040 As New zkemkeeper.CZKEM
    Public CZK041 As New zkemkeeper.CZKEM
    Public CZK042 As New zkemkeeper.CZKEM
    Public CZK043 As New zkemkeeper.CZKEM
    Public CZK044 As New zkemkeeper.CZKEM
    Public CZK045 As New zkemkeeper.CZKEM
    Public CZK046 As New zkemkeeper.CZKEM
    Public CZK047 As New zkemkeeper.CZKEM
    Public CZK048 As New zkemkeeper.CZKEM
    Public CZK049 As New zkemkeeper.CZKEM
    Public CZK050 As New zkemkeeper.CZKEM
    Public CZK051 As New zkemkeeper.CZKEM
    Public CZK052 As New zkemkeeper.CZKEM
    Public CZK053 As New zkemkeeper.CZKEM
    Public CZK054 As New zkemkeeper.CZKEM
    Public CZK055 As New zkemkeeper.CZKEM
    Public CZK056 As New zkemkeeper.CZKEM
    Public CZK057 As New zkemkeeper.CZKEM
    Public CZK058 As New zkemkeeper.CZKEM
    Public CZK059 As New zkemkeeper.CZKEM
    Public CZK060 As New zkemkeeper.CZKEM
    Public CZK061 As New zkemkeeper.CZKEM
    Public CZK062 As New zkemkeeper.CZKEM
    Public CZK063 As New zkemkeeper.CZKEM
    Public CZK064 As New zkemkeeper.CZKEM
    Public CZK065 As New zkemkeeper.CZKEM
    Public CZK066 As New zkemkeeper.CZKEM
    Public CZK067 As New zkemkeeper.CZKEM
    Public CZK068 As New zkemkeeper.CZKEM
    Public CZK069 As New zkemkeeper.CZKEM
    Public CZK070 As New zkemkeeper.CZKEM
    Public CZK071 As New zkemkeeper.CZKEM
    Public CZK072 As New zkemkeeper.CZKEM
    Public CZK073 As New zkemkeeper.CZKEM
    Public CZK074 As New zkemkeeper.CZKEM
    Public CZK075 As New zkemkeeper.CZKEM
    Public CZK076 As New zkemkeeper.CZKEM
    Public CZK077 As New zkemkeeper.CZKEM
    Public CZK078 As New zkemkeeper.CZKEM
    Public CZK079 As New zkemkeeper.CZKEM
    Public CZK080 As New zkemkeeper.CZKEM
    Public CZK081 As New zkemkeeper.CZKEM
    Public CZK082 As New zkemkeeper.CZKEM
    Public CZK083 As New zkemkeeper.CZKEM
    Public CZK084 As New zkemkeeper.CZKEM
    Public CZK085 As New zkemkeeper.CZKEM
    Public CZK086 As New zkemkeeper.CZKEM
    Public CZK087 As New zkemkeeper.CZKEM
    Public CZK088 As New zkemkeeper.CZKEM
    Public CZK089 As New zkemkeeper.CZKEM
    Public CZK090 As New zkemkeeper.CZKEM
    Public CZK091 As New zkemkeeper.CZKEM
    Public CZK092 As New zkemkeeper.CZKEM
    Public CZK093 As New zkemkeeper.CZKEM
    Public CZK094 As New zkemkeeper.CZKEM
    Public CZK095 As New zkemkeeper.CZKEM
    Public CZK096 As New zkemkeeper.CZKEM
    Public CZK097 As New zkemkeeper.CZKEM
    Public CZK098 As New zkemkeeper.CZKEM
    Public CZK099 As New zkemkeeper.CZKEM
    ''' <summary>
    ''' This field is Public and writable, so code outside the Get and Set functions can assign
    ''' CZK100 directly. GetFpControl_CZ then returns whatever was stored here for the device in
    ''' slot 100.
    ''' </summary>
    Public CZK100 As New zkemkeeper.CZKEM
    Public CZK101 As New zkemkeeper.CZKEM
    Public CZK102 As New zkemkeeper.CZKEM
    Public CZK103 As New zkemkeeper.CZKEM
    Public CZK104 As New zkemkeeper.CZKEM
    Public CZK105 As New zkemkeeper.CZKEM
    Public CZK106 As New zkemkeeper.CZKEM
    Public CZK107 As New zkemkeeper.CZKEM
    Public CZK108 As New zkemkeeper.CZKEM
    Public CZK109 As New zkemkeeper.CZKEM
    Public CZK110 As New zkemkeeper.CZKEM
    Public CZK111 As New zkemkeeper.CZKEM
    Public CZK112 As New zkemkeeper.CZKEM
    Public CZK113 As New zkemkeeper.CZKEM
    Public CZK114 As New zkemkeeper.CZKEM
    Public CZK115 As New zkemkeeper.CZKEM
    Public CZK116 As New zkemkeeper.CZKEM
    Public CZK117 As New zkemkeeper.CZKEM
    Public CZK118 As New zkemkeeper.CZKEM
    Public CZK119 As New zkemkeeper.CZKEM
    Public CZK120 As New zkemkeeper.CZKEM
    Public CZK121 As New zkemkeeper.CZKEM
    Public CZK122 As New zkemkeeper.CZKEM
    Public CZK123 As New zkemkeeper.CZKEM
    Public CZK124 As New zkemkeeper.CZKEM
    Public CZK125 As New zkemkeeper.CZKEM
    Public CZK126 As New zkemkeeper.CZKEM
    Public CZK127 As New zkemkeeper.CZKEM
    Public CZK128 As New zkemkeeper.CZKEM
    Public CZK129 As New zkemkeeper.CZKEM
    Public CZK130 As New zkemkeeper.CZKEM
    Public CZK131 As New zkemkeeper.CZKEM
    Public CZK132 As New zkemkeeper.CZKEM
    Public CZK133 As New zkemkeeper.CZKEM
    Public CZK134 As New zkemkeeper.CZKEM
    Public CZK135 As New zkemkeeper.CZKEM
    Public CZK136 As New zkemkeeper.CZKEM
    Public CZK137 As New zkemkeeper.CZKEM
    Public CZK138 As New zkemkeeper.CZKEM
    Public CZK139 As New zkemkeeper.CZKEM
    Public CZK140 As New zkemkeeper.CZKEM
    Public CZK141 As New zkemkeeper.CZKEM
    Public CZK142 As New zkemkeeper.CZKEM
    Public CZK143 As New zkemkeeper.CZKEM
    Public CZK144 As New zkemkeeper.CZKEM
    Public CZK145 As New zkemkeeper.CZKEM
    Public CZK146 As New zkemkeeper.CZKEM
    Public CZK147 As New zkemkeeper.CZKEM
    Public CZK148 As New zkemkeeper.CZKEM
    Public CZK149 As New zkemkeeper.CZKEM
    Public CZK150 As New zkemkeeper.CZKEM
    Public CZK151 As New zkemkeeper.CZKEM
    Public CZK152 As New zkemkeeper.CZKEM
    Public CZK153 As New zkemkeeper.CZKEM
    Public CZK154 As New zkemkeeper.CZKEM
    Public CZK155 As New zkemkeeper.CZKEM
    Public CZK156 As New zkemkeeper.CZKEM
    Public CZK157 As New zkemkeeper.CZKEM
    Public CZK158 As New zkemkeeper.CZKEM
    Public CZK159 As New zkemkeeper.CZKEM
    Public CZK160 As New zkemkeeper.CZKEM
    Public CZK161 As New zkemkeeper.CZKEM
    Public CZK162 As New zkemkeeper.CZKEM
    Public CZK163 As New zkemkeeper.CZKEM
    Public CZK164 As New zkemkeeper.CZKEM
    Public CZK165 As New zkemkeeper.CZKEM
    Public CZK166 As New zkemkeeper.CZKEM
    Public CZK167 As New zkemkeeper.CZKEM
    Public CZK168 As New zkemkeeper.CZKEM
    Public CZK169 As New zkemkeeper.CZKEM
    Public CZK170 As New zkemkeeper.CZKEM
    Public CZK171 As New zkemkeeper.CZKEM
    Public CZK172 As New zkemkeeper.CZKEM
    Public CZK173 As New zkemkeeper.CZKEM
    Public CZK174 As New zkemkeeper.CZKEM
    Public CZK175 As New zkemkeeper.CZKEM
    Public CZK176 As New zkemkeeper.CZKEM
    Public CZK177 As New zkemkeeper.CZKEM
    Public CZK178 As New zkemkeeper.CZKEM
    Public CZK179 As New zkemkeeper.CZKEM
    Public CZK180 As New zkemkeeper.CZKEM
    Public CZK181 As New zkemkeeper.CZKEM
    Public CZK182 As New zkemkeeper.CZKEM
    Public CZK183 As New zkemkeeper.CZKEM
    Public CZK184 As New zkemkeeper.CZKEM
    Public CZK185 As New zkemkeeper.CZKEM
    Public CZK186 As New zkemkeeper.CZKEM
    Public CZK187 As New zkemkeeper.CZKEM
    Public CZK188 As New zkemkeeper.CZKEM
    Public CZK189 As New zkemkeeper.CZKEM
    Public CZK190 As New zkemkeeper.CZKEM
    Public CZK191 As New zkemkeeper.CZKEM
    Public CZK192 As New zkemkeeper.CZKEM
    Public CZK193 As New zkemkeeper.CZKEM
    Public CZK194 As New zkemkeeper.CZKEM
    ''' <summary>
    ''' The three-digit suffix lines up with the Case numbers: CZK195 is Case 195 in both
    ''' GetFpControl_CZ and SetFpControl_CZ.
    ''' </summary>
    Public CZK195 As New zkemkeeper.CZKEM
    Public CZK196 As New zkemkeeper.CZKEM
    Public CZK197 As New zkemkeeper.CZKEM
    Public CZK198 As New zkemkeeper.CZKEM
    Public CZK199 As New zkemkeeper.CZKEM
    Public CZK200 As New zkemkeeper.CZKEM
    Public CZK201 As New zkemkeeper.CZKEM
    Public CZK202 As New zkemkeeper.CZKEM
    Public CZK203 As New zkemkeeper.CZKEM
    Public CZK204 As New zkemkeeper.CZKEM
    Public CZK205 As New zkemkeeper.CZKEM
    Public CZK206 As New zkemkeeper.CZKEM
    Public CZK207 As New zkemkeeper.CZKEM
    Public CZK208 As New zkemkeeper.CZKEM
    Public CZK209 As New zkemkeeper.CZKEM
    Public CZK210 As New zkemkeeper.CZKEM
    Public CZK211 As New zkemkeeper.CZKEM
    Public CZK212 As New zkemkeeper.CZKEM
    Public CZK213 As New zkemkeeper.CZKEM
    Public CZK214 As New zkemkeeper.CZKEM
    Public CZK215 As New zkemkeeper.CZKEM
    Public CZK216 As New zkemkeeper.CZKEM
    Public CZK217 As New zkemkeeper.CZKEM
    Public CZK218 As New zkemkeeper.CZKEM
    Public CZK219 As New zkemkeeper.CZKEM
    Public CZK220 As New zkemkeeper.CZKEM
    Public CZK221 As New zkemkeeper.CZKEM
    Public CZK222 As New zkemkeeper.CZKEM
    Public CZK223 As New zkemkeeper.CZKEM
    Public CZK224 As New zkemkeeper.CZKEM
    Public CZK225 As New zkemkeeper.CZKEM
    Public CZK226 As New zkemkeeper.CZKEM
    Public CZK227 As New zkemkeeper.CZKEM
    Public CZK228 As New zkemkeeper.CZKEM
    Public CZK229 As New zkemkeeper.CZKEM
    Public CZK230 As New zkemkeeper.CZKEM
    Public CZK231 As New zkemkeeper.CZKEM
    Public CZK232 As New zkemkeeper.CZKEM
    Public CZK233 As New zkemkeeper.CZKEM
    Public CZK234 As New zkemkeeper.CZKEM
    Public CZK235 As New zkemkeeper.CZKEM
    Public CZK236 As New zkemkeeper.CZKEM
    Public CZK237 As New zkemkeeper.CZKEM
    Public CZK238 As New zkemkeeper.CZKEM
    Public CZK239 As New zkemkeeper.CZKEM
    Public CZK240 As New zkemkeeper.CZKEM
    Public CZK241 As New zkemkeeper.CZKEM
    Public CZK242 As New zkemkeeper.CZKEM
    Public CZK243 As New zkemkeeper.CZKEM
    Public CZK244 As New zkemkeeper.CZKEM
    Public CZK245 As New zkemkeeper.CZKEM
    Public CZK246 As New zkemkeeper.CZKEM
    Public CZK247 As New zkemkeeper.CZKEM
    Public CZK248 As New zkemkeeper.CZKEM
    Public CZK249 As New zkemkeeper.CZKEM
    Public CZK250 As New zkemkeeper.CZKEM
    Public CZK251 As New zkemkeeper.CZKEM
    Public CZK252 As New zkemkeeper.CZKEM
    Public CZK253 As New zkemkeeper.CZKEM
    ''' <summary>
    ''' With CZK255 below, this block runs from 000 to 255, which gives 256 fields for 256 slots.
    ''' </summary>
    Public CZK254 As New zkemkeeper.CZKEM
    ''' <summary>
    ''' This is the last CZ slot. Serving more CZ devices would need a new field here, a new Case in
    ''' both GetFpControl_CZ and SetFpControl_CZ, a larger ArrControl_CZ and a larger loop bound in
    ''' each lookup.
    ''' </summary>
    Public CZK255 As New zkemkeeper.CZKEM

    ''' <summary>
    ''' Field CSBnnn is the control for CB slot nnn. These ActiveX wrappers are created with New
    ''' when the module is initialized and are not added to any form in this module.
    ''' </summary>
    Public CSB000 As New AxSB100PCLib.AxSB100PC
    ''' <summary>
    ''' Like the CZ fields, these initializers run in order at module initialization, after all 256
    ''' CZKEM objects are created.
    ''' </summary>
    Public CSB001 As New AxSB100PCLib.AxSB100PC
    Public CSB002 As New AxSB100PCLib.AxSB100PC
    Public CSB003 As New AxSB100PCLib.AxSB100PC
    Public CSB004 As New AxSB100PCLib.AxSB100PC
    Public CSB005 As New AxSB100PCLib.AxSB100PC
    Public CSB006 As New AxSB100PCLib.AxSB100PC
    Public CSB007 As New AxSB100PCLib.AxSB100PC
    Public CSB008 As New AxSB100PCLib.AxSB100PC
    Public CSB009 As New AxSB100PCLib.AxSB100PC
    Public CSB010 As New AxSB100PCLib.AxSB100PC
    Public CSB011 As New AxSB100PCLib.AxSB100PC
    Public CSB012 As New AxSB100PCLib.AxSB100PC
    Public CSB013 As New AxSB100PCLib.AxSB100PC
    Public CSB014 As New AxSB100PCLib.AxSB100PC
    Public CSB015 As New AxSB100PCLib.AxSB100PC
    Public CSB016 As New AxSB100PCLib.AxSB100PC
    Public CSB017 As New AxSB100PCLib.AxSB100PC
    Public CSB018 As New AxSB100PCLib.AxSB100PC
    Public CSB019 As New AxSB100PCLib.AxSB100PC
    Public CSB020 As New AxSB100PCLib.AxSB100PC
    Public CSB021 As New AxSB100PCLib.AxSB100PC
    Public CSB022 As New AxSB100PCLib.AxSB100PC
    Public CSB023 As New AxSB100PCLib.AxSB100PC
    Public CSB024 As New AxSB100PCLib.AxSB100PC
    Public CSB025 As New AxSB100PCLib.AxSB100PC
    Public CSB026 As New AxSB100PCLib.AxSB100PC
    Public CSB027 As New AxSB100PCLib.AxSB100PC
    Public CSB028 As New AxSB100PCLib.AxSB100PC
    Public CSB029 As New AxSB100PCLib.AxSB100PC
    Public CSB030 As New AxSB100PCLib.AxSB100PC
    Public CSB031 As New AxSB100PCLib.AxSB100PC
    Public CSB032 As New AxSB100PCLib.AxSB100PC
    Public CSB033 As New AxSB100PCLib.AxSB100PC
    Public CSB034 As New AxSB100PCLib.AxSB100PC
    Public CSB035 As New AxSB100PCLib.AxSB100PC
    Public CSB036 As New AxSB100PCLib.AxSB100PC
    Public CSB037 As New AxSB100PCLib.AxSB100PC
    Public CSB038 As New AxSB100PCLib.AxSB100PC
    Public CSB039 As New AxSB100PCLib.AxSB100PC
    Public CSB040 As New AxSB100PCLib.AxSB100PC
    Public CSB041 As New AxSB100PCLib.AxSB100PC
    Public CSB042 As New AxSB100PCLib.AxSB100PC
    Public CSB043 As New AxSB100PCLib.AxSB100PC
    Public CSB044 As New AxSB100PCLib.AxSB100PC
    Public CSB045 As New AxSB100PCLib.AxSB100PC
    Public CSB046 As New AxSB100PCLib.AxSB100PC
    Public CSB047 As New AxSB100PCLib.AxSB100PC
    Public CSB048 As New AxSB100PCLib.AxSB100PC
    Public CSB049 As New AxSB100PCLib.AxSB100PC
    Public CSB050 As New AxSB100PCLib.AxSB100PC
    Public CSB051 As New AxSB100PCLib.AxSB100PC
    Public CSB052 As New AxSB100PCLib.AxSB100PC
    Public CSB053 As New AxSB100PCLib.AxSB100PC
    Public CSB054 As New AxSB100PCLib.AxSB100PC
    Public CSB055 As New AxSB100PCLib.AxSB100PC
    Public CSB056 As New AxSB100PCLib.AxSB100PC
    Public CSB057 As New AxSB100PCLib.AxSB100PC
    Public CSB058 As New AxSB100PCLib.AxSB100PC
    Public CSB059 As New AxSB100PCLib.AxSB100PC
    Public CSB060 As New AxSB100PCLib.AxSB100PC
    Public CSB061 As New AxSB100PCLib.AxSB100PC
    Public CSB062 As New AxSB100PCLib.AxSB100PC
    Public CSB063 As New AxSB100PCLib.AxSB100PC
    Public CSB064 As New AxSB100PCLib.AxSB100PC
    Public CSB065 As New AxSB100PCLib.AxSB100PC
    Public CSB066 As New AxSB100PCLib.AxSB100PC
    Public CSB067 As New AxSB100PCLib.AxSB100PC
    Public CSB068 As New AxSB100PCLib.AxSB100PC
    Public CSB069 As New AxSB100PCLib.AxSB100PC
    Public CSB070 As New AxSB100PCLib.AxSB100PC
    Public CSB071 As New AxSB100PCLib.AxSB100PC
    Public CSB072 As New AxSB100PCLib.AxSB100PC
    Public CSB073 As New AxSB100PCLib.AxSB100PC
    Public CSB074 As New AxSB100PCLib.AxSB100PC
    Public CSB075 As New AxSB100PCLib.AxSB100PC
    Public CSB076 As New AxSB100PCLib.AxSB100PC
    Public CSB077 As New AxSB100PCLib.AxSB100PC
    Public CSB078 As New AxSB100PCLib.AxSB100PC
    Public CSB079 As New AxSB100PCLib.AxSB100PC
    Public CSB080 As New AxSB100PCLib.AxSB100PC
    Public CSB081 As New AxSB100PCLib.AxSB100PC
    Public CSB082 As New AxSB100PCLib.AxSB100PC
    Public CSB083 As New AxSB100PCLib.AxSB100PC
    Public CSB084 As New AxSB100PCLib.AxSB100PC
    Public CSB085 As New AxSB100PCLib.AxSB100PC
    Public CSB086 As New AxSB100PCLib.AxSB100PC
    Public CSB087 As New AxSB100PCLib.AxSB100PC
    Public CSB088 As New AxSB100PCLib.AxSB100PC
    Public CSB089 As New AxSB100PCLib.AxSB100PC
    Public CSB090 As New AxSB100PCLib.AxSB100PC
    Public CSB091 As New AxSB100PCLib.AxSB100PC
    Public CSB092 As New AxSB100PCLib.AxSB100PC
    Public CSB093 As New AxSB100PCLib.AxSB100PC
    Public CSB094 As New AxSB100PCLib.AxSB100PC
    Public CSB095 As New AxSB100PCLib.AxSB100PC
    Public CSB096 As New AxSB100PCLib.AxSB100PC
    Public CSB097 As New AxSB100PCLib.AxSB100PC
    Public CSB098 As New AxSB100PCLib.AxSB100PC
    Public CSB099 As New AxSB100PCLib.AxSB100PC
    ''' <summary>
    ''' CSB100 is paired with slot 100 of ArrControl_CB and with Case 100 in both CB functions.
    ''' </summary>
    Public CSB100 As New AxSB100PCLib.AxSB100PC
    Public CSB101 As New AxSB100PCLib.AxSB100PC
    Public CSB102 As New AxSB100PCLib.AxSB100PC
    Public CSB103 As New AxSB100PCLib.AxSB100PC
    Public CSB104 As New AxSB100PCLib.AxSB100PC
    Public CSB105 As New AxSB100PCLib.AxSB100PC
    Public CSB106 As New AxSB100PCLib.AxSB100PC
    Public CSB107 As New AxSB100PCLib.AxSB100PC
    Public CSB108 As New AxSB100PCLib.AxSB100PC
    Public CSB109 As New AxSB100PCLib.AxSB100PC
    Public CSB110 As New AxSB100PCLib.AxSB100PC
    Public CSB111 As New AxSB100PCLib.AxSB100PC
    Public CSB112 As New AxSB100PCLib.AxSB100PC
    Public CSB113 As New AxSB100PCLib.AxSB100PC
    Public CSB114 As New AxSB100PCLib.AxSB100PC
    Public CSB115 As New AxSB100PCLib.AxSB100PC
    Public CSB116 As New AxSB100PCLib.AxSB100PC
    Public CSB117 As New AxSB100PCLib.AxSB100PC
    Public CSB118 As New AxSB100PCLib.AxSB100PC
    Public CSB119 As New AxSB100PCLib.AxSB100PC
    Public CSB120 As New AxSB100PCLib.AxSB100PC
    Public CSB121 As New AxSB100PCLib.AxSB100PC
    Public CSB122 As New AxSB100PCLib.AxSB100PC
    Public CSB123 As New AxSB100PCLib.AxSB100PC
    Public CSB124 As New AxSB100PCLib.AxSB100PC
    Public CSB125 As New AxSB100PCLib.AxSB100PC
    Public CSB126 As New AxSB100PCLib.AxSB100PC
    Public CSB127 As New AxSB100PCLib.AxSB100PC
    Public CSB128 As New AxSB100PCLib.AxSB100PC
    Public CSB129 As New AxSB100PCLib.AxSB100PC
    Public CSB130 As New AxSB100PCLib.AxSB100PC
    Public CSB131 As New AxSB100PCLib.AxSB100PC
    Public CSB132 As New AxSB100PCLib.AxSB100PC
    Public CSB133 As New AxSB100PCLib.AxSB100PC
    Public CSB134 As New AxSB100PCLib.AxSB100PC
    Public CSB135 As New AxSB100PCLib.AxSB100PC
    Public CSB136 As New AxSB100PCLib.AxSB100PC
    Public CSB137 As New AxSB100PCLib.AxSB100PC
    Public CSB138 As New AxSB100PCLib.AxSB100PC
    Public CSB139 As New AxSB100PCLib.AxSB100PC
    Public CSB140 As New AxSB100PCLib.AxSB100PC
    Public CSB141 As New AxSB100PCLib.AxSB100PC
    Public CSB142 As New AxSB100PCLib.AxSB100PC
    Public CSB143 As New AxSB100PCLib.AxSB100PC
    Public CSB144 As New AxSB100PCLib.AxSB100PC
    Public CSB145 As New AxSB100PCLib.AxSB100PC
    Public CSB146 As New AxSB100PCLib.AxSB100PC
    Public CSB147 As New AxSB100PCLib.AxSB100PC
    Public CSB148 As New AxSB100PCLib.AxSB100PC
    Public CSB149 As New AxSB100PCLib.AxSB100PC
    Public CSB150 As New AxSB100PCLib.AxSB100PC
    Public CSB151 As New AxSB100PCLib.AxSB100PC
    Public CSB152 As New AxSB100PCLib.AxSB100PC
    Public CSB153 As New AxSB100PCLib.AxSB100PC
    Public CSB154 As New AxSB100PCLib.AxSB100PC
    Public CSB155 As New AxSB100PCLib.AxSB100PC
    Public CSB156 As New AxSB100PCLib.AxSB100PC
    Public CSB157 As New AxSB100PCLib.AxSB100PC
    Public CSB158 As New AxSB100PCLib.AxSB100PC
    Public CSB159 As New AxSB100PCLib.AxSB100PC
    Public CSB160 As New AxSB100PCLib.AxSB100PC
    Public CSB161 As New AxSB100PCLib.AxSB100PC
    Public CSB162 As New AxSB100PCLib.AxSB100PC
    Public CSB163 As New AxSB100PCLib.AxSB100PC
    Public CSB164 As New AxSB100PCLib.AxSB100PC
    Public CSB165 As New AxSB100PCLib.AxSB100PC
    Public CSB166 As New AxSB100PCLib.AxSB100PC
    Public CSB167 As New AxSB100PCLib.AxSB100PC
    Public CSB168 As New AxSB100PCLib.AxSB100PC
    Public CSB169 As New AxSB100PCLib.AxSB100PC
    Public CSB170 As New AxSB100PCLib.AxSB100PC
    Public CSB171 As New AxSB100PCLib.AxSB100PC
    Public CSB172 As New AxSB100PCLib.AxSB100PC
    Public CSB173 As New AxSB100PCLib.AxSB100PC
    Public CSB174 As New AxSB100PCLib.AxSB100PC
    Public CSB175 As New AxSB100PCLib.AxSB100PC
    Public CSB176 As New AxSB100PCLib.AxSB100PC
    Public CSB177 As New AxSB100PCLib.AxSB100PC
    Public CSB178 As New AxSB100PCLib.AxSB100PC
    Public CSB179 As New AxSB100PCLib.AxSB100PC
    Public CSB180 As New AxSB100PCLib.AxSB100PC
    Public CSB181 As New AxSB100PCLib.AxSB100PC
    Public CSB182 As New AxSB100PCLib.AxSB100PC
    Public CSB183 As New AxSB100PCLib.AxSB100PC
    Public CSB184 As New AxSB100PCLib.AxSB100PC
    Public CSB185 As New AxSB100PCLib.AxSB100PC
    Public CSB186 As New AxSB100PCLib.AxSB100PC
    Public CSB187 As New AxSB100PCLib.AxSB100PC
    Public CSB188 As New AxSB100PCLib.AxSB100PC
    Public CSB189 As New AxSB100PCLib.AxSB100PC
    Public CSB190 As New AxSB100PCLib.AxSB100PC
    Public CSB191 As New AxSB100PCLib.AxSB100PC
    Public CSB192 As New AxSB100PCLib.AxSB100PC
    Public CSB193 As New AxSB100PCLib.AxSB100PC
    Public CSB194 As New AxSB100PCLib.AxSB100PC
    Public CSB195 As New AxSB100PCLib.AxSB100PC
    Public CSB196 As New AxSB100PCLib.AxSB100PC
    Public CSB197 As New AxSB100PCLib.AxSB100PC
    Public CSB198 As New AxSB100PCLib.AxSB100PC
    Public CSB199 As New AxSB100PCLib.AxSB100PC
    Public CSB200 As New AxSB100PCLib.AxSB100PC
    Public CSB201 As New AxSB100PCLib.AxSB100PC
    Public CSB202 As New AxSB100PCLib.AxSB100PC
    Public CSB203 As New AxSB100PCLib.AxSB100PC
    Public CSB204 As New AxSB100PCLib.AxSB100PC
    Public CSB205 As New AxSB100PCLib.AxSB100PC
    Public CSB206 As New AxSB100PCLib.AxSB100PC
    Public CSB207 As New AxSB100PCLib.AxSB100PC
    Public CSB208 As New AxSB100PCLib.AxSB100PC
    Public CSB209 As New AxSB100PCLib.AxSB100PC
    Public CSB210 As New AxSB100PCLib.AxSB100PC
    Public CSB211 As New AxSB100PCLib.AxSB100PC
    Public CSB212 As New AxSB100PCLib.AxSB100PC
    Public CSB213 As New AxSB100PCLib.AxSB100PC
    Public CSB214 As New AxSB100PCLib.AxSB100PC
    Public CSB215 As New AxSB100PCLib.AxSB100PC
    Public CSB216 As New AxSB100PCLib.AxSB100PC
    Public CSB217 As New AxSB100PCLib.AxSB100PC
    Public CSB218 As New AxSB100PCLib.AxSB100PC
    Public CSB219 As New AxSB100PCLib.AxSB100PC
    Public CSB220 As New AxSB100PCLib.AxSB100PC
    Public CSB221 As New AxSB100PCLib.AxSB100PC
    Public CSB222 As New AxSB100PCLib.AxSB100PC
    Public CSB223 As New AxSB100PCLib.AxSB100PC
    Public CSB224 As New AxSB100PCLib.AxSB100PC
    Public CSB225 As New AxSB100PCLib.AxSB100PC
    Public CSB226 As New AxSB100PCLib.AxSB100PC
    Public CSB227 As New AxSB100PCLib.AxSB100PC
    Public CSB228 As New AxSB100PCLib.AxSB100PC
    Public CSB229 As New AxSB100PCLib.AxSB100PC
    Public CSB230 As New AxSB100PCLib.AxSB100PC
    Public CSB231 As New AxSB100PCLib.AxSB100PC
    Public CSB232 As New AxSB100PCLib.AxSB100PC
    Public CSB233 As New AxSB100PCLib.AxSB100PC
    Public CSB234 As New AxSB100PCLib.AxSB100PC
    Public CSB235 As New AxSB100PCLib.AxSB100PC
    Public CSB236 As New AxSB100PCLib.AxSB100PC
    Public CSB237 As New AxSB100PCLib.AxSB100PC
    Public CSB238 As New AxSB100PCLib.AxSB100PC
    Public CSB239 As New AxSB100PCLib.AxSB100PC
    Public CSB240 As New AxSB100PCLib.AxSB100PC
    Public CSB241 As New AxSB100PCLib.AxSB100PC
    Public CSB242 As New AxSB100PCLib.AxSB100PC
    Public CSB243 As New AxSB100PCLib.AxSB100PC
    Public CSB244 As New AxSB100PCLib.AxSB100PC
    Public CSB245 As New AxSB100PCLib.AxSB100PC
    Public CSB246 As New AxSB100PCLib.AxSB100PC
    Public CSB247 As New AxSB100PCLib.AxSB100PC
    Public CSB248 As New AxSB100PCLib.AxSB100PC
    Public CSB249 As New AxSB100PCLib.AxSB100PC
    Public CSB250 As New AxSB100PCLib.AxSB100PC
    Public CSB251 As New AxSB100PCLib.AxSB100PC
    Public CSB252 As New AxSB100PCLib.AxSB100PC
    Public CSB253 As New AxSB100PCLib.AxSB100PC
    ''' <summary>
    ''' Together with CSB255, this closes the CB block at 256 fields, one for each index of
    ''' ArrControl_CB.
    ''' </summary>
    Public CSB254 As New AxSB100PCLib.AxSB100PC
    ''' <summary>
    ''' This is the last CB slot. Adding slots needs matching changes to ArrControl_CB, the CB loop
    ''' bounds and both CB Select Case blocks.
    ''' </summary>
    Public CSB255 As New AxSB100PCLib.AxSB100PC

    ''' <summary>
    ''' Field CFKnnn is the control for FK slot nnn. Like the CB wrappers, they are created at
    ''' module initialization and are not placed on any form here.
    ''' </summary>
    Public CFK000 As New AxFKAttendLib.AxFKAttend
    ''' <summary>
    ''' The FK wrappers are the last group created. By the time CFK000 exists, all CZ and CB slot
    ''' objects already do.
    ''' </summary>
    Public CFK001 As New AxFKAttendLib.AxFKAttend
    Public CFK002 As New AxFKAttendLib.AxFKAttend
    Public CFK003 As New AxFKAttendLib.AxFKAttend
    Public CFK004 As New AxFKAttendLib.AxFKAttend
    Public CFK005 As New AxFKAttendLib.AxFKAttend
    Public CFK006 As New AxFKAttendLib.AxFKAttend
    Public CFK007 As New AxFKAttendLib.AxFKAttend
    Public CFK008 As New AxFKAttendLib.AxFKAttend
    Public CFK009 As New AxFKAttendLib.AxFKAttend
    Public CFK010 As New AxFKAttendLib.AxFKAttend
    Public CFK011 As New AxFKAttendLib.AxFKAttend
    Public CFK012 As New AxFKAttendLib.AxFKAttend
    Public CFK013 As New AxFKAttendLib.AxFKAttend
    Public CFK014 As New AxFKAttendLib.AxFKAttend
    Public CFK015 As New AxFKAttendLib.AxFKAttend
    Public CFK016 As New AxFKAttendLib.AxFKAttend
    Public CFK017 As New AxFKAttendLib.AxFKAttend
    Public CFK018 As New AxFKAttendLib.AxFKAttend
    Public CFK019 As New AxFKAttendLib.AxFKAttend
    Public CFK020 As New AxFKAttendLib.AxFKAttend
    Public CFK021 As New AxFKAttendLib.AxFKAttend
    Public CFK022 As New AxFKAttendLib.AxFKAttend
    Public CFK023 As New AxFKAttendLib.AxFKAttend
    Public CFK024 As New AxFKAttendLib.AxFKAttend
    Public CFK025 As New AxFKAttendLib.AxFKAttend
    Public CFK026 As New AxFKAttendLib.AxFKAttend
    Public CFK027 As New AxFKAttendLib.AxFKAttend
    Public CFK028 As New AxFKAttendLib.AxFKAttend
    Public CFK029 As New AxFKAttendLib.AxFKAttend
    Public CFK030 As New AxFKAttendLib.AxFKAttend
    Public CFK031 As New AxFKAttendLib.AxFKAttend
    Public CFK032 As New AxFKAttendLib.AxFKAttend
    Public CFK033 As New AxFKAttendLib.AxFKAttend
    Public CFK034 As New AxFKAttendLib.AxFKAttend
    Public CFK035 As New AxFKAttendLib.AxFKAttend
    Public CFK036 As New AxFKAttendLib.AxFKAttend
    Public CFK037 As New AxFKAttendLib.AxFKAttend
    Public CFK038 As New AxFKAttendLib.AxFKAttend
    Public CFK039 As New AxFKAttendLib.AxFKAttend
    Public CFK040 As New AxFKAttendLib.AxFKAttend
    Public CFK041 As New AxFKAttendLib.AxFKAttend
    Public CFK042 As New AxFKAttendLib.AxFKAttend
    Public CFK043 As New AxFKAttendLib.AxFKAttend
    Public CFK044 As New AxFKAttendLib.AxFKAttend
    Public CFK045 As New AxFKAttendLib.AxFKAttend
    Public CFK046 As New AxFKAttendLib.AxFKAttend
    Public CFK047 As New AxFKAttendLib.AxFKAttend
    Public CFK048 As New AxFKAttendLib.AxFKAttend
    Public CFK049 As New AxFKAttendLib.AxFKAttend
    Public CFK050 As New AxFKAttendLib.AxFKAttend
    Public CFK051 As New AxFKAttendLib.AxFKAttend
    Public CFK052 As New AxFKAttendLib.AxFKAttend
    Public CFK053 As New AxFKAttendLib.AxFKAttend
    Public CFK054 As New AxFKAttendLib.AxFKAttend
    Public CFK055 As New AxFKAttendLib.AxFKAttend
    Public CFK056 As New AxFKAttendLib.AxFKAttend
    Public CFK057 As New AxFKAttendLib.AxFKAttend
    Public CFK058 As New AxFKAttendLib.AxFKAttend
    Public CFK059 As New AxFKAttendLib.AxFKAttend
    Public CFK060 As New AxFKAttendLib.AxFKAttend
    Public CFK061 As New AxFKAttendLib.AxFKAttend
    Public CFK062 As New AxFKAttendLib.AxFKAttend
    Public CFK063 As New AxFKAttendLib.AxFKAttend
    Public CFK064 As New AxFKAttendLib.AxFKAttend
    Public CFK065 As New AxFKAttendLib.AxFKAttend
    Public CFK066 As New AxFKAttendLib.AxFKAttend
    Public CFK067 As New AxFKAttendLib.AxFKAttend
    Public CFK068 As New AxFKAttendLib.AxFKAttend
    Public CFK069 As New AxFKAttendLib.AxFKAttend
    Public CFK070 As New AxFKAttendLib.AxFKAttend
    Public CFK071 As New AxFKAttendLib.AxFKAttend
    Public CFK072 As New AxFKAttendLib.AxFKAttend
    Public CFK073 As New AxFKAttendLib.AxFKAttend
    Public CFK074 As New AxFKAttendLib.AxFKAttend
    Public CFK075 As New AxFKAttendLib.AxFKAttend
    Public CFK076 As New AxFKAttendLib.AxFKAttend
    Public CFK077 As New AxFKAttendLib.AxFKAttend
    Public CFK078 As New AxFKAttendLib.AxFKAttend
    Public CFK079 As New AxFKAttendLib.AxFKAttend
    Public CFK080 As New AxFKAttendLib.AxFKAttend
    Public CFK081 As New AxFKAttendLib.AxFKAttend
    Public CFK082 As New AxFKAttendLib.AxFKAttend
    Public CFK083 As New AxFKAttendLib.AxFKAttend
    Public CFK084 As New AxFKAttendLib.AxFKAttend
    Public CFK085 As New AxFKAttendLib.AxFKAttend
    Public CFK086 As New AxFKAttendLib.AxFKAttend
    Public CFK087 As New AxFKAttendLib.AxFKAttend
    Public CFK088 As New AxFKAttendLib.AxFKAttend
    Public CFK089 As New AxFKAttendLib.AxFKAttend
    Public CFK090 As New AxFKAttendLib.AxFKAttend
    Public CFK091 As New AxFKAttendLib.AxFKAttend
    Public CFK092 As New AxFKAttendLib.AxFKAttend
    Public CFK093 As New AxFKAttendLib.AxFKAttend
    Public CFK094 As New AxFKAttendLib.AxFKAttend
    Public CFK095 As New AxFKAttendLib.AxFKAttend
    Public CFK096 As New AxFKAttendLib.AxFKAttend
    Public CFK097 As New AxFKAttendLib.AxFKAttend
    Public CFK098 As New AxFKAttendLib.AxFKAttend
    Public CFK099 As New AxFKAttendLib.AxFKAttend
    ''' <summary>
    ''' This field is Public and writable, so assigning CFK100 directly has the same effect on later
    ''' FK lookups as SetFpControl_FK for the device in slot 100.
    ''' </summary>
    Public CFK100 As New AxFKAttendLib.AxFKAttend
    Public CFK101 As New AxFKAttendLib.AxFKAttend
    Public CFK102 As New AxFKAttendLib.AxFKAttend
    Public CFK103 As New AxFKAttendLib.AxFKAttend
    Public CFK104 As New AxFKAttendLib.AxFKAttend
    Public CFK105 As New AxFKAttendLib.AxFKAttend
    Public CFK106 As New AxFKAttendLib.AxFKAttend
    Public CFK107 As New AxFKAttendLib.AxFKAttend
    Public CFK108 As New AxFKAttendLib.AxFKAttend
    Public CFK109 As New AxFKAttendLib.AxFKAttend
    Public CFK110 As New AxFKAttendLib.AxFKAttend
    Public CFK111 As New AxFKAttendLib.AxFKAttend
    Public CFK112 As New AxFKAttendLib.AxFKAttend
    Public CFK113 As New AxFKAttendLib.AxFKAttend
    Public CFK114 As New AxFKAttendLib.AxFKAttend
    Public CFK115 As New AxFKAttendLib.AxFKAttend
    Public CFK116 As New AxFKAttendLib.AxFKAttend
    Public CFK117 As New AxFKAttendLib.AxFKAttend
    Public CFK118 As New AxFKAttendLib.AxFKAttend
    Public CFK119 As New AxFKAttendLib.AxFKAttend
    Public CFK120 As New AxFKAttendLib.AxFKAttend
    Public CFK121 As New AxFKAttendLib.AxFKAttend
    Public CFK122 As New AxFKAttendLib.AxFKAttend
    Public CFK123 As New AxFKAttendLib.AxFKAttend
    Public CFK124 As New AxFKAttendLib.AxFKAttend
    Public CFK125 As New AxFKAttendLib.AxFKAttend
    Public CFK126 As New AxFKAttendLib.AxFKAttend
    Public CFK127 As New AxFKAttendLib.AxFKAttend
    Public CFK128 As New AxFKAttendLib.AxFKAttend
    Public CFK129 As New AxFKAttendLib.AxFKAttend
    Public CFK130 As New AxFKAttendLib.AxFKAttend
    Public CFK131 As New AxFKAttendLib.AxFKAttend
    Public CFK132 As New AxFKAttendLib.AxFKAttend
    Public CFK133 As New AxFKAttendLib.AxFKAttend
    Public CFK134 As New AxFKAttendLib.AxFKAttend
    Public CFK135 As New AxFKAttendLib.AxFKAttend
    Public CFK136 As New AxFKAttendLib.AxFKAttend
    Public CFK137 As New AxFKAttendLib.AxFKAttend
    Public CFK138 As New AxFKAttendLib.AxFKAttend
    Public CFK139 As New AxFKAttendLib.AxFKAttend
    Public CFK140 As New AxFKAttendLib.AxFKAttend
    Public CFK141 As New AxFKAttendLib.AxFKAttend
    Public CFK142 As New AxFKAttendLib.AxFKAttend
    Public CFK143 As New AxFKAttendLib.AxFKAttend
    Public CFK144 As New AxFKAttendLib.AxFKAttend
    Public CFK145 As New AxFKAttendLib.AxFKAttend
    Public CFK146 As New AxFKAttendLib.AxFKAttend
    Public CFK147 As New AxFKAttendLib.AxFKAttend
    Public CFK148 As New AxFKAttendLib.AxFKAttend
    Public CFK149 As New AxFKAttendLib.AxFKAttend
    Public CFK150 As New AxFKAttendLib.AxFKAttend
    Public CFK151 As New AxFKAttendLib.AxFKAttend
    Public CFK152 As New AxFKAttendLib.AxFKAttend
    Public CFK153 As New AxFKAttendLib.AxFKAttend
    Public CFK154 As New AxFKAttendLib.AxFKAttend
    Public CFK155 As New AxFKAttendLib.AxFKAttend
    Public CFK156 As New AxFKAttendLib.AxFKAttend
    Public CFK157 As New AxFKAttendLib.AxFKAttend
    Public CFK158 As New AxFKAttendLib.AxFKAttend
    Public CFK159 As New AxFKAttendLib.AxFKAttend
    Public CFK160 As New AxFKAttendLib.AxFKAttend
    Public CFK161 As New AxFKAttendLib.AxFKAttend
    Public CFK162 As New AxFKAttendLib.AxFKAttend
    Public CFK163 As New AxFKAttendLib.AxFKAttend
    Public CFK164 As New AxFKAttendLib.AxFKAttend
    Public CFK165 As New AxFKAttendLib.AxFKAttend
    Public CFK166 As New AxFKAttendLib.AxFKAttend
    Public CFK167 As New AxFKAttendLib.AxFKAttend
    Public CFK168 As New AxFKAttendLib.AxFKAttend
    Public CFK169 As New AxFKAttendLib.AxFKAttend
    Public CFK170 As New AxFKAttendLib.AxFKAttend
    Public CFK171 As New AxFKAttendLib.AxFKAttend
    Public CFK172 As New AxFKAttendLib.AxFKAttend
    Public CFK173 As New AxFKAttendLib.AxFKAttend
    Public CFK174 As New AxFKAttendLib.AxFKAttend
    Public CFK175 As New AxFKAttendLib.AxFKAttend
    Public CFK176 As New AxFKAttendLib.AxFKAttend
    Public CFK177 As New AxFKAttendLib.AxFKAttend
    Public CFK178 As New AxFKAttendLib.AxFKAttend
    Public CFK179 As New AxFKAttendLib.AxFKAttend
    Public CFK180 As New AxFKAttendLib.AxFKAttend
    Public CFK181 As New AxFKAttendLib.AxFKAttend
    Public CFK182 As New AxFKAttendLib.AxFKAttend
    Public CFK183 As New AxFKAttendLib.AxFKAttend
    Public CFK184 As New AxFKAttendLib.AxFKAttend
    Public CFK185 As New AxFKAttendLib.AxFKAttend
    Public CFK186 As New AxFKAttendLib.AxFKAttend
    Public CFK187 As New AxFKAttendLib.AxFKAttend
    Public CFK188 As New AxFKAttendLib.AxFKAttend
    Public CFK189 As New AxFKAttendLib.AxFKAttend
    Public CFK190 As New AxFKAttendLib.AxFKAttend
    Public CFK191 As New AxFKAttendLib.AxFKAttend
    Public CFK192 As New AxFKAttendLib.AxFKAttend
    Public CFK193 As New AxFKAttendLib.AxFKAttend
    Public CFK194 As New AxFKAttendLib.AxFKAttend
    Public CFK195 As New AxFKAttendLib.AxFKAttend
    Public CFK196 As New AxFKAttendLib.AxFKAttend
    Public CFK197 As New AxFKAttendLib.AxFKAttend
    Public CFK198 As New AxFKAttendLib.AxFKAttend
    Public CFK199 As New AxFKAttendLib.AxFKAttend
    Public CFK200 As New AxFKAttendLib.AxFKAttend
    Public CFK201 As New AxFKAttendLib.AxFKAttend
    Public CFK202 As New AxFKAttendLib.AxFKAttend
    Public CFK203 As New AxFKAttendLib.AxFKAttend
    Public CFK204 As New AxFKAttendLib.AxFKAttend
    Public CFK205 As New AxFKAttendLib.AxFKAttend
    Public CFK206 As New AxFKAttendLib.AxFKAttend
    Public CFK207 As New AxFKAttendLib.AxFKAttend
    Public CFK208 As New AxFKAttendLib.AxFKAttend
    Public CFK209 As New AxFKAttendLib.AxFKAttend
    Public CFK210 As New AxFKAttendLib.AxFKAttend
    Public CFK211 As New AxFKAttendLib.AxFKAttend
    Public CFK212 As New AxFKAttendLib.AxFKAttend
    Public CFK213 As New AxFKAttendLib.AxFKAttend
    Public CFK214 As New AxFKAttendLib.AxFKAttend
    Public CFK215 As New AxFKAttendLib.AxFKAttend
    Public CFK216 As New AxFKAttendLib.AxFKAttend
    Public CFK217 As New AxFKAttendLib.AxFKAttend
    Public CFK218 As New AxFKAttendLib.AxFKAttend
    Public CFK219 As New AxFKAttendLib.AxFKAttend
    Public CFK220 As New AxFKAttendLib.AxFKAttend
    Public CFK221 As New AxFKAttendLib.AxFKAttend
    Public CFK222 As New AxFKAttendLib.AxFKAttend
    Public CFK223 As New AxFKAttendLib.AxFKAttend
    Public CFK224 As New AxFKAttendLib.AxFKAttend
    Public CFK225 As New AxFKAttendLib.AxFKAttend
    Public CFK226 As New AxFKAttendLib.AxFKAttend
    Public CFK227 As New AxFKAttendLib.AxFKAttend
    Public CFK228 As New AxFKAttendLib.AxFKAttend
    Public CFK229 As New AxFKAttendLib.AxFKAttend
    Public CFK230 As New AxFKAttendLib.AxFKAttend
    Public CFK231 As New AxFKAttendLib.AxFKAttend
    Public CFK232 As New AxFKAttendLib.AxFKAttend
    Public CFK233 As New AxFKAttendLib.AxFKAttend
    Public CFK234 As New AxFKAttendLib.AxFKAttend
    Public CFK235 As New AxFKAttendLib.AxFKAttend
    Public CFK236 As New AxFKAttendLib.AxFKAttend
    Public CFK237 As New AxFKAttendLib.AxFKAttend
    Public CFK238 As New AxFKAttendLib.AxFKAttend
    Public CFK239 As New AxFKAttendLib.AxFKAttend
    Public CFK240 As New AxFKAttendLib.AxFKAttend
    Public CFK241 As New AxFKAttendLib.AxFKAttend
    Public CFK242 As New AxFKAttendLib.AxFKAttend
    Public CFK243 As New AxFKAttendLib.AxFKAttend
    Public CFK244 As New AxFKAttendLib.AxFKAttend
    Public CFK245 As New AxFKAttendLib.AxFKAttend
    Public CFK246 As New AxFKAttendLib.AxFKAttend
    Public CFK247 As New AxFKAttendLib.AxFKAttend
    Public CFK248 As New AxFKAttendLib.AxFKAttend
    Public CFK249 As New AxFKAttendLib.AxFKAttend
    Public CFK250 As New AxFKAttendLib.AxFKAttend
    Public CFK251 As New AxFKAttendLib.AxFKAttend
    Public CFK252 As New AxFKAttendLib.AxFKAttend
    Public CFK253 As New AxFKAttendLib.AxFKAttend
    ''' <summary>
    ''' With CFK255 below, the FK block covers suffixes 000 to 255, one field per index of
    ''' ArrControl_FK.
    ''' </summary>
    Public CFK254 As New AxFKAttendLib.AxFKAttend
    ''' <summary>
    ''' This is the last FK slot. Adding slots needs matching changes to ArrControl_FK, the FK loop
    ''' bounds and both FK Select Case blocks.
    ''' </summary>
    Public CFK255 As New AxFKAttendLib.AxFKAttend
#End Region

End Module
