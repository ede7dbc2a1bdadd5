' Builds an XML building block file from the checked rows of Form1.ListView1. Every printer entry
' gets the same option values, taken from the form's checkboxes and two combo boxes. The method
' counts the checked rows and validates both combo boxes before it shows the save dialog. It then
' writes one printermapping element per checked row. After writing, it can remove those same rows
' through delSelectedItems.
Option Strict On

Module modCreateBB
    Public Sub CreateBB()
        Dim i As Integer = 0
        Dim path As String = "Powerlaunch_Printers.xml"
        Dim printerstate As String
        ' With zero checked rows the method returns before any dialog opens, so no file is
        ' written.
        Dim chkd As Integer = chkSelectedItems()

        If chkd = 0 Then
            MsgBox("No printers selected! No BuildingBlock is created", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Each flag starts as "no" and becomes "yes" only if its checkbox is ticked.
        printerstate = "no"
        Dim def As String = "no"
        Dim fastconnect As String = "no"
        Dim failovr As String = "no"
        Dim waitfortask As String = "no"
        Dim userpref As String = "default"
        Dim conState1 As String = "both"
        Dim upref As String

        If Form1.chkEnabled.Checked = True Then
            printerstate = "yes"
        End If
        If Form1.chkSetDef.Checked = True Then
            def = "yes"
        End If
        If Form1.chkFastCon.Checked = True Then
            fastconnect = "yes"
        End If
        If Form1.chkWaitFin.Checked = True Then
            waitfortask = "yes"
        End If
        If Form1.chkFailOver.Checked = True Then
            failovr = "yes"
        End If

        'get userdefined preferences for 'userpreference'
        upref = Form1.cbbPrintPref.Text

        ' An empty combo text stops the method before the save dialog. Text that matches none of
        ' the listed labels keeps the preset value ("default" here, "both" for the connection
        ' state).
        If upref = "" Then
            MsgBox("Default value for User Preference not set!", MsgBoxStyle.Information)
            Exit Sub
        Else
            If upref = "Default" Then
                userpref = "default"
            ElseIf upref = "Always save" Then
                userpref = "always"
            ElseIf upref = "Never save" Then
                userpref = "never"
            End If
        End If
        'get userdefined preferences for 'connection state'
        Dim conState As String = Form1.ccbConState1.Text
        If conState = "" Then
            MsgBox("Default value for Connection State not set!", MsgBoxStyle.Information)
            Exit Sub
        Else
            If conState = "Both(Online / Offline)" Then
                conState1 = "both"
            ElseIf conState = "Online connection" Then
                conState1 = "online"
            ElseIf conState = "Offline connection" Then
                conState1 = "offline"
            End If
        End If

        With Form1.SaveFileDialog1
            .Filter = "XML files|*.xml"

            ' Cancelling the dialog leaves path at its preset file name, so the file is still
            ' written, relative to the current working directory.
            If .ShowDialog() = DialogResult.OK Then
                path = .FileName
            End If
        End With

        ' A Nothing encoding makes the writer use UTF-8. Any existing file at path is overwritten.
        Dim xw As New System.Xml.XmlTextWriter(path, Nothing)
        Try
            With xw
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument(False)
                .WriteComment("RES PowerFuse Building Block")
                .WriteComment("Created by " & Environment.UserDomainName & "\" & Environment.UserName & " on " & CStr(Date.Now))
                .WriteComment("Copyright (C) 1998-2008 RES Software, All rights reserved, patents pending.")
                .WriteStartElement("respowerfuse")
                .WriteElementString("version", "8.0.3.0")
                .WriteStartElement("buildingblock")
                .WriteStartElement("powerlaunch")

                ' Entries follow the list's row order, and unchecked rows are skipped.
                For i = 0 To Form1.ListView1.Items.Count - 1
                    If Form1.ListView1.Items(i).Checked = True Then
                        .WriteStartElement("printermapping")
                        ' Sub-item 1 is the UNC path and sub-item 2 is the description, as the import
                        ' and query fill them. A row without a description writes an empty one.
                        .WriteElementString("printer", Form1.ListView1.Items(i).SubItems(1).Text)
                        .WriteElementString("backupprinter", "")
                        .WriteElementString("default", def)
                        .WriteElementString("fastconnect", fastconnect)
                        .WriteElementString("failover", failovr)
                        .WriteElementString("printerpreference", userpref)
                        .WriteElementString("waitfortask", waitfortask)
                        .WriteElementString("description", If(Form1.ListView1.Items(i).SubItems.Count > 2, Form1.ListView1.Items(i).SubItems(2).Text, ""))
                        .WriteElementString("state", conState1)
                        .WriteStartElement("accesscontrol")
                        .WriteStartElement("access")
                        .WriteElementString("type", "Global")
                        .WriteEndElement()
                        .WriteEndElement()
                        .WriteElementString("enabled", printerstate)
                        .WriteEndElement()
                    End If
                Next

                ' These three calls close powerlaunch, buildingblock and respowerfuse, in the
                ' reverse of the order they were opened.
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndElement()
                .Flush()
            End With
        Finally
            ' Close runs even if writing throws. The exception then leaves the method, so the
            ' removal prompt is never shown.
            xw.Close()
        End Try
        xw = Nothing

        ' Removal acts on the checked rows, which are the ones just written.
        If MsgBox("Building Block created. Remove Selected items from the list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            delSelectedItems()
        End If
    End Sub
End Module
