' Part of the reader stand-in: the tags file.
' One entry a line: a kind, then key=value fields; '#' starts a comment.
'   reader  module=4001 version=318 date=240101 mux=4 sig=C0
'   15693   uid=E004010000000001 ant=1 blocks=28 size=4 afi=00 dsfid=00 data=0011223344...
'   felica  idm=0102030405060708 pmm=0120220427674EFF sc=0003 ant=1 blocks=16 data=... services=0009,000B
'           product=<hex> status=<hex> container=<16 bytes hex>
'   lites   idm=0112040506070809 ck=00112233445566778899AABBCCDDEEFF ckv=0001 ant=1 data=...
'   typea   uid=04A1B2C3D4E5F6 atqa=4400 sak=00 keya=FFFFFFFFFFFF keyb=... ant=1 data=<16-byte blocks>
'   sri     uid=D002... ant=1 data=<4-byte blocks>
'   iso7816 atr=3B... apdu.00A4040000=9000 ...   (the contact slot: ATR and the answer to each APDU)
'   m3      epc=3000... tid=E280... handle=0001 user=... kill=00000000 access=00000000 ant=1
'   typeb   pupi=... pin1=1234 pin2=5678 MF.2F01=<hex> DF1.0001=<hex>*880 ... (files by DF and EF id, *size zero-fills)
'   15693   ... path=1,2 step=1500   (moves in front of the antennas in turn, step ms each)
Imports System.IO

Public Class TagFile
    Public ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly Tags As New List(Of Tag)

    Public Shared Function Load(path As String) As TagFile
        Dim file As New TagFile
        For Each raw As String In System.IO.File.ReadAllLines(path)
            Dim line As String = raw
            If line.Contains("#") Then line = line.Substring(0, line.IndexOf("#"c))
            Dim parts As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length = 0 Then Continue For
            Dim fields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each p As String In parts.Skip(1)
                Dim eq As Integer = p.IndexOf("="c)
                If eq > 0 Then fields(p.Substring(0, eq)) = p.Substring(eq + 1)
            Next
            Select Case parts(0).ToLowerInvariant()
                Case "reader"
                    For Each kv In fields
                        file.Settings(kv.Key) = kv.Value
                    Next
                Case "15693"
                    file.Tags.Add(New Tag15693(fields))
                Case "felica"
                    file.Tags.Add(New TagFeliCa(fields))
                Case "lites"
                    file.Tags.Add(New TagLiteS(fields))
                Case "typea"
                    file.Tags.Add(New TagTypeA(fields))
                Case "typeb"
                    file.Tags.Add(New TagTypeB(fields))
                Case "sri"
                    file.Tags.Add(New TagSri(fields))
                Case "iso7816"
                    file.Tags.Add(New TagIso7816(fields))
                Case "m3"
                    file.Tags.Add(New TagM3(fields))
                Case Else
                    Throw New InvalidDataException("unknown tag kind: " & parts(0))
            End Select
        Next
        Return file
    End Function

    Public Function Setting(key As String, defaultValue As String) As String
        If Settings.ContainsKey(key) Then Return Settings(key)
        Return defaultValue
    End Function

    ''' <summary>Hex text to bytes ("" gives an empty array).</summary>
    Public Shared Function HexBytes(text As String) As Byte()
        text = text.Replace(" ", "").Replace("-", "")
        Dim b(text.Length \ 2 - 1) As Byte
        For i As Integer = 0 To b.Length - 1
            b(i) = Convert.ToByte(text.Substring(i * 2, 2), 16)
        Next
        Return b
    End Function
End Class

''' <summary>A card or label of any kind; Antenna 0 stands in front of every antenna.</summary>
Public MustInherit Class Tag
    Public Antenna As Integer

    Protected Sub New(fields As Dictionary(Of String, String))
        Antenna = CInt(Field(fields, "ant", "0"))
    End Sub

    Protected Shared Function Field(fields As Dictionary(Of String, String), key As String, defaultValue As String) As String
        If fields.ContainsKey(key) Then Return fields(key)
        Return defaultValue
    End Function
