Imports System.Runtime.InteropServices

''' <summary>
''' felicalib.dll (PaSoRi) のラッパー
''' </summary>
Module modFelicaLib
    ''' <summary>
    ''' These entry points come from felicalib.dll, the file name isDLLExists looks for in the
    ''' program folder; calling one when the DLL cannot be loaded raises DllNotFoundException.
    ''' </summary>
    <DllImport("felicalib.dll")>
    Private Function pasori_open(dummy As String) As IntPtr
    End Function

    <DllImport("felicalib.dll")>
    Private Function pasori_init(p As IntPtr) As Integer
    End Function

    <DllImport("felicalib.dll")>
    Private Sub pasori_close(p As IntPtr)
    End Sub

    <DllImport("felicalib.dll")>
    Private Function felica_polling(p As IntPtr, systemcode As UShort, rfu As Byte, timeslot As Byte) As IntPtr
    End Function

    <DllImport("felicalib.dll")>
    Private Sub felica_getidm(f As IntPtr, buf As Byte())
    End Sub

    <DllImport("felicalib.dll")>
    Private Sub felica_free(f As IntPtr)
    End Sub

    ''' <summary>
    ''' Holds the reader handle and the last polled card handle; Pasori_Connect must succeed before
    ''' Polling, and Polling before getIDm, because each step checks the handle that the previous
    ''' step set.
    ''' </summary>
    Public Class CFelicaLib
        Private pasori As IntPtr = IntPtr.Zero
        Private felica As IntPtr = IntPtr.Zero

        'PaSoRi に接続（接続中なら接続し直す）
        Public Function Pasori_Connect() As Boolean
            If pasori <> IntPtr.Zero Then
                pasori_close(pasori)
            End If
            pasori = pasori_open(Nothing)
            If pasori = IntPtr.Zero Then
                Return False
            End If
            ' A non-zero result from pasori_init means failure: the handle is closed and reset to
            ' zero, so a later Polling returns False.
            If pasori_init(pasori) <> 0 Then
                pasori_close(pasori)
                pasori = IntPtr.Zero
                Return False
            End If
            Return True
        End Function

        'カードを探す（システムコード FFFF: すべて）
        Public Function Polling() As Boolean
            If pasori = IntPtr.Zero Then
                Return False
            End If
            If felica <> IntPtr.Zero Then
                ' The previous card handle is freed before polling again, and the field is
                ' overwritten even when no card is found, so getIDm then returns an empty string.
                felica_free(felica)
            End If
            felica = felica_polling(pasori, &HFFFFUS, 0, 0)
            Return felica <> IntPtr.Zero
        End Function

        'IDm を16桁の16進文字列で返す
        Public Function getIDm() As String
            If felica = IntPtr.Zero Then
                Return ""
            End If
            ' Dim buf(7) gives eight bytes; BitConverter yields "01-2E-..." and removing the
            ' dashes leaves sixteen upper-case hex digits.
            Dim buf(7) As Byte
            felica_getidm(felica, buf)
            Return BitConverter.ToString(buf).Replace("-", "")
        End Function
    End Class
End Module
