''' <summary>
''' Defines packed, byte-exact record layouts and reads single records out of the in-memory buffers
''' pBuffer1 through pBuffer12 by record number. Each fnc_GetData function gets the record size from
''' Marshal.SizeOf and copies that many elements, starting at (wNo - 1) times the size, into a
''' temporary unmanaged block. It then rebuilds the structure with PtrToStructure and frees the
''' block. Record numbers are 1-based, and each buffer is treated as a flat run of same-sized
''' records. fnc_GetData6 also stores a decoded name in pNAM, and fnc_GetData10 and fnc_GetData12
''' both overwrite pDat, so those shared fields hold whatever the latest call read.
''' </summary>
Public Class clsGetData
    ''' <summary>
    ''' Pack:=1 removes alignment padding, so the fields sit back to back: 1 + 2 + 1 = 4 bytes per
    ''' entry, the unit size of the 850-entry SIREC array in SIDX2.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure SIDX1 '１レコードの構造体
        Dim SIPN1 As Byte
        Dim SIPN2 As Short
        Dim SIDEC As Byte
    End Structure
    ''' <summary>
    ''' With Pack:=1 the record is 2 + 850 × 4 + 4 + 50 = 3456 bytes, so fnc_GetData1(3) starts
    ''' copying at (3 - 1) × 3456 = 6912 in pBuffer1.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure SIDX2   'メインIDX & サブIDX１
        Dim SICNT As Short  ' スプレッドの項目数
        ''' <summary>
        ''' VBFixedArray(849) sets upper bound 849, i.e. 850 elements, matching SizeConst:=850; the
        ''' two must change together or the VB array length and the marshalled size disagree.
        ''' </summary>
        <VBFixedArray(849), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=850)> Dim SIREC() As SIDX1
        Dim SIEAD As Integer
        <VBFixedArray(49), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=50)> Dim SIFIL() As Byte
        ''' <summary>
        ''' Sizes the arrays to the same element counts as their SizeConst for instances declared in
        ''' code; records returned by fnc_GetData1 get their arrays from PtrToStructure instead.
        ''' </summary>
        Public Sub Initialize()
            ReDim SIREC(849)
            ReDim SIFIL(49)
        End Sub
    End Structure

    '   ＭＩＤＸレコード定義
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure MIDXB
        Dim MIITS As Byte
        Dim MIKDd As Short
    End Structure
    ''' <summary>
    ''' Packed size is 1 + 40 × 3 + 1 + 10 × 3 + 8 = 160 bytes per record in pBuffer2; MIDXB and
    ''' MIDXS share the same 3-byte layout.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure MIDX
        Dim MIBCNT As Byte
        <VBFixedArray(39), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=40)> Dim MIBTBL() As MIDXB
        Dim MISCNT As Byte
        <VBFixedArray(9), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=10)> Dim MISTBL() As MIDXS
        <VBFixedArray(7), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8)> Dim MIFIL() As Byte
        Public Sub Initialize()
            ReDim MIBTBL(39)
            ReDim MISTBL(9)
            ReDim MIFIL(7)
        End Sub
    End Structure
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure MIDXS
        Dim MIITS As Byte
        Dim MIKDd As Short
    End Structure

    '   キーﾚｺｰﾄﾞ定義
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure MKEY
        ''' <summary>
        ''' One 4-byte Integer per record, so record wNo of pBuffer4 starts at (wNo - 1) × 4.
        ''' </summary>
        Dim SKADD As Integer
    End Structure

    '   Headerﾚｺｰﾄﾞ定義
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure wData
        ''' <summary>
        ''' A 4-byte Single plus a 2-byte Short gives 6 bytes per entry; wDetail0 holds 25 of them.
        ''' </summary>
        Dim wDsp As Single
        Dim wIts As Short
    End Structure
    ''' <summary>
    ''' Packed size is 2 + 4 + 25 × 6 + 4 = 160 bytes, the same as wHead0, so fnc_GetData6 and
    ''' fnc_GetData61 step through pBuffer6 with the same stride.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure wDetail0
        Dim wFlg As Short
        Dim wPno As Integer
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> Dim wDat() As wData
        <VBFixedArray(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> Dim wFil() As Byte
        Public Sub Initialize()
            ReDim wDat(24)
            ReDim wFil(3)
        End Sub
    End Structure
    ''' <summary>
    ''' Packed size is 2 + 4 + 4 + 1 + 70 + 75 + 1 + 3 = 160 bytes; keeping it equal to wDetail0 is
    ''' what lets both layouts share pBuffer6 offsets.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure wHead0
        Dim wCnt As Short
        Dim wPno As Integer
        Dim wLam As Single
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim wQMK() As Byte
        <VBFixedArray(69), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=70)> Dim wFML() As Byte
        ''' <summary>
        ''' fnc_GetData6 decodes these 75 bytes with code page 932 into pNAM.
        ''' </summary>
        <VBFixedArray(74), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=75)> Dim wNAM() As Byte
        Dim wCmn As Byte
        <VBFixedArray(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> Dim wFil() As Byte
        Public Sub Initialize()
            ReDim wQMK(0)
            ReDim wFML(69)
            ReDim wNAM(74)
            ReDim wFil(2)
        End Sub
    End Structure

    '   ＰＤＦレコード定義
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure wKey0
        ''' <summary>
        ''' One 4-byte Integer per record; it is the record type for pBuffer5, pBuffer9 and
        ''' pBuffer11.
        ''' </summary>
        Dim wAdr As Integer
    End Structure
    ''' <summary>
    ''' Packed size is 1 + 4 + 3 + 5758 × 4 = 23040 bytes, so record 2 starts at 23040 in pBuffer10
    ''' or pBuffer12.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Public Structure wPDF0
        Dim wFlg As Byte
        Dim wPCt As Integer
        ''' <summary>
        ''' Marshalled as 3 bytes (SizeConst:=3 and ReDim wDat(2) agree); fnc_GetData10 and
        ''' fnc_GetData12 decode them into pDat.
        ''' </summary>
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> Dim wDat() As Byte
        <VBFixedArray(5757), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=5758)> Dim wPno() As Integer
        Public Sub Initialize()
            ReDim wDat(2)
            ReDim wPno(5757)
        End Sub
    End Structure
    ''' <summary>
    ''' Returns record wNo (1-based) of pBuffer1. A wNo of 0 or less gives a negative start index,
    ''' and a record running past the end of pBuffer1 makes Marshal.Copy throw; the exception
    ''' reaches the caller.
    ''' </summary>
    Function fnc_GetData1(ByVal wNo As Integer) As SIDX2
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(SIDX2)) 'レコードの長さを獲得
        ' Allocates exactly one record's worth of unmanaged memory as a staging area, because
        ' PtrToStructure reads from a pointer, not from a managed array.
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(SIDX2)))
        ' Copies wlen elements beginning at (wNo - 1) × wlen, which selects record wNo from a flat
        ' run of fixed-length records.
        System.Runtime.InteropServices.Marshal.Copy(pBuffer1, (wNo - 1) * wlen, ip, wlen)
        ' PtrToStructure builds new managed arrays for the ByValArray fields, so the returned
        ' structure does not refer to ip and stays valid after the free below.
        fnc_GetData1 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(SIDX2))
        ' Each function here frees its staging block only after the result has been built from it.
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
    End Function
    ''' <summary>
    ''' Same steps as fnc_GetData1, on pBuffer2 with 160-byte MIDX records.
    ''' </summary>
    Function fnc_GetData2(ByVal wNo As Integer) As MIDX
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(MIDX)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(MIDX)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer2, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData2 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(MIDX))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
    End Function
    ''' <summary>
    ''' Same steps on pBuffer4 with 4-byte MKEY records.
    ''' </summary>
    Function fnc_GetData4(ByVal wNo As Integer) As MKEY
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(MKEY)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(MKEY)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer4, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData4 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(MKEY))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
    End Function
    ''' <summary>
    ''' Same steps on pBuffer5 with 4-byte wKey0 records.
    ''' </summary>
    Function fnc_GetData5(ByVal wNo As Integer) As wKey0
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(wKey0)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(wKey0)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer5, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData5 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(wKey0))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
    End Function
    ''' <summary>
    ''' Reads pBuffer6 with the 160-byte header layout and, as a side effect, sets pNAM.
    ''' </summary>
    Function fnc_GetData6(ByVal wNo As Integer) As wHead0
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(wHead0)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(wHead0)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer6, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData6 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(wHead0))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
        ' Decodes the 75 wNAM bytes as Shift-JIS (code page 932) with no trimming, so pNAM carries
        ' whatever padding the record holds.
        pNAM = System.Text.Encoding.GetEncoding(932).GetString(fnc_GetData6.wNAM)
    End Function
    ''' <summary>
    ''' Reads the same pBuffer6 with the 160-byte detail layout; since both layouts are 160 bytes,
    ''' wNo selects the same byte range as fnc_GetData6(wNo), and the caller decides which layout
    ''' applies.
    ''' </summary>
    Function fnc_GetData61(ByVal wNo As Integer) As wDetail0
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(wDetail0)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(wDetail0)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer6, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData61 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(wDetail0))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
    End Function
    ''' <summary>
    ''' Same steps on pBuffer9 with 4-byte wKey0 records.
    ''' </summary>
    Function fnc_GetData9(ByVal wNo As Integer) As wKey0
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(wKey0)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(wKey0)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer9, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData9 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(wKey0))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
    End Function
    ''' <summary>
    ''' Reads 23040-byte wPDF0 records from pBuffer10 and sets pDat as a side effect.
    ''' </summary>
    Function fnc_GetData10(ByVal wNo As Integer) As wPDF0
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(wPDF0)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(wPDF0)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer10, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData10 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(wPDF0))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
        ' pDat is also written by fnc_GetData12, so it reflects whichever of the two ran last.
        pDat = System.Text.Encoding.GetEncoding(932).GetString(fnc_GetData10.wDat)
    End Function
    ''' <summary>
    ''' Same steps on pBuffer11 with 4-byte wKey0 records.
    ''' </summary>
    Function fnc_GetData11(ByVal wNo As Integer) As wKey0
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(wKey0)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(wKey0)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer11, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData11 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(wKey0))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
    End Function
    ''' <summary>
    ''' Same as fnc_GetData10 but on pBuffer12; it also overwrites pDat.
    ''' </summary>
    Function fnc_GetData12(ByVal wNo As Integer) As wPDF0
        Dim wlen As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(wPDF0)) 'レコードの長さを獲得
        Dim ip As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(GetType(wPDF0)))
        System.Runtime.InteropServices.Marshal.Copy(pBuffer12, (wNo - 1) * wlen, ip, wlen)
        fnc_GetData12 = Runtime.InteropServices.Marshal.PtrToStructure(ip, GetType(wPDF0))
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ip)
        pDat = System.Text.Encoding.GetEncoding(932).GetString(fnc_GetData12.wDat)
    End Function

End Class
