' Searches the current user's domain directory for printQueue objects and adds one row per printer
' to Form1.ListView1. Each row holds a UNC path and a description. Row numbering continues after
' any rows already in the list.
Option Strict On
Imports System.DirectoryServices

Module modQueryAD
    Public Sub QueryPrinters()
        ' Any exception ends the listing with a message. Rows added before the failure stay in the list.
        Try
            Dim DomainName As String = Environment.UserDomainName
            Dim de As DirectoryEntry
            Dim ADPath As String = "LDAP://" & DomainName
            Dim ds As DirectorySearcher

            Dim sPath As String
            Dim sServer As String
            Dim sDesc As String
            Dim sName As String
            Dim sCnt As String = (Form1.ListView1.Items.Count + 1).ToString

            de = New DirectoryEntry(ADPath)
            ds = New DirectorySearcher(de)
            ds.Filter = "(objectClass=printQueue)"

            Dim result As SearchResult
            ' These headings go to the console only, not to the form.
            Console.WriteLine("Listing of computers in the Active Directory")
            Console.WriteLine("======================")

            For Each result In ds.FindAll
                Dim listItem As ListViewItem
                listItem = New ListViewItem(sCnt, 1)

                ' Each property is read from a fresh GetDirectoryEntry call on the same result.
                sServer = CStr(result.GetDirectoryEntry().Properties("servername").Value)
                sPath = CStr(result.GetDirectoryEntry().Properties("printShareName").Value)
                sDesc = CStr(result.GetDirectoryEntry().Properties("description").Value)
                sName = CStr(result.GetDirectoryEntry().Properties("uNCName").Value)

                ' The server name is cut at its first dot. For example, "srv01.example.local" with
                ' share "HP4" gives "\\srv01\HP4". A name without a dot is used whole.
                Dim i As Integer = sServer.IndexOf(".")
                If i >= 0 Then
                    sServer = sServer.Substring(0, i)
                End If
                ' The path built here replaces the uNCName value read above.
                sName = "\\" & sServer & "\" & sPath
                listItem.SubItems.Add(sName)
                ' Sub-items 1 and 2 hold the path and description, the same positions CreateBB
                ' reads.
                listItem.SubItems.Add(sDesc)

                sCnt = (CDbl(sCnt) + 1).ToString
                Form1.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {listItem})
            Next result
        Catch ex As Exception
            MsgBox("An error occured: " & vbCrLf & vbCrLf & ex.Message & vbCrLf, MsgBoxStyle.Critical)
        End Try
        ' This line runs whether or not the search failed.
        Console.WriteLine("=========== End of Listing =============")
    End Sub

End Module
