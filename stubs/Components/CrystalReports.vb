' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine and
' CrystalDecisions.Shared), for running WeldeVio where the real Crystal Reports runtime can't be
' had. It has only what Form2 uses. There is no report layout to render: Export writes a plain
' PDF with the report's text objects and every row of its data source, so a mailed report still
' shows what the query found.

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' Holds the data source, the text objects and the export options, and exports to PDF.
    ''' </summary>
    Public Class ReportDocument
        Private objReportDefinition As New ReportDefinition
        Private objExportOptions As New CrystalDecisions.Shared.ExportOptions
        Private dsData As DataSet

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return objReportDefinition
            End Get
        End Property

        Public ReadOnly Property ExportOptions() As CrystalDecisions.Shared.ExportOptions
            Get
                Return objExportOptions
            End Get
        End Property

        Public Sub SetDataSource(ByVal dsSource As DataSet)
            dsData = dsSource
        End Sub

        ''' <summary>
        ''' Writes the report to ExportOptions.DestinationOptions.DiskFileName: the report's name,
        ''' each text object's text in the order the report declared them, then for each table of
        ''' the data source a header of column names and one line per row, values joined by " | ".
        ''' Only a PDF to a disk file can be made, as that is all WeldeVio asks for.
        ''' </summary>
        Public Sub Export()
            Dim objDiskOpts As CrystalDecisions.Shared.DiskFileDestinationOptions
            Dim lstLines As New List(Of String)
            Dim objReportObject As ReportObject
            Dim dtTable As DataTable
            Dim dcColumn As DataColumn
            Dim drRow As DataRow
            Dim strLine As String

            If objExportOptions.ExportDestinationType <> CrystalDecisions.Shared.ExportDestinationType.DiskFile Then
                Throw New NotSupportedException("The Crystal Reports stand-in only exports to a disk file.")
            End If
            If objExportOptions.ExportFormatType <> CrystalDecisions.Shared.ExportFormatType.PortableDocFormat Then
                Throw New NotSupportedException("The Crystal Reports stand-in only exports PDF.")
            End If
            objDiskOpts = TryCast(objExportOptions.DestinationOptions, CrystalDecisions.Shared.DiskFileDestinationOptions)
            If objDiskOpts Is Nothing OrElse Trim(objDiskOpts.DiskFileName) = "" Then
                Throw New ArgumentException("Export needs DiskFileDestinationOptions with a DiskFileName.")
            End If

            lstLines.Add(Me.GetType().Name)
            lstLines.Add("")
            For Each objReportObject In objReportDefinition.ReportObjects
                If TypeOf objReportObject Is TextObject Then
                    lstLines.Add(CType(objReportObject, TextObject).Text)
                End If
            Next

            If dsData Is Nothing Then
                lstLines.Add("")
                lstLines.Add("(no data source)")
            Else
                For Each dtTable In dsData.Tables
                    lstLines.Add("")
                    lstLines.Add(dtTable.TableName & " - " & dtTable.Rows.Count & " row(s)")
                    strLine = ""
                    For Each dcColumn In dtTable.Columns
                        If strLine <> "" Then strLine &= " | "
                        strLine &= dcColumn.ColumnName
                    Next
                    lstLines.Add(strLine)
                    For Each drRow In dtTable.Rows
                        ' Rows the caller deleted but did not accept have no current values.
                        If drRow.RowState <> DataRowState.Deleted Then
                            strLine = ""
                            For Each dcColumn In dtTable.Columns
                                If dcColumn.Ordinal > 0 Then strLine &= " | "
                                ' Convert.ToString gives "" for a DBNull.
                                strLine &= Convert.ToString(drRow(dcColumn))
                            Next
                            lstLines.Add(strLine)
                        End If
                    Next
                Next
            End If

            PdfWriter.WriteTextPdf(objDiskOpts.DiskFileName, lstLines)
        End Sub
    End Class

    ''' <summary>
    ''' Base of the report classes in WeldeVio (DailySummaryReport and the others), which in
    ''' Crystal are generated from the .rpt designs. Here a report class declares its text
    ''' objects in its constructor with AddTextObject.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Protected Sub AddTextObject(ByVal strName As String)
            ReportDefinition.ReportObjects.Add(New TextObject(strName))
        End Sub
    End Class

    Public Class ReportDefinition
        Private objReportObjects As New ReportObjects

        Public ReadOnly Property ReportObjects() As ReportObjects
            Get
                Return objReportObjects
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The report's objects by name, in the order they were added. An unknown name throws, as
    ''' in Crystal, so a misspelt name shows up at once instead of as a null reference later.
    ''' </summary>
    Public Class ReportObjects
        Inherits System.Collections.ObjectModel.Collection(Of ReportObject)

        Default Public Overloads ReadOnly Property Item(ByVal strName As String) As ReportObject
            Get
                Dim objReportObject As ReportObject
                For Each objReportObject In Me
                    If String.Equals(objReportObject.Name, strName, StringComparison.OrdinalIgnoreCase) Then
                        Return objReportObject
                    End If
                Next
                Throw New ArgumentException("The report has no object named '" & strName & "'.")
            End Get
        End Property
    End Class

    Public Class ReportObject
        Private strObjectName As String

        Public Sub New(ByVal strName As String)
            strObjectName = strName
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return strObjectName
            End Get
        End Property
    End Class

    Public Class TextObject
        Inherits ReportObject

        Public Sub New(ByVal strName As String)
            MyBase.New(strName)
        End Sub

        Public Property Text() As String = ""
    End Class

End Namespace

Namespace CrystalDecisions.Shared

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    ' The values are Crystal's own.
    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    Public Class ExportOptions
        ' Object, as in Crystal, where each destination has its own options class.
        Public Property DestinationOptions() As Object
        Public Property ExportDestinationType() As ExportDestinationType
        Public Property ExportFormatType() As ExportFormatType
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName() As String = ""
    End Class

End Namespace
