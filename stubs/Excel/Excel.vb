' Stand-in for Microsoft Excel, the host program that WinTest1 reaches through
' CreateObject("Excel.Application") to turn a curve into an .xls workbook, which can't be had here.
' Only the members that WinTest1 calls: OpenText reads a delimited text file into rows of cells,
' numbers as numbers and the rest as text, and SaveAs writes them as a real .xls workbook with NPOI.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel

<ProgId("Excel.Application")>
Public Class Application
    Public Property DisplayAlerts As Boolean = True
    Public ReadOnly Property Workbooks As New Workbooks(Me)
    Public Property ActiveWorkbook As Workbook

    Public ReadOnly Property Application As Application
        Get
            Return Me
        End Get
    End Property

    ''' <summary>Ends the program: the workbooks still open are closed without saving.</summary>
    Public Sub Quit()
        Do While Workbooks.Count > 0
            Workbooks(1).Close(False)
        Loop
    End Sub
End Class

Public Class Workbooks
    Private ReadOnly Owner As Application
    Private ReadOnly Opened As New List(Of Workbook)

    Friend Sub New(owner As Application)
        Me.Owner = owner
    End Sub

    ''' <summary>The index-th open workbook, counted from 1.</summary>
    Default Public ReadOnly Property Item(index As Integer) As Workbook
        Get
            Return Opened(index - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Opened.Count
        End Get
    End Property

    ''' <summary>Opens a text file as a new active workbook, one row a line, cells split at ';' when Semicolon is set.</summary>
    Public Sub OpenText(FileName As String, DataType As Integer, Semicolon As Boolean)
        Dim rows As New List(Of String())
        For Each line As String In File.ReadAllLines(FileName)
            rows.Add(If(Semicolon, line.Split(";"c), {line}))
        Next
        Dim opening As New Workbook(Owner, rows)
        Opened.Add(opening)
        Owner.ActiveWorkbook = opening
    End Sub

    Friend Sub Remove(closing As Workbook)
        Opened.Remove(closing)
        If Owner.ActiveWorkbook Is closing Then Owner.ActiveWorkbook = Opened.LastOrDefault()
    End Sub
End Class

Public Class Workbook
    Private ReadOnly Owner As Application
    Private ReadOnly Rows As List(Of String())
    Private SavedAs As String

    Friend Sub New(owner As Application, rows As List(Of String()))
        Me.Owner = owner
        Me.Rows = rows
    End Sub

    Public Sub Activate()
        Owner.ActiveWorkbook = Me
    End Sub

    ''' <summary>Writes the workbook to FileName; FileFormat -4143 is the .xls workbook, the only one served.</summary>
    Public Sub SaveAs(FileName As String, FileFormat As Integer)
        If FileFormat <> -4143 Then Throw New NotSupportedException("File format " & FileFormat)
        If File.Exists(FileName) And Owner.DisplayAlerts Then Throw New IOException(FileName & " already exists.")
        Write(FileName)
        SavedAs = FileName
    End Sub

    Public Sub Close(SaveChanges As Boolean)
        If SaveChanges And SavedAs IsNot Nothing Then Write(SavedAs)
        Owner.Workbooks.Remove(Me)
    End Sub

    Private Sub Write(FileName As String)
        Dim book As New HSSFWorkbook()
        Dim sheet = book.CreateSheet(Path.GetFileNameWithoutExtension(FileName))
        For r As Integer = 0 To Rows.Count - 1
            Dim row = sheet.CreateRow(r)
            For c As Integer = 0 To Rows(r).Length - 1
                Dim number As Double
                If Double.TryParse(Rows(r)(c), Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, number) Then
                    row.CreateCell(c).SetCellValue(number)
                ElseIf Rows(r)(c) <> "" Then
                    row.CreateCell(c).SetCellValue(Rows(r)(c))
                End If
            Next
        Next
        Using written As New FileStream(FileName, FileMode.Create)
            book.Write(written)
        End Using
    End Sub
End Class
