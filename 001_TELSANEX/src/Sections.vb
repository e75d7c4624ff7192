' Declares fixed binary record layouts: each class pins every field to an explicit byte offset and
' a total size, so marshaling an instance to or from unmanaged memory yields packed records with
' no alignment padding.
Imports System.Runtime.InteropServices

''' <summary>
''' Offsets run 1 + 1 + 4 × 4 = 18, matching Size; CharSet has no effect here because no field is a
''' string or character.
''' </summary>
<StructLayout(LayoutKind.Explicit, Size:=18, CharSet:=CharSet.Auto), Serializable()> _
Friend Class Sect3
    <FieldOffset(0)> Public FirstState As Byte   '1-
    <FieldOffset(1)> Public SecondState As Byte  '2-
    <FieldOffset(2)> Public LoZipCode As UInteger   '4-
    <FieldOffset(6)> Public HiZipCode As UInteger   '4-
    <FieldOffset(10)> Public BaseCode As UInteger    '4-
    <FieldOffset(14)> Public RateAdj As UInteger     '4-
End Class

<StructLayout(LayoutKind.Explicit, Size:=10)> _
Friend Class Sect4
    <FieldOffset(0)> Public BaseCode1 As UShort
    <FieldOffset(2)> Public BaseCode2 As UShort
    <FieldOffset(4)> Public Schedule As UShort
    ''' <summary>
    ''' The field at offset 6 takes 4 bytes, ending exactly at Size 10, although 6 is not a 4-byte
    ''' boundary.
    ''' </summary>
    <FieldOffset(6)> Public BaseRate As UInteger
End Class

<StructLayout(LayoutKind.Explicit, Size:=76)> _
Friend Class Sect5
    <FieldOffset(0)> Public Schedule As UShort
    <FieldOffset(2)> Public ClassValue As UShort
    ''' <summary>
    ''' Nine Doubles step by 8 bytes from offset 4, so the last ends at 68 + 8 = 76.
    ''' </summary>
    <FieldOffset(4)> Public WeightBelow5C As Double
    <FieldOffset(12)> Public Weight5C As Double
    <FieldOffset(20)> Public Weight1M As Double
    <FieldOffset(28)> Public Weight2M As Double
    <FieldOffset(36)> Public Weight5M As Double
    <FieldOffset(44)> Public Weight10M As Double
    <FieldOffset(52)> Public Weight20M As Double
    <FieldOffset(60)> Public Weight30M As Double
    <FieldOffset(68)> Public Weight40M As Double

End Class

<StructLayout(LayoutKind.Explicit, Size:=6)> _
Friend Class MultiplierEntry
    <FieldOffset(0)> Public Schedule As UShort
    <FieldOffset(2)> Public Multiplier As Single
End Class

''' <summary>
''' The record runs 2 + 4 + 4 × 4 = 22 bytes.
''' </summary>
<StructLayout(LayoutKind.Explicit, Size:=22)> _
Friend Class Min
    <FieldOffset(0)> Public Schedule As UShort '2-
    <FieldOffset(2)> Public Formula As Single '4-
    <FieldOffset(6)> Public MinWeight As UInteger '4-
    <FieldOffset(10)> Public MaxWeight As UInteger '4-
    <FieldOffset(14)> Public MinMin As UInteger '4-
    <FieldOffset(18)> Public MaxMin As UInteger '4-
End Class

''' <summary>
''' Five 4-byte fields, 5 × 4 = 20 bytes.
''' </summary>
<StructLayout(LayoutKind.Explicit, Size:=20)> _
Friend Class ZoneTransfer
    <FieldOffset(0)> Public OriginZip As UInteger
    <FieldOffset(4)> Public OriginRange As UInteger
    <FieldOffset(8)> Public DestZip As UInteger
    <FieldOffset(12)> Public DestRange As UInteger
    <FieldOffset(16)> Public Factor As UInteger
End Class
