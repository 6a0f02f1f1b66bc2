Imports System.Runtime.InteropServices
Imports SpringAnalyzer

''' <summary>
''' The serial link (Rs232 and the port reader) against a pty that the test drives as the machine.
''' Mono's SerialPort needs the shim stubs/tester/libserialshim.so preloaded to open a pty.
''' </summary>
Public Class SerieTests
    <DllImport("libc", SetLastError:=True)> Private Shared Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function read(ByVal fd As Integer, ByVal datos() As Byte, ByVal n As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function write(ByVal fd As Integer, ByVal datos() As Byte, ByVal n As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function close(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function symlink(ByVal destino As String, ByVal enlace As String) As Integer
    End Function

    <Fact>
    Public Sub PortReadsTheIdentificationLineAndFramesAndSendsCommands()
        Limpiar()
        Dim fd = posix_openpt(&H102) ' O_RDWR | O_NOCTTY
        grantpt(fd)
        unlockpt(fd)
        Dim enlace = IO.Path.Combine(Datos, "COM7")
        IO.File.Delete(enlace)
        symlink(Marshal.PtrToStringAnsi(ptsname(fd)), enlace)
        Try
            Assert.True(EnUI(Function() Main.AbrirPuerto(7, True)))
            Dim orden(0) As Byte
            read(fd, orden, New IntPtr(1))
            Assert.Equal(AscW("E"), orden(0))
            ' The identification line, then readings as the machine streams them: 'P' 512 and
            ' 'C' 31000, low byte first. The reader falls back into step after a stray byte.
            Dim lectura As Byte() = {AscW("P"), 0, 2, AscW("C"), &H18, &H79}
            Dim frames = Text.Encoding.ASCII.GetBytes("#SPR test" & vbCr).Concat(lectura).Concat(lectura).Concat(lectura).ToArray()
            write(fd, frames, New IntPtr(frames.Length))
            Dim hasta = Now.AddSeconds(5)
            While Now < hasta AndAlso (modulo.cell <> &H7918 OrElse modulo.position <> 512)
                Threading.Thread.Sleep(100)
            End While
            Assert.Equal({512L, 31000L}, {modulo.position, modulo.cell})
            Assert.Equal(modulo.msg(61), EnUI(Function() Main.estado.Panels(3).Text))
            ' A frame whose last byte comes after a tick is read whole at the next: 'C' 30000.
            write(fd, {AscW("C"), &H30}, New IntPtr(2))
            Threading.Thread.Sleep(1200)
            write(fd, {&H75}, New IntPtr(1))
            hasta = Now.AddSeconds(5)
            While Now < hasta AndAlso modulo.cell <> 30000
                Threading.Thread.Sleep(100)
            End While
            Assert.Equal(30000L, modulo.cell)
            ' An identification line cut before its enter, as when the cable is pulled, leaves the
            ' window answering.
            Dim cortada = Text.Encoding.ASCII.GetBytes("#SPR cut")
            write(fd, cortada, New IntPtr(cortada.Length))
            Threading.Thread.Sleep(700)
            Assert.True(Main.BeginInvoke(New MethodInvoker(Sub()
                                                           End Sub)).AsyncWaitHandle.WaitOne(5000))
            EnUI(Sub()
                     modulo.com.Write("S")
                     modulo.com.Close()
                     modulo.serie = False
                 End Sub)
            read(fd, orden, New IntPtr(1))
            Assert.Equal(AscW("S"), orden(0))
        Finally
            close(fd)
        End Try
    End Sub
End Class