End Class

''' <summary>An ISO15693 label: UID (written most significant byte first), block memory, AFI, DSFID.</summary>
Public Class Tag15693
    Inherits Tag

    Public Uid As Long
    Public BlockSize As Integer
    Public BlockCount As Integer
    Public Memory As Byte()
    Public Locked As Boolean()
    Public Afi As Byte
    Public Dsfid As Byte
    Public AfiLocked As Boolean
    Public DsfidLocked As Boolean
    Public Quiet As Boolean

    Private ReadOnly m_Path As Integer()
    Private ReadOnly m_Step As Integer
    Private Shared ReadOnly Started As Date = Date.Now

    ''' <summary>The antenna the label is in front of now (it may move along its path).</summary>
    Public Function AntennaNow() As Integer
        If m_Path.Length = 0 Then Return Antenna
        Return m_Path(CInt((Date.Now - Started).TotalMilliseconds \ m_Step) Mod m_Path.Length)
    End Function

    Public Sub New(fields As Dictionary(Of String, String))
        MyBase.New(fields)
        m_Path = Field(fields, "path", "").Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(a) CInt(a)).ToArray()
        m_Step = CInt(Field(fields, "step", "1500"))
        Uid = Convert.ToInt64(Field(fields, "uid", "E004010000000001"), 16)
        BlockCount = CInt(Field(fields, "blocks", "28"))
        BlockSize = CInt(Field(fields, "size", "4"))
        Afi = Convert.ToByte(Field(fields, "afi", "00"), 16)
        Dsfid = Convert.ToByte(Field(fields, "dsfid", "00"), 16)
        ReDim Memory(BlockCount * BlockSize - 1)
        ReDim Locked(BlockCount - 1)
        Dim init As Byte() = TagFile.HexBytes(Field(fields, "data", ""))
        Array.Copy(init, Memory, Math.Min(init.Length, Memory.Length))
    End Sub

    ''' <summary>The UID as sent on the wire, least significant byte first.</summary>
    Public Function UidBytes() As Byte()
        Return BitConverter.GetBytes(Uid)
    End Function
End Class

''' <summary>A FeliCa card: IDm, PMm, system code and 16-byte blocks (read and written without encryption).</summary>
Public Class TagFeliCa
    Inherits Tag

    Public IDm As Byte()
    Public PMm As Byte()
    Public SystemCode As Integer
    Public Blocks As New Dictionary(Of Integer, Byte())
    ' service codes (in order, for the search), product information, system status, container issuer information
    Public Services As Integer()
    Public Product, Status, Container As Byte()

    Public Sub New(fields As Dictionary(Of String, String), Optional defaultPmm As String = "0120220427674EFF", Optional defaultSc As String = "0003", Optional blockCount As Integer = 16)
        MyBase.New(fields)
        IDm = TagFile.HexBytes(Field(fields, "idm", "0102030405060708"))
        PMm = TagFile.HexBytes(Field(fields, "pmm", defaultPmm))
        SystemCode = Convert.ToInt32(Field(fields, "sc", defaultSc), 16)
        Services = Field(fields, "services", "0009").Split(","c).Select(Function(c) Convert.ToInt32(c, 16)).ToArray()
        Product = TagFile.HexBytes(Field(fields, "product", ""))
        Status = TagFile.HexBytes(Field(fields, "status", ""))
        Container = TagFile.HexBytes(Field(fields, "container", "00000000000000000000000000000000"))
        Dim init As Byte() = TagFile.HexBytes(Field(fields, "data", ""))
        For b As Integer = 0 To CInt(Field(fields, "blocks", CStr(blockCount))) - 1
            Dim block(15) As Byte
            If b * 16 < init.Length Then Array.Copy(init, b * 16, block, 0, Math.Min(16, init.Length - b * 16))
            Blocks(b) = block
        Next
    End Sub
