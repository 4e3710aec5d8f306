Imports System.IO

' Makes a settings folder in the format the FileMyster window writes (see writeOriginalXML).
Public Module Fixture
    ''' <summary>
    ''' Tests compare log.html with this text character for character, leading space included, so a
    ''' cleared log and the log made on first start are both expected to equal it exactly.
    ''' </summary>
    Public Const EmptyLog As String = " <!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"" ""http://www.w3.org/TR/html4/loose.dtd""><html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>FileMyster Log</title><style type=""text/css""> p{font-size: 8pt} table{ font-size:8pt; border-spacing: 1px; border: 1px solid black;}td{ padding:5px; border:1px solid black;}</style></head>"

    ''' <summary>
    ''' One slot row. Fields keeps the values in the order WriteSettings indexes them: 0 src, 1 dst,
    ''' 2 lastSync, 3 nextSync, 4 schedule, 5 type, 6 direction, 7 backupDel, 8 backupOver, 9 to 12
    ''' su, sp, du, dp.
    ''' </summary>
    Public Class Slot
        Public Fields As String()
        ''' <summary>
        ''' The parameter order is not the Fields order, because nextSync comes before lastSync
        ''' here, so callers pass everything after dst by name to avoid mixing up positions.
        ''' </summary>
        Public Sub New(src As String, dst As String, Optional type As String = ".*", Optional direction As String = "One Way",
                       Optional schedule As String = "Off", Optional nextSync As String = "", Optional lastSync As String = "",
                       Optional backupDel As String = "", Optional backupOver As String = "",
                       Optional su As String = "", Optional sp As String = "", Optional du As String = "", Optional dp As String = "")
            Fields = {src, dst, lastSync, nextSync, schedule, type, direction, backupDel, backupOver, su, sp, du, dp}
        End Sub
    End Class

    ''' <summary>
    ''' Each call gives a fresh, uniquely named temp tree (src/a.txt, src/sub/b.doc, dst2/back.txt,
    ''' log.html) whose file names and contents the sync assertions depend on.
    ''' </summary>
    Public Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "fm" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder & "/src/sub")
        File.WriteAllText(folder & "/src/a.txt", "alpha")
        File.WriteAllText(folder & "/src/sub/b.doc", "beta")
        Directory.CreateDirectory(folder & "/dst2")
        File.WriteAllText(folder & "/dst2/back.txt", "back")
        File.WriteAllText(folder & "/log.html", EmptyLog)
        Return folder
    End Function

    ''' <summary>
    ''' Joins one field across all slots, numbered from 1 and closed by a pipe, then escapes it for
    ''' XML. Two slots with src x and y give "&lt;1&gt;x|&lt;2&gt;y|", which is stored as
    ''' "&amp;lt;1&amp;gt;x|&amp;lt;2&amp;gt;y|". An empty array gives an empty element.
    ''' </summary>
    Public Function Field(slots As Slot(), index As Integer) As String
        Dim text = ""
        For i = 0 To slots.Length - 1
            text &= "<" & (i + 1) & ">" & slots(i).Fields(index) & "|"
        Next
        Return Security.SecurityElement.Escape(text)
    End Function

    ''' <summary>
    ''' layout and preferences are raw XML fragments spliced in unchanged, so tests can swap in
    ''' their own window size, column widths, visibility flags or toolbar style.
    ''' </summary>
    Public Sub WriteSettings(folder As String, slots As Slot(), Optional layout As String = "<winsize>860,614</winsize><grids>0</grids><tablebg>-1,-657931</tablebg><loc>100,50</loc><tablefore>-9868951,-9868951</tablefore><trayicon>0</trayicon><columnswidth>30,157,157,80,53,145,80,115,130,130,22</columnswidth><columnvisible>True,True,True,True,True,True,True,True,False,False</columnvisible>",
                             Optional preferences As String = "<dateformat>dd/MM/yyyy</dateformat><timeformat>HH:mm:ss</timeformat><updatecheck>0</updatecheck><toolbarstyle>0</toolbarstyle>")
        ' count is written as slots.Length, and each per-slot element holds every slot's value in
        ' that numbered, piped form.
        File.WriteAllText(folder & "/fmconfig.xml", "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<FileMyster>" &
            "<src>" & Field(slots, 0) & "</src><dst>" & Field(slots, 1) & "</dst><lastsync>" & Field(slots, 2) & "</lastsync><nextsync>" & Field(slots, 3) & "</nextsync>" &
            "<count>" & slots.Length & "</count><schedule>" & Field(slots, 4) & "</schedule><type>" & Field(slots, 5) & "</type><direction>" & Field(slots, 6) & "</direction>" &
            layout & "<backupdel>" & Field(slots, 7) & "</backupdel><backupover>" & Field(slots, 8) & "</backupover>" & preferences &
            "<su>" & Field(slots, 9) & "</su><sp>" & Field(slots, 10) & "</sp><du>" & Field(slots, 11) & "</du><dp>" & Field(slots, 12) & "</dp></FileMyster>")
    End Sub
End Module
