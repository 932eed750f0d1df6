' Overwrites one file with passes built in memory, then deletes it. The passes are fixed sequences
' of constant bytes, random bytes or both. Each wipe method sizes a buffer from the file and fills
' it byte by byte, honouring the shared Pausa and Parar flags. EscribeBuffer then writes the
' buffer over the file from offset zero, and this repeats once per pass before DeleteFile runs.
' Progress leaves through Proceso as a byte that climbs toward 100 across all passes, and a run
' normally ends with Fin, ErrorProceso or Cancelled. RandomBuffer and RandomByte supply the random
' passes from one cryptographic generator held in a shared field.
Imports System.IO
Imports System.Text

''' <summary>
''' Each instance targets the single file given to its constructor, and its wipe methods should run
''' one at a time because they all work through the same ByteArray and Escribe fields.
''' </summary>
Public Class FreeDelete
''' <summary>
''' Every wipe method reads this FileInfo's Length to size its buffer and to place progress steps.
''' The Ruta later passed to a wipe method should name this same file, otherwise the buffer length
''' and the target file's length differ.
''' </summary>
Dim Archivo As FileInfo
''' <summary>
''' Each EscribeBuffer call opens a new stream here and closes it before returning, so no stream
''' stays open between passes.
''' </summary>
Dim Escribe As FileStream
''' <summary>
''' Working buffer reused pass after pass: each pass fills it and EscribeBuffer writes it, while
''' RandomBuffer swaps in a new array of its own.
''' </summary>
Dim ByteArray() As Byte

''' <summary>
''' A single generator serves all instances; RandomByte draws four bytes from it for every random
''' byte it returns.
''' </summary>
Private Shared ReadOnly Generador As New Security.Cryptography.RNGCryptoServiceProvider

''' <summary>
''' Shared by every instance, so setting it pauses all running wipes at once. Each byte loop spins
''' on DoEvents while it is True, which keeps the window responsive and lets a handler clear it.
''' </summary>
Public Shared Pausa As Boolean
''' <summary>
''' Shared stop request, tested once per byte right after the pause loop. The class never resets it,
''' so the caller sets it back to False before another run, or the next wipe stops on its first
''' byte. While Pausa is True the test is not reached, so stopping a paused run also needs Pausa
''' cleared.
''' </summary>
Public Shared Parar As Boolean

''' <summary>
''' Raised when any exception escapes a wipe, for example EscribeBuffer failing to open the file;
''' the method then returns without raising Cancelled.
''' </summary>
Public Event ErrorProceso()
''' <summary>
''' Raised only after DeleteFile has returned, so handlers can count on the file being gone.
''' </summary>
Public Event Fin()
''' <summary>
''' Carries progress as a byte: each wipe sends 0 first, then an increasing count that nears 100 by
''' the end of its last pass. Handlers run synchronously inside the byte loops, so a slow handler
''' slows the fill.
''' </summary>
Public Event Proceso(ByVal Current As Byte)
''' <summary>
''' Raised after the Try block whenever Parar is True; after a stop the file keeps whatever the last
''' completed pass wrote and is not deleted.
''' </summary>
Public Event Cancelled()

''' <summary>
''' Only records the path; nothing is opened or checked here, so a missing file shows up later as
''' ErrorProceso from a wipe method.
''' </summary>
Public Sub New(ByVal Ruta As String)
    Archivo = New FileInfo(Ruta)
End Sub

''' <summary>
''' One pass that sets every byte to 255, writes the buffer over the file and deletes it.
''' </summary>
Public Sub Simple(Ruta As String)
    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco                
        ReDim ByteArray(Archivo.Length - 1)
        ' Current counts progress steps; it starts at 1 because the first step is compared against
        ' Length/100 * 1 and Proceso has already sent 0.
        Dim Current As Byte = 1
        RaiseEvent Proceso(0)
        ' DoEvents lets the window show the 0 before the byte loop takes over the thread.
        Application.DoEvents()
        For Byte_array As Long = 0 To Archivo.Length - 1
            ByteArray(Byte_array) = 255
            ' Busy-waits while paused; DoEvents lets the UI thread handle the click that clears
            ' Pausa or sets Parar.
            While Pausa
                Application.DoEvents()
            End While
            ' Exit Try skips the write and the delete, so a stop during this fill leaves the file
            ' untouched; control lands on the Parar check after End Try, which raises Cancelled.
            If Parar = True Then Exit Try
            ' A step falls at index Length/100 * Current. For a 1000-byte file the target is 10,
            ' so index 10 raises Proceso(2), index 20 raises 3, and index 990 raises 100. Indexes
            ' beyond Integer range make CInt throw, which ends the run in ErrorProceso.
            If CInt(Byte_array) = CInt(Archivo.Length / 100 * Current) Then
                Current = Current + 1
                RaiseEvent Proceso(Current)
            End If
        Next

        'Escribimos el Buffer en el Archivo
        EscribeBuffer(Ruta, ByteArray)
        ' Runs only after EscribeBuffer has flushed and closed the file, so the name is removed
        ' after the overwrite reached the disk.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        ' Every failure, from allocating the buffer to writing or deleting, ends here the same
        ' way; the exception object itself is not passed on.
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    ' Reached after a stop through Exit Try, and also after a normal finish if a handler set Parar
    ' during the final DoEvents.
    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub

''' <summary>
''' One pass of zero bytes, with the same steps as Simple: fill, write over the file from offset 0,
''' delete.
''' </summary>
Public Sub British_HMG_IS5_Base_Line(Ruta As String)

    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco                
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For Byte_array As Long = 0 To Archivo.Length - 1
            ByteArray(Byte_array) = 0
            While Pausa
                Application.DoEvents()
            End While
            If Parar = True Then Exit Try
            ' Same one-pass step rule as Simple: for a 500-byte file steps fall every 5 bytes,
            ' index 5 raising Proceso(2) and index 495 raising 100.
            If CInt(Byte_array) = CInt(Archivo.Length / 100 * Current) Then
                Current = Current + 1
                RaiseEvent Proceso(Current)
            End If
        Next

        'Escribimos el Buffer en el Archivo
        EscribeBuffer(Ruta, ByteArray)
        ' The delete happens only when the loop finished without a stop and the write succeeded.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    ' Cancelled is raised here, outside the Try, so it also follows a stop that left the file
    ' unwritten.
    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If

End Sub

''' <summary>
''' One pass of random bytes from RandomByte, written over the file, after which the buffer
''' reference is dropped and the file deleted.
''' </summary>
Public Sub Russian_GOST_P50739(ByVal Ruta As String)
    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco                
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For Byte_array As Long = 0 To Archivo.Length - 1
            ' RandomByte(0, 255) returns 0 through 254, because its modulo never yields the
            ' maximum itself.
            ByteArray(Byte_array) = RandomByte(0, 255)
            While Pausa
                Application.DoEvents()
            End While
            If Parar = True Then Exit Try
            ' Progress follows the single-pass rule, one step every Length/100 bytes.
            If CInt(Byte_array) = CInt(Archivo.Length / 100 * Current) Then
                Current = Current + 1
                RaiseEvent Proceso(Current)
            End If
        Next

        'Escribimos el Buffer en el Archivo
        EscribeBuffer(Ruta, ByteArray)

        'No sabemos que tiene la ultima pasada
        'y cai a manos del adversario
        'de esta manera no cuela!
        ByteArray = Nothing

        ' Deleting after the reference is dropped changes nothing on disk; the overwrite was
        ' already flushed by EscribeBuffer.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub

''' <summary>
''' Three passes writing 0, then 255, then 170 to every byte. Each pass is written to the file
''' before the next starts, then the file is deleted, with progress spread over the three passes.
''' </summary>
Public Sub US_Air_Force_5020(Ruta As String)
    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco        
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        ' Declared once for all passes; each For assigns it from 0 again, so the resets after each
        ' write only restate its start value.
        Dim Byte_Array As Long = 0
        RaiseEvent Proceso(0)
        Application.DoEvents()
        ' i picks the pass, and Select Case gives each pass its fill value; i also scales the
        ' progress divisor.
        For i As Long = 1 To 3 Step 1
            Select Case i
                Case 1
                    For Byte_Array = 0 To Archivo.Length - 1 Step 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Steps fall at Length / (100/3*i) * Current, so spacing shrinks as i
                        ' grows while Current keeps counting. For 3000 bytes, pass 1 steps every
                        ' 90 bytes and ends at 34. Pass 2 steps every 45 bytes from index 1530 and
                        ' ends at 67. Pass 3 steps every 30 bytes from index 2010 and raises 100
                        ' at index 2970.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next
                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ' A fresh zeroed array of the same size for the next pass; the next pass sets
                    ' every element, so the old contents are not needed.
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 2
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Pass 2 uses i = 2 in the same formula, so the count continues from where
                        ' pass 1 left Current instead of restarting at 1.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 3
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 170
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' In the last pass the divisor is exactly 100, so the final steps match
                        ' the single-pass rule and Current finishes at 100.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
            End Select
        Next

        'No sabemos que tiene la ultima pasada
        'y cai a manos del adversario
        'de esta manera no cuela!
        ByteArray = Nothing

        ' Reached only when all three passes were written without a stop or error.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub

''' <summary>
''' Three passes: zeros, then 255, then random bytes supplied by RandomBuffer, followed by deletion.
''' </summary>
Public Sub British_HMG_IS5_Enhanced(Ruta As String)

    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco                
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        Dim Byte_Array As Long = 0
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For i As Long = 1 To 3
            Select Case i
                Case 1
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Same three-pass step rule, so this pass ends with Current near 34 before
                        ' pass 2 continues it.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next
                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 2
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 3
                    'No sabemos que tiene la ultima pasada
                    'y cai a manos del adversario
                    'de esta manera no cuela!
                    If RandomBuffer(3, i, Current) = True Then Exit Try

                    ' RandomBuffer has just replaced ByteArray with random bytes and moved Current
                    ' forward by reference; a True result, meaning Parar, has already left the Try
                    ' before this write.
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
            End Select
        Next

        ' Deletion follows the random third pass, so the last data on disk before removal is
        ' random.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If

End Sub

''' <summary>
''' Three passes of 0, 255 and 151, with the same progress spread as the other three-pass methods,
''' then deletion.
''' </summary>
Public Sub US_DOD_5220_22_M(Ruta As String)

    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco        
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        Dim Byte_Array As Long = 0
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For i As Long = 1 To 3 Step 1
            Select Case i
                Case 1
                    For Byte_Array = 0 To Archivo.Length - 1 Step 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next
                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 2
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 3
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 151
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Third-pass steps: for a 600-byte file, passes 1 and 2 leave Current at
                        ' 67. Steps then come every 6 bytes from index 402, and index 594 raises
                        ' 100.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
            End Select
        Next

        ' Runs only when all three writes succeeded and no stop was requested.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If

End Sub

''' <summary>
''' Three passes: random bytes, then 75, then 180, then deletion. No buffer is allocated up front
''' because the first pass takes its array from RandomBuffer.
''' </summary>
Public Sub US_Army_AR380_19(Ruta As String)

    Try

        Dim Current As Byte = 1
        Dim Byte_Array As Long = 0
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For i As Long = 1 To 3 Step 1
            Select Case i
                Case 1
                    ' ByteArray is valid here although this method never ReDims before pass 1,
                    ' because RandomBuffer allocates it. Current is passed by reference and comes
                    ' back advanced past pass 1's steps.
                    If RandomBuffer(3, i, Current) = True Then Exit Try
                    EscribeBuffer(Ruta, ByteArray)
                    ' Pass 2 sets every element, so a fresh array of file size is all it needs.
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 2
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 75
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Current carries over from RandomBuffer, so pass 2 continues the count
                        ' that pass 1 reached.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 3
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 180
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 3 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
            End Select
        Next

        'No sabemos que tiene la ultima pasada
        'y cai a manos del adversario
        'de esta manera no cuela!
        ByteArray = Nothing

        ' Runs only after the third write completed.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If

End Sub

''' <summary>
''' Seven passes alternating 0 and 255 three times, then 170, each written in full before the next,
''' then deletion.
''' </summary>
Sub German_VSITR(Ruta As String)
    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco        
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        Dim Byte_Array As Long = 0
        RaiseEvent Proceso(0)
        Application.DoEvents()
        ' Seven passes, so progress uses 100/7 per pass in place of 100/3.
        For i As Long = 1 To 7 Step 1
            Select Case i
                Case 1
                    For Byte_Array = 0 To Archivo.Length - 1 Step 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' With seven passes, a 7000-byte file steps every 490 bytes in pass 1.
                        ' Index 490 raises 2 and index 6860 leaves Current at 15. Each later pass
                        ' uses the larger divisor 100/7*i and continues from that count.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next
                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 2
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 3
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 4
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 5
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 6
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 7
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 170
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' In the last pass 100/7*7 is 100, so steps fall every Length/100 bytes;
                        ' for 7000 bytes index 6930 raises 100.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
            End Select
        Next

        'Nulificamos el array para asegurarnos de que
        'no cae al adversario
        ByteArray = Nothing

        ' Deletion only after the seventh write.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub

''' <summary>
''' Seven passes: 0 and 255 alternated over six passes, then random bytes, then deletion.
''' </summary>
Sub Canadian_RCMP_TSSIT_OPS_II(Ruta As String)
    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco        
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        Dim Byte_Array As Long = 0
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For i As Long = 1 To 7 Step 1
            Select Case i
                Case 1
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Same seven-pass step rule as the other seven-pass methods, with Current
                        ' shared by all passes.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next
                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 2
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 3
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 4
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 5
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 6
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 7
                    ' Passes 7 as both Total and Current, the same values i has here, so
                    ' RandomBuffer's last-pass steps fall every Length/100 bytes.
                    If RandomBuffer(7, 7, Current) = True Then Exit Try

                    ' Writes the random buffer RandomBuffer just built.
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
            End Select
        Next

        ' Runs only when all seven writes succeeded.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub
''' <summary>
''' Seven passes mixing the fixed values 211, 44, 149 and 106 with random passes at positions 3, 4
''' and 7, then deletion.
''' </summary>
Sub USDOD_5220_22_M_E_C_E(Ruta As String)
    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco        
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        Dim Byte_Array As Long = 0
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For i As Long = 1 To 7 Step 1
            Select Case i
                Case 1
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 211
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next
                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 2
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 44
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 3
                    ' Passes 3 and 4 are back-to-back random passes, and each RandomBuffer call
                    ' allocates and fills its own new array.
                    If RandomBuffer(7, i, Current) = True Then Exit Try

                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 4
                    If RandomBuffer(7, i, Current) = True Then Exit Try

                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 5
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 149
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Current has been advanced by the two RandomBuffer calls before it, so
                        ' this fixed pass continues their count.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 6
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 106
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 7
                    ' The final pass is random, so the last bytes written before deletion come
                    ' from the generator.
                    If RandomBuffer(7, i, Current) = True Then Exit Try

                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
            End Select
        Next

        'Nulificamos el array para asegurarnos de que
        'no cae al adversario
        Current = 0
        ByteArray = Nothing

        ' Reached only after all seven writes.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub

''' <summary>
''' Seven passes: 0, then 255, then five random passes, then deletion.
''' </summary>
Sub Bruce_Schneier(Ruta As String)
    'EVENTO PARA LOS ENTUSIASTAS DE ESTE
    'EXTRAORDINARIO CRIPTOLOGO
    Try
        'Esta es la opcion mas simple
        'Escribimos en un buffer el contenido
        'a sobrescribir
        'De esta manera evitamos el
        'acceso continuo al disco        
        ReDim ByteArray(Archivo.Length - 1)
        Dim Current As Byte = 1
        Dim Byte_Array As Long = 0
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For i As Long = 1 To 7 Step 1
            Select Case i
                Case 1
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Same seven-pass progress rule, with Current continuing from each pass
                        ' into the next.
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next
                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 2
                    For Byte_Array = 0 To Archivo.Length - 1
                        ByteArray(Byte_Array) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(Byte_Array) = CInt(Archivo.Length / (100 / 7 * i) * Current) Then
                            Current += 1
                            RaiseEvent Proceso(Current)
                        End If
                    Next

                    'Escribimos el Buffer en el Archivo
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 3
                    ' Cases 3 to 7 differ only in i, which RandomBuffer uses to place that pass's
                    ' progress steps.
                    If RandomBuffer(7, i, Current) = True Then Exit Try

                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 4
                    If RandomBuffer(7, i, Current) = True Then Exit Try

                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 5
                    If RandomBuffer(7, i, Current) = True Then Exit Try

                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 6
                    If RandomBuffer(7, i, Current) = True Then Exit Try

                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
                Case 7
                    If RandomBuffer(7, i, Current) = True Then Exit Try

                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    Byte_Array = 0
            End Select
        Next

        'Nulificamos el array para asegurarnos de que
        'no cae al adversario
        Current = 0
        ByteArray = Nothing

        ' Runs only after the seventh write.
        My.Computer.FileSystem.DeleteFile(Ruta)
        RaiseEvent Fin()
        Application.DoEvents()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub

''' <summary>
''' Ten passes: random; 85; 170; three passes cycling three values in rotated order; then 75, 180, 0
''' and 255; then deletion. Progress is counted in ByteEvent, which RandomBuffer also advances by
''' reference.
''' </summary>
Sub Peter_Gutmann_Lite(Ruta As String)
    ' Position in the three-value cycle used by passes 4 to 6.
    Dim CurrentGutmann As Byte = 1
    ' Progress counter shared by all ten passes.
    Dim ByteEvent As Byte = 1
    ' Declared outside the Try so every pass reuses it as its byte index.
    Dim j As Long
    Try
        'Este esta MEJOR soportado
        RaiseEvent Proceso(0)
        Application.DoEvents()
        For i As Integer = 1 To 10
            Select Case i
                Case 1
                    ' The first pass gets its buffer from RandomBuffer, so no ReDim is needed
                    ' before this call.
                    If RandomBuffer(10, 1, ByteEvent) = True Then Exit Try
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 2
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = 85
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' 10 * i equals 100/10*i, the same formula the other methods use. For 1000
                        ' bytes, pass 1 ends with ByteEvent at 10. Pass 2 then steps every 50
                        ' bytes from index 500 to 950, leaving it at 20.
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 3
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = 170
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 4
                    For j = 0 To Archivo.Length - 1
                        ' Writes the three values in turn: index 0 gets 146, index 1 gets 73,
                        ' index 2 gets 36, index 3 gets 146 again, and so on.
                        Select Case CurrentGutmann
                            Case 1
                                ByteArray(j) = 146
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 73
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 36
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    ' Back to the first slot so pass 5 starts its own sequence at index 0,
                    ' wherever pass 4 ended; for a 10-byte file pass 4 ends with CurrentGutmann at
                    ' 2.
                    CurrentGutmann = 1
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 5
                    For j = 0 To Archivo.Length - 1
                        ' Same three values as pass 4 shifted by one place: 73, 36, 146,
                        ' repeating.
                        Select Case CurrentGutmann
                            Case 1
                                ByteArray(j) = 73
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 36
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 146
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    CurrentGutmann = 1
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 6
                    For j = 0 To Archivo.Length - 1
                        ' Shifted once more to 36, 146, 73, so across passes 4 to 6 each index
                        ' receives each of the three values once.
                        Select Case CurrentGutmann
                            Case 1
                                ByteArray(j) = 36
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 146
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 73
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    CurrentGutmann = 1
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 7
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = 75
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 8
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = 180
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 9
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = 0
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 10
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = 255
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' In the tenth pass 10 * i is 100, so steps fall every Length/100 bytes
                        ' and ByteEvent finishes at 100.
                        If CInt(j) = CInt(Archivo.Length / (10 * i) * ByteEvent) Then
                            ByteEvent = ByteEvent + 1
                            RaiseEvent Proceso(ByteEvent)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
            End Select
        Next

        'Nulificamos el array para asegurarnos de que
        'no cae al adversario
        ByteArray = Nothing

        ' Reached only after all ten writes succeeded.
        My.Computer.FileSystem.DeleteFile(Ruta)
        ' Here DoEvents comes before Fin, so pending window messages are handled after the delete
        ' and before handlers see Fin.
        Application.DoEvents()
        RaiseEvent Fin()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub

''' <summary>
''' Thirty-five passes, then deletion. They run four random passes, then 85 and 170, then three
''' rotations whose buffers are kept. Sixteen constant passes stepping by 17 follow, then replays of
''' the three kept buffers, three more rotations, and four final random passes.
''' </summary>
Sub Gutmann(Ruta As String)
    Try
        'Este esta mal supportado
        Dim CurrentGutmannValue As Byte = 1
        ' Slot in the three-value cycle for passes 7 to 9 and 29 to 31, reset to 1 after each of
        ' them.
        Dim CurrentGutmann As Byte = 1
        ' Fill value for passes 10 to 25: 0 in pass 10, then raised by 17 before each later pass,
        ' reaching 17 * 15 = 255 in pass 25.
        Dim BitMask As Byte = 0
        ' Hold copies of the buffers written in passes 7, 8 and 9, written again unchanged as
        ' passes 26, 27 and 28.
        Dim ByteArray1() As Byte = Nothing
        Dim ByteArray2() As Byte = Nothing
        Dim ByteArray3() As Byte = Nothing
        Dim j As Long

        RaiseEvent Proceso(0)
        Application.DoEvents()
        ' i as Byte covers 1 to 35 and widens to Integer when passed to RandomBuffer.
        For i As Byte = 1 To 35
            Select Case i
                Case 1, 2, 3, 4
                    ' The first four passes each draw a new random array; RandomBuffer allocates
                    ' it, so no buffer exists before pass 1.
                    If RandomBuffer(35, i, CurrentGutmannValue) = True Then Exit Try
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 5
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = 85
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' Steps fall at Length / (100/35*i) * CurrentGutmannValue; with 35 passes
                        ' each pass moves the count up by about 100/35, close to 3.
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 6
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = 170
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 7
                    For j = 0 To Archivo.Length - 1
                        Select Case CurrentGutmann
                            Case 1
                                ByteArray(j) = 146
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 73
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 36
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    CurrentGutmann = 1
                    ' The copy is taken before the write and before the ReDim below, since ReDim
                    ' replaces ByteArray with a zeroed array and the pattern would be lost.
                    ReDim ByteArray1(ByteArray.Length - 1)
                    ' CopyTo copies the elements, so ByteArray1 keeps pass 7's pattern while
                    ' ByteArray is reused.
                    ByteArray.CopyTo(ByteArray1, 0)
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 8
                    For j = 0 To Archivo.Length - 1
                        Select Case CurrentGutmann
                            Case 1
                                ByteArray(j) = 73
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 36
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 146
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    CurrentGutmann = 1
                    ReDim ByteArray2(ByteArray.Length - 1)
                    ByteArray.CopyTo(ByteArray2, 0)
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 9
                    For j = 0 To Archivo.Length - 1
                        Select Case CurrentGutmann
                            Case 1
                                ByteArray(j) = 36
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 146
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 73
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    CurrentGutmann = 1
                    ReDim ByteArray3(ByteArray.Length - 1)
                    ByteArray.CopyTo(ByteArray3, 0)
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 10
                    For j = 0 To Archivo.Length - 1
                        ' BitMask is still 0 here, so this pass writes zeros; passes 11 to 25
                        ' raise it before filling.
                        ByteArray(j) = BitMask
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    Application.DoEvents()
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    ' After the write, sets the display to CByte(100/35*10), which rounds 28.57 to
                    ' 29.
                    RaiseEvent Proceso(CByte(100 / 35 * i))
                Case 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24
                    ' Byte addition of 17 stays in range: pass 11 uses 17, pass 24 uses 238, and
                    ' pass 25 below reaches 255 without overflow.
                    BitMask = BitMask + 17
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = BitMask
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 25
                    BitMask = BitMask + 17
                    For j = 0 To Archivo.Length - 1
                        ByteArray(j) = BitMask
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                    ' Back to 0 after the 255 pass; no later pass in this run reads BitMask.
                    BitMask = 0
                Case 26
                    ' These passes have no byte loop to count in, so they report fixed values. 74,
                    ' 77 and 80 match 100/35*i for i = 26, 27 and 28, rounded down.
                    RaiseEvent Proceso(74)
                    ' Writes the saved pass-7 buffer; the ReDim that follows leaves a zeroed
                    ' ByteArray for the next byte-filling pass.
                    EscribeBuffer(Ruta, ByteArray1)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 27
                    RaiseEvent Proceso(77)
                    EscribeBuffer(Ruta, ByteArray2)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 28
                    RaiseEvent Proceso(80)
                    EscribeBuffer(Ruta, ByteArray3)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 29
                    ' Aligns the counter with the 80 reported in pass 28, since passes 26 to 28
                    ' did not advance it.
                    CurrentGutmannValue = 80
                    For j = 0 To Archivo.Length - 1
                        Select Case CurrentGutmann
                            Case 1
                                ' Second rotation set: 109, 182, 219 repeating, with passes 30 and
                                ' 31 shifting it by one place each.
                                ByteArray(j) = 109
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 182
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 219
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        ' With the counter at 80 and i = 29, the first step falls at
                        ' Length/(100/35*29)*80, about 0.966 of the file. For 10,000 bytes that is
                        ' index 9655, raising 81, and the pass reaches 83 at index 9897.
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    CurrentGutmann = 1
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 30
                    For j = 0 To Archivo.Length - 1
                        Select Case CurrentGutmann
                            Case 1
                                ByteArray(j) = 182
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 219
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 109
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    CurrentGutmann = 1
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 31
                    For j = 0 To Archivo.Length - 1
                        Select Case CurrentGutmann
                            Case 1
                                ByteArray(j) = 219
                                CurrentGutmann = 2
                            Case 2
                                ByteArray(j) = 109
                                CurrentGutmann = 3
                            Case 3
                                ByteArray(j) = 182
                                CurrentGutmann = 1
                        End Select
                        While Pausa
                            Application.DoEvents()
                        End While
                        If Parar = True Then Exit Try
                        If CInt(j) = CInt(Archivo.Length / (100 / 35 * i) * CurrentGutmannValue) Then
                            CurrentGutmannValue = CurrentGutmannValue + 1
                            RaiseEvent Proceso(CurrentGutmannValue)
                        End If
                    Next
                    j = 0
                    CurrentGutmann = 1
                    EscribeBuffer(Ruta, ByteArray)
                    ReDim ByteArray(Archivo.Length - 1)
                Case 32, 33, 34, 35
                    ' The last four random passes rely on RandomBuffer to allocate ByteArray, so
                    ' no ReDim follows these writes.
                    If RandomBuffer(35, i, CurrentGutmannValue) = True Then Exit Try
                    EscribeBuffer(Ruta, ByteArray)
            End Select
        Next

        'Nulificamos el array para asegurarnos de que
        'no cae al adversario
        CurrentGutmannValue = 0
        ByteArray = Nothing
        ' The three kept pattern copies are released together with the working buffer.
        ByteArray1 = Nothing
        ByteArray2 = Nothing
        ByteArray3 = Nothing

        ' Runs only after all 35 writes succeeded.
        My.Computer.FileSystem.DeleteFile(Ruta)
        Application.DoEvents()
        RaiseEvent Fin()
    Catch ex As Exception
        RaiseEvent ErrorProceso()
        Exit Sub
    End Try

    If Parar = True Then
        RaiseEvent Cancelled()
        Application.DoEvents()
    End If
End Sub

''' <summary>
''' Overwrites the file from its first byte with the whole buffer through a fresh exclusive stream,
''' then closes it. The buffer has the file's length, so the write covers every existing byte.
''' FileMode.Open fails when the file is missing, and that exception reaches the calling method's
''' Catch.
''' </summary>
Private Sub EscribeBuffer(Ruta As String, Buffer() As Byte)
    'Esta es la antigua forma de proceder
    'Abrimos el archivo en modo binario
    'Borramos todos los datos
    'Escribimos en streaming
    'Opcion 1) Hacerlo poco a poco
    'Opcion 2) Directamente un buffer
    'Volcamos el buffer
    'Limpiamos la memoria
    'Cerramos el archivo

    ' Sets the attributes to normal, clearing read-only, hidden and system, so neither the open
    ' for writing nor the later DeleteFile is refused because of a read-only attribute.
    SetAttr(Ruta, vbNormal)
    ' FileShare.None keeps other handles off the file during the write; FileMode.Open neither
    ' creates nor truncates it.
    Escribe = New FileStream(Ruta, FileMode.Open, FileAccess.Write, FileShare.None)
    ' A new stream already starts at position 0, and the seek pins each pass's write to the first
    ' byte.
    Escribe.Seek(0, SeekOrigin.Begin)
    ' Writes Buffer.Length bytes, which equals the file length when the buffer was sized from
    ' Archivo for this same path.
    Escribe.Write(Buffer, 0, Buffer.Length)
    ' Pushes the stream's buffered bytes through the operating system's cache to the disk before
    ' Close, so each pass reaches the disk.
    Escribe.Flush(True)
    ' Closing releases the handle so the next pass can open the file again and DeleteFile can
    ' remove it.
    Escribe.Close()
End Sub

''' <summary>
''' Replaces ByteArray with a new file-sized array of RandomByte values, checking pause and stop on
''' each byte. Progress is raised through A, passed by reference so the caller's counter advances.
''' Total is the pass count and Current the pass number, used only to place steps. Returns True when
''' Parar ended the fill, leaving the array partly random; callers then exit before writing it.
''' </summary>
Private Function RandomBuffer(Total As Integer, Current As Integer, ByRef A As Byte) As Boolean
    ReDim ByteArray(Archivo.Length - 1)
    For n As Long = 0 To Archivo.Length - 1
        ByteArray(n) = RandomByte(0, 255)
        While Pausa
            Application.DoEvents()
        End While
        If Parar = True Then Exit For
        ' Same step rule as the inline passes: for Total 3, Current 1 and a 3000-byte file, steps
        ' fall every 90 bytes starting at index 90.
        If CInt(n) = CInt(Archivo.Length / (100 / Total * Current) * A) Then
            A = A + 1
            RaiseEvent Proceso(A)
        End If
    Next
    ' Tested again after the loop because Exit For only leaves the loop; True tells the caller to
    ' abandon the run.
    If Parar = True Then Return True
    Return False
End Function

''' <summary>
''' Builds ten characters from RandomByte(65, 90); since that call returns 65 to 89, the letters run
''' from A to Y.
''' </summary>
Private Function RandomName() As String
    Dim Ran As New StringBuilder
    For i As Integer = 1 To 10
        Ran.Append(Chr(RandomByte(65, 90)))
    Next

    Return Ran.ToString
End Function

''' <summary>
''' Builds three characters from RandomByte(48, 57), which yields 48 to 56, so the digits run from 0
''' to 8.
''' </summary>
Private Function RandomExtension() As String
    Dim Ran As New StringBuilder
    For i As Integer = 1 To 3
        Ran.Append(Chr(RandomByte(48, 57)))
    Next

    Return Ran.ToString
End Function

''' <summary>
''' Returns a byte from Minimo up to Maximo - 1, taking four generator bytes as an unsigned 32-bit
''' number reduced modulo the range. When Maximo does not exceed Minimo it returns Minimo without
''' using the generator.
''' </summary>
Private Function RandomByte(Optional Minimo As Byte = 0, Optional Maximo As Byte = 255) As Byte
    Dim ReRan As Byte
    ' Computed as Integer so a Maximo smaller than Minimo gives a negative range instead of a Byte
    ' underflow.
    Dim Rango As Integer = CInt(Maximo) - CInt(Minimo)
    If Rango <= 0 Then Return Minimo

    ' An upper bound of 3 creates four elements, exactly what ToUInt32 reads.
    Dim Aleatorio(3) As Byte
    Generador.GetBytes(Aleatorio)
    ' Mod binds tighter than +, so the result is Minimo plus the remainder. For Minimo 65 and
    ' Maximo 90 the remainder is 0 to 24, giving 65 to 89, and the sum never leaves Byte range.
    ReRan = CByte(CUInt(Minimo) + BitConverter.ToUInt32(Aleatorio, 0) Mod CUInt(Rango))
    Return ReRan
End Function
End Class