End Class

''' <summary>
''' A FeliCa Lite-S card: S_PAD0-13 (the data), REG, and the system blocks RC, ID, CKV, CK, MC, WCNT,
''' MAC_A, STATE with card key CK (ck=, ckv=, mc= in the tags file).
''' </summary>
Public Class TagLiteS
    Inherits TagFeliCa

    Public CK As Byte()
    Public RC As Byte() = New Byte(15) {}
    Public SK As Byte() = New Byte(15) {}
    Public WCNT As Integer
    Public Authenticated As Boolean

    Public Sub New(fields As Dictionary(Of String, String))
        MyBase.New(fields, "00F1000000014300", "88B4", 15)
        CK = TagFile.HexBytes(Field(fields, "ck", "00112233445566778899AABBCCDDEEFF"))
        Dim ckv(15) As Byte
        TagFile.HexBytes(Field(fields, "ckv", "0000")).CopyTo(ckv, 0)
        Blocks(&H86) = ckv
        Dim mc(15) As Byte
        TagFile.HexBytes(Field(fields, "mc", "FFFFFF00000000000000000000000000")).CopyTo(mc, 0)
        Blocks(&H88) = mc
        Dim id(15) As Byte
        IDm.CopyTo(id, 0)
        Blocks(&H82) = id
        Blocks(&H92) = New Byte(15) {}
    End Sub
End Class

''' <summary>An ISO14443 Type A card: UID, ATQA, SAK (multi-polling only).</summary>
Public Class TagTypeA
    Inherits Tag

    Public Uid As Byte()
    Public Atqa As Byte()
    Public Sak As Byte
    Public KeyA, KeyB As Byte()
    Public Memory(64 * 16 - 1) As Byte
    Public AuthSector As Integer = -1

    Public Sub New(fields As Dictionary(Of String, String))
        MyBase.New(fields)
        Uid = TagFile.HexBytes(Field(fields, "uid", "04A1B2C3D4E5F6"))
        Atqa = TagFile.HexBytes(Field(fields, "atqa", "4400"))
        Sak = Convert.ToByte(Field(fields, "sak", "00"), 16)
        KeyA = TagFile.HexBytes(Field(fields, "keya", "FFFFFFFFFFFF"))
        KeyB = TagFile.HexBytes(Field(fields, "keyb", "FFFFFFFFFFFF"))
        TagFile.HexBytes(Field(fields, "data", "")).CopyTo(Memory, 0)
    End Sub
End Class

''' <summary>
''' An ISO14443 Type B card with an ISO7816 file system: DFs by AID (DF1 A0 00 00 02 31 01, DF2 ...31 02,
''' DF3 ...48 03), EFs by id, PIN1/PIN2 behind MF EF 0001/0002 with a retry count. DF1 needs PIN1,
''' DF1 EF 0002/0006 and DF2 need PIN2.
''' </summary>
Public Class TagTypeB
    Inherits Tag

    Public Pupi As Byte()
    Public Pins As New Dictionary(Of String, String)
    Public Tries As New Dictionary(Of String, Integer)
    Public Files As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
    Public CurrentDF As String = "MF"
    Public CurrentEF As String
    Public Verified As New HashSet(Of String)
    ' block memory for the Type B read and write commands, and their timing parameters
    Public Memory(1023) As Byte
    Public Params As Byte() = {0, 0, 0, 0}

    Public Sub New(fields As Dictionary(Of String, String))
        MyBase.New(fields)
        Pupi = TagFile.HexBytes(Field(fields, "pupi", "0102030405060708090A0B0C"))
        Pins("0001") = Field(fields, "pin1", "1234")
        Pins("0002") = Field(fields, "pin2", "5678")
        TagFile.HexBytes(Field(fields, "mem", "")).CopyTo(Memory, 0)
        For Each kv In fields
            ' hex[*size]: the file's bytes, zero-filled to size
            Dim parts As String() = kv.Value.Split("*"c)
            If kv.Key.Contains(".") Then Files(kv.Key) = TagFile.HexBytes(parts(0)).Concat(New Byte(Math.Max(0, If(parts.Length > 1, CInt(parts(1)), 0) - parts(0).Length \ 2) - 1) {}).ToArray()
        Next
        Reset()
    End Sub

    ''' <summary>A new session: MF selected, no PIN verified.</summary>
    Public Sub Reset()
        CurrentDF = "MF"
        CurrentEF = Nothing
        Verified.Clear()
        For Each k As String In Pins.Keys
            If Not Tries.ContainsKey(k) Then Tries(k) = 3
        Next
    End Sub
End Class

''' <summary>An ST SRI card: 64-bit UID and 4-byte blocks.</summary>
Public Class TagSri
    Inherits Tag

    Public Uid As Long
    Public Memory(127) As Byte

    Public Sub New(fields As Dictionary(Of String, String))
        MyBase.New(fields)
        Uid = Convert.ToInt64(Field(fields, "uid", "D002000000000001"), 16)
        TagFile.HexBytes(Field(fields, "data", "")).CopyTo(Memory, 0)
    End Sub
