' Sends raw bytes to a Windows printer through the spooler functions in winspool.Drv.
' SendFileToPrinter reads a whole file into memory, copies it into an unmanaged buffer and passes
' that buffer to SendBytesToPrinter. SendBytesToPrinter opens the printer, starts a one-page RAW
' document, writes the bytes and ends each step it started. Both functions log errors and return
' False instead of throwing.
Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Code found on the internet
''' </summary>
''' <remarks></remarks>
Friend Class RawPrinterHelper

    ' Structure and API declarions:
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Structure DOCINFOW
        ''' <summary>
        ''' The field order and Unicode marshalling follow the level-1 document info layout that
        ''' StartDocPrinterW expects, which is why level 1 is passed below.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPWStr)> Public pDocName As String
        ''' <summary>
        ''' SendBytesToPrinter leaves this as Nothing, so it is marshalled as a null pointer and the
        ''' job goes to the printer rather than to a file.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPWStr)> Public pOutputFile As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pDataType As String
    End Structure

    Declare Unicode Function OpenPrinter Lib "winspool.Drv" Alias "OpenPrinterW" (ByVal src As String, ByRef hPrinter As IntPtr, ByVal pd As IntPtr) As Boolean
    Declare Unicode Function ClosePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
    Declare Unicode Function StartDocPrinter Lib "winspool.Drv" Alias "StartDocPrinterW" (ByVal hPrinter As IntPtr, ByVal level As Integer, ByRef pDI As DOCINFOW) As Boolean
    Declare Unicode Function EndDocPrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
    Declare Unicode Function StartPagePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
    Declare Unicode Function EndPagePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
    Declare Unicode Function WritePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Integer, ByRef dwWritten As Integer) As Boolean

    ' Function called to send bytes to a printer
    Public Shared Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As IntPtr,
            ByVal dwCount As Integer, ByVal svDocname As String) As Boolean
        Dim hPrinter As IntPtr
        Dim di As New DOCINFOW
        Dim dwWritten As Integer

        Try
            ' Structure and API declarions
            di.pDocName = svDocname
            ' RAW makes the spooler pass the bytes to the printer unchanged, so callers must
            ' supply data already in the printer's own language.
            di.pDataType = "RAW"

            ' Open the printer
            Dim bSuccess As Boolean = False
            If OpenPrinter(szPrinterName, hPrinter, IntPtr.Zero) Then
                ' The calls are nested so each End or Close call runs only when its matching Open
                ' or Start succeeded. If any step fails, bSuccess stays False.
                If StartDocPrinter(hPrinter, 1, di) Then
                    If StartPagePrinter(hPrinter) Then
                        ' Write your printer-specific bytes here
                        bSuccess = WritePrinter(hPrinter, pBytes, dwCount, dwWritten)
                        EndPagePrinter(hPrinter)
                    End If
                    EndDocPrinter(hPrinter)
                End If
                ClosePrinter(hPrinter)
            End If
            ' The result is WritePrinter's return value only; the count in dwWritten is not
            ' returned.
            Return bSuccess
        Catch ex As Exception
            ' The error is logged only when the exception has a non-blank message, but failure is
            ' always reported by returning False.
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in SendBytesToPrinter: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ' Function called to send a file to a printer
    Public Shared Function SendFileToPrinter(ByVal szPrinterName As String, ByVal szFileName As String) As Boolean
        Dim oStream As FileStream = Nothing
        Try
            ' Open the file
            oStream = New FileStream(szFileName, FileMode.Open, FileAccess.Read)
            Dim oReader As New BinaryReader(oStream)

            ' Read the contents of the file raw
            Dim bytes(oStream.Length) As Byte
            ' The whole file is read into one managed array before being copied into unmanaged
            ' memory of the same length.
            Dim bBytes() As Byte = oReader.ReadBytes(oStream.Length)

            ' Create a pointer for the contents of the file
            Dim lpFileContents As IntPtr = Marshal.AllocCoTaskMem(oStream.Length)

            ' Now Send the raw contents of the file to the spooler
            Dim bSuccess As Boolean
            Marshal.Copy(bBytes, 0, lpFileContents, oStream.Length)
            ' Only the file name without its folder becomes the spool document name, e.g.
            ' C:\jobs\label.prn is listed as label.prn.
            bSuccess = SendBytesToPrinter(szPrinterName, lpFileContents, oStream.Length, Path.GetFileName(szFileName))

            ' done
            Marshal.FreeCoTaskMem(lpFileContents)
            oReader.Close()

            Return bSuccess
        Catch ex As Exception
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in SendFileToPrinter: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            ' Closing the stream in Finally releases the file even when reading or printing
            ' throws.
            If oStream IsNot Nothing Then oStream.Close()
        End Try
    End Function 'SendFileToPrinter

End Class
