' Stand-in for Microsoft.Office.Interop.Outlook (the Outlook mail program), which cannot be had here.
' Its folder is $OUTLOOK_STANDIN (default: <temp>/outlook-standin). addresses.txt there lists the
' address book, one "gal,<address>" or "contact,<address>" a line; Send writes each message as a
' text file in outbox/ showing every field; Display shows the same text in a window. As in Outlook,
' a sent item is not changed or sent again.
Imports System.IO

Namespace Microsoft.Office.Interop.Outlook
    Public Enum OlItemType
        olMailItem = 0
    End Enum
    Public Enum OlBodyFormat
        olFormatUnspecified = 0
        olFormatPlain = 1
        olFormatHTML = 2
        olFormatRichText = 3
    End Enum
    Public Enum OlDefaultFolders
        olFolderContacts = 10
    End Enum

    Friend Module StandIn
        Public ReadOnly Property Folder As String
            Get
                Dim Dir = Environment.GetEnvironmentVariable("OUTLOOK_STANDIN")
                If String.IsNullOrEmpty(Dir) Then Dir = Path.Combine(Path.GetTempPath(), "outlook-standin")
                Return Dir
            End Get
        End Property
        Public Function Addresses(kind As String) As List(Of String)
            Dim Result As New List(Of String)
            Dim Book = Path.Combine(Folder, "addresses.txt")
            If File.Exists(Book) Then
                For Each Line In File.ReadAllLines(Book)
                    Dim Parts = Line.Split(","c)
                    If Parts.Length = 2 AndAlso Parts(0).Trim().ToLower() = kind Then Result.Add(Parts(1).Trim())
                Next
            End If
            Return Result
        End Function
    End Module

    Public Class Application
        Public Function CreateItem(itemType As OlItemType) As Object
            Return New MailItem
        End Function
        Public Function GetNamespace(type As String) As [NameSpace]
            Return New [NameSpace]
        End Function
    End Class

    Public Class [NameSpace]
        Public ReadOnly Property AddressLists(name As String) As AddressList
            Get
                Return New AddressList
            End Get
        End Property
        Public Function GetDefaultFolder(folderType As OlDefaultFolders) As MAPIFolder
            Return New MAPIFolder
        End Function
    End Class

    ''' <summary>The address book; like Outlook's, its entries are numbered from 1.</summary>
    Public Class AddressList
        Public ReadOnly Property AddressEntries As New AddressEntries(StandIn.Addresses("gal"))
    End Class

    Public Class AddressEntries
        Private ReadOnly List As List(Of String)
        Friend Sub New(list As List(Of String))
            Me.List = list
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function Item(index As Integer) As AddressEntry
            Return New AddressEntry With {.Address = List(index - 1)}
        End Function
    End Class

    Public Class AddressEntry
        Public Property Address As String
        Public Function GetExchangeUser() As ExchangeUser
            Return New ExchangeUser With {.PrimarySmtpAddress = Address}
        End Function
    End Class

    Public Class ExchangeUser
        Public Property PrimarySmtpAddress As String
    End Class

    Public Class MAPIFolder
        Public ReadOnly Property Items As New Items(StandIn.Addresses("contact"))
    End Class

    Public Class Items
        Private ReadOnly List As List(Of String)
        Friend Sub New(list As List(Of String))
            Me.List = list
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function Item(index As Integer) As ContactItem
            Return New ContactItem With {.Email1Address = List(index - 1)}
        End Function
    End Class

    Public Class ContactItem
        Public Property Email1Address As String
    End Class

    Public Class Recipients
        Friend ReadOnly Names As New List(Of String)
        Private ReadOnly Owner As MailItem
        Friend Sub New(owner As MailItem)
            Me.Owner = owner
        End Sub
        Public Function Add(name As String) As Object
            Owner.RefuseWhenSent()
            Names.Add(name)
            Return name
        End Function
        ''' <summary>True when every recipient looks like a mail address.</summary>
        Public Function ResolveAll() As Boolean
            Return Names.TrueForAll(Function(n) n.Contains("@"))
        End Function
    End Class

    Public Class Attachments
        Friend ReadOnly Files As New List(Of String)
        Public Function Add(source As Object, Optional type As Object = Nothing, Optional position As Object = Nothing, Optional displayName As Object = Nothing) As Object
            If Not File.Exists(CStr(source)) Then Throw New FileNotFoundException("Cannot find the attachment.", CStr(source))
            Files.Add(CStr(source))
            Return source
        End Function
    End Class

    Public Class MailItem
        Public Property Subject As String = ""
        ''' <summary>As in Outlook, the To recipients' names, "; " between them; setting it replaces them.</summary>
        Public Property [To] As String
            Get
                Return String.Join("; ", Recipients.Names)
            End Get
            Set(value As String)
                Recipients.Names.Clear()
                Recipients.Names.AddRange(If(value, "").Split(";"c).Select(Function(n) n.Trim()).Where(Function(n) n <> ""))
            End Set
        End Property
        Public Property CC As String = ""
        Public Property BCC As String = ""
        Public Property Body As String = ""
        Public Property HTMLBody As String = ""
        Public Property BodyFormat As OlBodyFormat = OlBodyFormat.olFormatPlain
        Public ReadOnly Property Recipients As Recipients
        Public ReadOnly Property Attachments As New Attachments
        Private Sent As Boolean

        Public Sub New()
            Recipients = New Recipients(Me)
        End Sub

        ' As in Outlook, a sent item is gone from the program: it is not changed, sent or shown again.
        Friend Sub RefuseWhenSent()
            If Sent Then Throw New InvalidOperationException("The item has been moved or deleted.")
        End Sub

        ''' <summary>The message as text, every field on its own line.</summary>
        Public Function Render() As String
            Dim Text As New Text.StringBuilder
            Text.AppendLine("To: " & [To])
            Text.AppendLine("CC: " & CC)
            Text.AppendLine("BCC: " & BCC)
            Text.AppendLine("Subject: " & Subject)
            For Each F In Attachments.Files
                Text.AppendLine("Attachment: " & F)
            Next
            Text.AppendLine()
            Text.AppendLine(If(BodyFormat = OlBodyFormat.olFormatHTML, HTMLBody, Body))
            Return Text.ToString()
        End Function

        Public Sub Send()
            RefuseWhenSent()
            Sent = True
            Dim Outbox = Path.Combine(StandIn.Folder, "outbox")
            Directory.CreateDirectory(Outbox)
            Dim Name = Path.Combine(Outbox, Date.Now.ToString("yyyyMMddHHmmssfff") & "_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".txt")
            File.WriteAllText(Name, Render())
            For Each F In Attachments.Files
                File.Copy(F, Name & "." & Path.GetFileName(F))
            Next
        End Sub

        Public Sub Display()
            RefuseWhenSent()
            Dim Frm As New Form With {.Text = "Message - " & Subject, .Width = 640, .Height = 480}
            Frm.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both, .Text = Render().Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)})
            Frm.Show()
        End Sub
    End Class
End Namespace