End Class

''' <summary>The card in the ISO7816 contact slot: its ATR and the answer to each APDU (apdu.HEX=HEX).</summary>
Public Class TagIso7816
    Inherits Tag

    Public Atr As Byte()
    Public Answers As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)

    Public Sub New(fields As Dictionary(Of String, String))
        MyBase.New(fields)
        Atr = TagFile.HexBytes(Field(fields, "atr", "3B00"))
        For Each kv In fields.Where(Function(f) f.Key.StartsWith("apdu.", StringComparison.OrdinalIgnoreCase))
            Answers(kv.Key.Substring(5)) = TagFile.HexBytes(kv.Value)
        Next
    End Sub
End Class

''' <summary>An ISO18000-3 Mode 3 tag: memory banks 0 (kill and access passwords), 1 (EPC), 2 (TID), 3 (user), a handle.</summary>
Public Class TagM3
    Inherits Tag

    Public Banks As Byte()() = New Byte(3)() {}
    Public Handle As Byte()
    Public Locked As Boolean
    Public Killed As Boolean

    Public Sub New(fields As Dictionary(Of String, String))
        MyBase.New(fields)
        Banks(0) = TagFile.HexBytes(Field(fields, "kill", "00000000") & Field(fields, "access", "00000000"))
        Banks(1) = TagFile.HexBytes(Field(fields, "epc", "300000000000000000000001"))
        Banks(2) = TagFile.HexBytes(Field(fields, "tid", "E28011000000000000000001"))
        Banks(3) = TagFile.HexBytes(Field(fields, "user", "0000000000000000"))
        Handle = TagFile.HexBytes(Field(fields, "handle", "0001"))
    End Sub

    ''' <summary>The tag's name as an id type puts it on the wire: EPC with its length (1, and 0), TID (2), handle (4).</summary>
    Public Function Id(idType As Byte) As Byte()
        If idType = 2 Then Return Banks(2).Take(12).ToArray()
        If idType = 4 Then Return Handle
        Return Reader.Concat({CByte(Banks(1).Length)}, Banks(1))
    End Function

    ''' <summary>The kill (offset 0) or access (offset 4) password.</summary>
    Public Function Password(offset As Integer) As Byte()
        Return Banks(0).Skip(offset).Take(4).ToArray()
    End Function

    ''' <summary>Words of a bank, or Nothing past its end.</summary>
    Public Function Read(bank As Integer, address As Integer, words As Integer) As Byte()
        If bank > 3 OrElse (address + words) * 2 > Banks(bank).Length Then Return Nothing
        Return Banks(bank).Skip(address * 2).Take(words * 2).ToArray()
    End Function
End Class
