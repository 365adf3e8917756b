' Writes a MailMessage to a file in the same message format that pickup-folder delivery produces.
' When the framework's internal MailWriter type exists, reflection creates one over a new file
' stream, calls MailMessage's non-public Send with it, and then closes it. Otherwise the message
' is sent to a throwaway pickup folder and the file written there is copied to FileName.
Imports System.IO
Imports System.Net.Mail
Imports System.Reflection

Public Module MailMessageExt
    Public Sub Save(ByVal Message As System.Net.Mail.MailMessage, ByVal FileName As String)
        Dim assembly As [Assembly] = GetType(SmtpClient).Assembly
        Dim mailWriterType As Type = assembly.[GetType]("System.Net.Mail.MailWriter")
        If mailWriterType Is Nothing Then
            ' Mono's System.Net.Mail has no MailWriter: its pickup-folder delivery writes the same message file.
            Dim pickupFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            ' A random folder name under the temp path gives an empty folder before sending, so
            ' the first file found in it afterwards is this message.
            Directory.CreateDirectory(pickupFolder)
            Using smtp As New SmtpClient() With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = pickupFolder}
                smtp.Send(Message)
            End Using
            ' Overwrite is true, so any existing file at FileName is replaced.
            File.Copy(Directory.GetFiles(pickupFolder)(0), FileName, True)
            Directory.Delete(pickupFolder, True)
            Exit Sub
        End If
        Using fileStream As New FileStream(FileName, FileMode.Create)
            Dim mailWriterContructor As ConstructorInfo = mailWriterType.GetConstructor(BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(Stream)}, Nothing)
            Dim mailWriter As Object = mailWriterContructor.Invoke(New Object() {fileStream})
            Dim closeMethod As MethodInfo = mailWriter.[GetType]().GetMethod("Close", BindingFlags.Instance Or BindingFlags.NonPublic)
            GetType(MailMessage).GetMethod("Send", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Message, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Object() {mailWriter, True, True}, Nothing)
            closeMethod.Invoke(mailWriter, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Object() {}, Nothing)
        End Using
    End Sub
End Module
