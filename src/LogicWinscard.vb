' Reads an ID and a stored 16-bit value from a card on a reader whose name contains "FeliCa Port",
' calling the Windows smart card API through P/Invoke. execute establishes a context, lists the
' reader names and queries their state. For each matching reader it then connects, runs readCardId
' and readBalance, and disconnects, writing the results into the Winscardresult passed in. Every
' card read is a command-byte exchange through transmit. The context is released at the end even
' when a step fails.
Imports System.Text
Imports System.Runtime.InteropServices
Imports System

Public Class LogicWinscard

    Private Const SCARD_SCOPE_USER As UInt32 = 0
    Private Const SCARD_S_SUCCESS As UInt32 = 0
    Private Const SCARD_STATE_UNAWARE As Integer = 0
    Private Const SCARD_E_NO_SERVICE As UInt32 = &H8010001DUI

    'SCARD_READERSTATE構造体
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Structure SCARD_READERSTATE
        ''' <summary>
        ''' Layout and Unicode charset must match the native reader-state record: rgbAtr is
        ''' marshaled as a fixed 36-byte array, and arrays of this type are passed In and Out so
        ''' that the event state comes back.
        ''' </summary>
        Friend szReader As String
        Friend pvUserData As IntPtr
        Friend dwCurrentState As UInt32
        Friend dwEventState As UInt32
        Friend cbAtr As UInt32
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=36)>
        Friend rgbAtr() As Byte
    End Structure

    ' SCARD_IO_REQUEST構造体
    <StructLayout(LayoutKind.Sequential)>
    Public Class SCARD_IO_REQUEST
        ''' <summary>
        ''' Passed as the receive header to SCardTransmit; transmit sets cbPciLength to 255.
        ''' </summary>
        Friend dwProtocol As UInt32 = 0
        Friend cbPciLength As Int32
    End Class

    ' スマートカードのコンテキストを確立する関数
    <DllImport("winscard.dll",
                    EntryPoint:="SCardEstablishContext")>
    Private Shared Function SCardEstablishContext(ByVal param1 As UInteger,
                    ByVal param2 As IntPtr, ByVal param3 As IntPtr,
                    ByRef param4 As IntPtr) As UInteger
    End Function

    'スマートカードのリーダーのリストを取得する関数
    <DllImport("winscard.dll",
                   EntryPoint:="SCardListReadersW",
                   CharSet:=CharSet.Unicode)>
    Public Shared Function SCardListReaders(
                  hContext As IntPtr,
                  mszGroups As Byte(),
                  mszReaders As Byte(),
                  ByRef pcchReaders As UInt32) As UInt32
    End Function

    'スマートカードの状況が変更されるまで待機する関数
    <DllImport("winscard.dll",
                      EntryPoint:="SCardGetStatusChangeW",
                      CharSet:=CharSet.Unicode)>
    Public Shared Function SCardGetStatusChange(ByVal hContext As IntPtr,
                      ByVal dwTimeout As Int32,
                      <[In], Out> ByVal rgReaderStates As SCARD_READERSTATE(),
                      ByVal cReaders As Int32) As UInt32
    End Function

    <DllImport("kernel32.dll", EntryPoint:="LoadLibrary", SetLastError:=True)>
    Private Shared Function LoadLibrary(ByVal lpFileName As String) As IntPtr

    End Function

    <DllImport("kernel32.dll", EntryPoint:="GetProcAddress")>
    Private Shared Function GetProcAddress(ByVal handle As IntPtr, ByVal procName As String) As IntPtr

    End Function

    <DllImport("kernel32.dll", EntryPoint:="FreeLibrary")>
    Private Shared Sub FreeLibrary(ByVal handle As IntPtr)

    End Sub

    'カードに接続状態にする関数
    <DllImport("winscard.dll",
                         EntryPoint:="SCardConnectW",
                         CharSet:=CharSet.Unicode)>
    Private Shared Function SCardConnect(ByVal hContext As IntPtr,
                         ByVal szReader As String,
                         ByVal dwShareMode As UInt32,
                         ByVal dwPreferredProtocols As UInt32,
                         ByRef phCard As IntPtr,
                         ByRef pdwActiveProtocol As IntPtr) As UInteger
    End Function

    ' スマートカードの接続を解除する関数
    <DllImport("WinScard.dll",
                           EntryPoint:="SCardDisconnect")>
    Private Shared Function SCardDisconnect(ByVal hCard As IntPtr,
                           ByVal Disposition As Int32) As UInteger
    End Function

    ' カードへ書き込みを行う関数
    <DllImport("winscard.dll",
               EntryPoint:="SCardTransmit")>
    Public Shared Function SCardTransmit(
                              ByVal hCard As IntPtr,
                              ByVal pioSendRequest As IntPtr,
                              ByVal SendBuff() As Byte,
                              ByVal SendBuffLen As Integer,
                              ByVal pioRecvRequest As LogicWinscard.SCARD_IO_REQUEST,
                              ByVal RecvBuff() As Byte,
                              ByRef RecvBuffLen As Integer) As UInteger
    End Function

    ' コンテキストを解放する関数
    <DllImport("WinScard.dll",
               EntryPoint:="SCardReleaseContext")>
    Private Shared Function SCardReleaseContext(
                                    ByVal phContext As IntPtr) As UInteger
    End Function


    ''' <summary>
    ''' Throws when the service cannot be reached or when listing readers or reading their status
    ''' fails. Failures while reading a card are caught by the inner handler, so result keeps its
    ''' earlier values. With several matching readers, the last one read wins.
    ''' </summary>
    Friend Sub execute(ByRef result As Winscardresult)
        Dim hContext As IntPtr = IntPtr.Zero
        Try
            Dim retVal As UInteger
            retVal = SCardEstablishContext(SCARD_SCOPE_USER,
                            IntPtr.Zero, IntPtr.Zero, hContext)
            If retVal <> SCARD_S_SUCCESS Then
                Dim err As String
                If retVal = SCARD_E_NO_SERVICE Then
                    err = "Smart Cardサービス 起動されていない。"
                Else
                    err = "Smart Cardサービス 接続できない。" + retVal.ToString()
                End If
                Throw New Exception(err)
            End If

            Dim ret As UInteger
            ' The first call passes no buffer, so the API only writes the needed length, in
            ' characters, into pcchReaders.
            Dim pcchReaders As UInteger = 0

            'バッファサイズを知るために一度実行
            ret = SCardListReaders(hContext, Nothing, Nothing, pcchReaders)
            If ret <> SCARD_S_SUCCESS Then
                Throw New Exception("ListReaders失敗。" + ret.ToString())
            End If

            'マルチ文字列上の文字数を求める
            Dim mszReaders As Byte() =
                    New Byte((pcchReaders * 2 - 1)) {}

            'リーダー名一覧を取得
            ret = SCardListReaders(hContext, Nothing, mszReaders, pcchReaders)
            If ret <> SCARD_S_SUCCESS Then
                Throw New Exception("ListReaders失敗。" + ret.ToString())
            End If


            'リーダー一覧を文字列として取得
            Dim enc As New UnicodeEncoding()
            ' pcchReaders counts UTF-16 characters, so the buffer holds twice that in bytes: 10
            ' characters give indices 0 to 19, which is 20 bytes, decoded here as UTF-16.
            Dim mszReadersStr As String = enc.GetString(mszReaders)

            '---使用可能なリーダーを列挙---
            Dim len As Integer = CInt(pcchReaders)
            Dim delimiter As Char = Chr(0)
            Dim readerList As New List(Of String)

            ' The list is names each ending in a NUL, plus one more NUL at the end. For
            ' "A\0BB\0\0" with len 6: take "A", len becomes 4 and the rest is "BB\0\0"; take "BB",
            ' len becomes 1 and the rest is "\0", whose first character stops the loop.
            If len > 0 Then
                While mszReadersStr(0) <> delimiter
                    Dim pos As Integer = mszReadersStr.IndexOf(delimiter)
                    Dim readername As String = mszReadersStr.Substring(0, pos)
                    readerList.Add(readername)
                    len = len - (readername.Length + 1)
                    mszReadersStr = mszReadersStr.Substring(pos + 1, len)
                End While
            End If

            ' An upper bound of Count - 1 gives one slot per reader, or an empty array when there
            ' are none. Each slot starts in the unaware state, so the status call, which waits at
            ' most 100 ms, reports the current state.
            Dim RdStates = New SCARD_READERSTATE(readerList.Count - 1) {}
            Dim idx = 0
            For Each reader In readerList
                RdStates(idx).dwCurrentState = SCARD_STATE_UNAWARE
                RdStates(idx).szReader = reader

                idx += 1
            Next

            'ステータス一覧を取得
            ret = SCardGetStatusChange(hContext, 100, RdStates, RdStates.Length)
            If ret <> SCARD_S_SUCCESS Then
                Throw New Exception("リーダーの初期状態の取得に失敗。" + ret.ToString())
            End If
            Try
                For Each rdState In RdStates
                    'リーダーが存在
                    'カードが挿入されていない可能性もある
                    If rdState.szReader.Contains("FeliCa Port") Then
                        Dim readerName As String = rdState.szReader
                        'コネクション作成
                        Dim card = connect(hContext, readerName)
                        ' Disconnect runs even when a read throws; any exception here ends the
                        ' loop and is discarded by the inner Catch.
                        Try
                            Dim cardId = readCardId(card)
                            Dim balance = readBalance(card)
                            result.cardId = cardId
                            result.balance = balance
                        Finally
                            disconnect(card)
                        End Try

                    End If
                Next
            Catch ex As Exception

            End Try
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on every path, even when the context was never established and hContext is
            ' still IntPtr.Zero.
            SCardReleaseContext(hContext)
        End Try

    End Sub

    ''' <summary>
    ''' RecvBuff has indices 0 to 65: 64 data bytes plus the 2 status bytes that end each response.
    ''' Only the second command's reply is kept; its length minus those 2 bytes is written as
    ''' hyphen-separated hex, such as "01-2E-A0".
    ''' </summary>
    Private Function readCardId(hCard As IntPtr) As String
        Dim scard_Le As Byte = 64
        Dim RecvBuff(scard_Le + 1) As Byte
        Dim SendBuff() As Byte = {&HFF, &HCA, &HF3, 0, scard_Le}
        Dim length = transmit(hCard, SendBuff, RecvBuff)
        length = transmit(hCard, New Byte() {&HFF, &HCA, 0, 0, scard_Le}, RecvBuff)
        Return System.BitConverter.ToString(RecvBuff, 0, length - 2)
    End Function

    ''' <summary>
    ''' Both commands share one 2049-byte buffer, and only the second reply is read. Bytes 10 and 11
    ''' form an Int16, low byte first on a little-endian machine, so 0x10 then 0x27 give 10000; the
    ''' number is returned as a string.
    ''' </summary>
    Private Function readBalance(hCard As IntPtr) As String
        Dim RecvBuff(2048) As Byte
        Dim length = transmit(hCard, New Byte() {&HFF, &HA4, 0, 1, 2, &HF, &H9}, RecvBuff)
        length = transmit(hCard, New Byte() {&HFF, &HB0, 0, 0, 0}, RecvBuff)
        Return BitConverter.ToInt16(New Byte() {RecvBuff(10), RecvBuff(11)}, 0)
    End Function

    ''' <summary>
    ''' Throws with the status code when connecting fails, such as when no card is on the reader;
    ''' the returned handle is what disconnect takes.
    ''' </summary>
    Private Function connect(hContext As IntPtr, readerName As String) As IntPtr
        Dim hCard As IntPtr = IntPtr.Zero
        Dim dwActiveProtocol As IntPtr = IntPtr.Zero
        Dim ret = SCardConnect(hContext, readerName, &H2, &H2, hCard, dwActiveProtocol)
        If ret <> SCARD_S_SUCCESS Then
            Throw New Exception("接続失敗" + ret.ToString())
        End If
        Return hCard
    End Function

    ''' <summary>
    ''' recvBuffLen goes in as the buffer capacity and comes back as the number of bytes received,
    ''' which is returned. The send header is the address of g_rgSCardT1Pci, looked up in
    ''' Winscard.dll on every call.
    ''' </summary>
    Private Function transmit(hCard As IntPtr, sendBuffer() As Byte, recvBuffer() As Byte) As Int32
        Dim scardIoRequest = New SCARD_IO_REQUEST()
        scardIoRequest.cbPciLength = 255
        Dim recvBuffLen As Integer = recvBuffer.Length
        Dim sendBuffLen As Integer = sendBuffer.Length


        Dim dll = LoadLibrary("Winscard.dll")
        Dim ioRequest = GetProcAddress(dll, "g_rgSCardT1Pci")
        FreeLibrary(dll)

        Dim ret = SCardTransmit(hCard, ioRequest, sendBuffer, sendBuffLen,
                                scardIoRequest, recvBuffer, recvBuffLen)
        If ret <> SCARD_S_SUCCESS Then
            Throw New Exception("送信失敗" + ret.ToString())
        End If
        Return recvBuffLen
    End Function

    ''' <summary>
    ''' A failing disconnect throws; because execute calls this in a Finally, that exception
    ''' replaces any thrown by the reads.
    ''' </summary>
    Private Sub disconnect(hCard As IntPtr)
        Dim ret = SCardDisconnect(hCard, 0)
        If ret <> SCARD_S_SUCCESS Then
            Throw New Exception("切断失敗" + ret.ToString())
        End If
    End Sub

End Class


''' <summary>
''' Filled by execute; both fields keep their previous values when no matching reader yields a card.
''' </summary>
Public Class Winscardresult
    Friend cardId As String
    Friend balance As String

End Class
