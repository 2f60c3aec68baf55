' Stands in for Crystal Reports: CrystalDecisions.CrystalReports.Engine. A report keeps what the program
' hands it (the DataTable, every parameter value, the file given to Load) and writes it out as plain text:
' PrintToPrinter to <CXC_REPORTES or the temp folder>/<report name>.txt, Export to the DiskFileName given.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private mTabla As DataTable
        Private mArchivo As String
        Private ReadOnly mParametros As New ParameterFieldDefinitions
        Private ReadOnly mReportDefinition As New ReportDefinition
        Private ReadOnly mDataDefinition As New DataDefinition(mParametros)
        Private ReadOnly mExportOptions As New CrystalDecisions.Shared.ExportOptions

        ''' <summary>The report's name: the file given to Load without folder and extension, else the class name.</summary>
        Public Overridable ReadOnly Property Name As String
            Get
                If Not String.IsNullOrEmpty(mArchivo) Then Return NombreSinRuta(mArchivo)
                Return Me.GetType().Name
            End Get
        End Property

        ''' <summary>The file given to Load (Nothing if none).</summary>
        Public ReadOnly Property FileName As String
            Get
                Return mArchivo
            End Get
        End Property

        ''' <summary>The table given to SetDataSource (Nothing if none).</summary>
        Public ReadOnly Property DataSource As DataTable
            Get
                Return mTabla
            End Get
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return mReportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return mDataDefinition
            End Get
        End Property

        Public ReadOnly Property ExportOptions As CrystalDecisions.Shared.ExportOptions
            Get
                Return mExportOptions
            End Get
        End Property

        ''' <summary>Remembers the file; the layout in it is not read.</summary>
        Public Sub Load(ByVal filename As String)
            mArchivo = filename
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            mTabla = dataTable
        End Sub

        ''' <summary>Keeps the value under its name (names compare without case); a second call replaces it.</summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            mParametros.Poner(name, val)
        End Sub

        ''' <summary>Writes the plain text rendering to (env CXC_REPORTES or the temp folder)/Name.txt.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim strCarpeta As String = Environment.GetEnvironmentVariable("CXC_REPORTES")
            If String.IsNullOrEmpty(strCarpeta) Then strCarpeta = Path.GetTempPath()
            Directory.CreateDirectory(strCarpeta)
            Escribir(Path.Combine(strCarpeta, Name & ".txt"))
        End Sub

        ''' <summary>Writes the plain text rendering to ExportOptions.DestinationOptions.DiskFileName.</summary>
        Public Sub Export()
            Dim opc = TryCast(mExportOptions.DestinationOptions, CrystalDecisions.Shared.DiskFileDestinationOptions)
            If opc Is Nothing OrElse String.IsNullOrEmpty(opc.DiskFileName) Then
                Throw New InvalidOperationException("Export: no DiskFileName in ExportOptions.DestinationOptions")
            End If
            Escribir(opc.DiskFileName)
        End Sub

        ''' <summary>
        ''' The plain text rendering: the report name; one line "name = value" per parameter; then, if a
        ''' table was given, an empty line, the column names and one line per row, tab-separated.
        ''' </summary>
        Public Function RenderText() As String
            Dim sb As New StringBuilder
            For Each strLinea In HeaderLines()
                sb.Append(strLinea).Append(Environment.NewLine)
            Next
            If mTabla IsNot Nothing Then
                sb.Append(Environment.NewLine)
                Dim lstCol As New List(Of String)
                For Each col As DataColumn In mTabla.Columns
                    lstCol.Add(col.ColumnName)
                Next
                sb.Append(String.Join(vbTab, lstCol)).Append(Environment.NewLine)
                For Each row As DataRow In mTabla.Rows
                    If row.RowState <> DataRowState.Deleted Then
                        sb.Append(String.Join(vbTab, RowValues(row))).Append(Environment.NewLine)
                    End If
                Next
            End If
            Return sb.ToString()
        End Function

        ''' <summary>The report name, then "name = value" for each parameter in the order first set.</summary>
        Friend Function HeaderLines() As List(Of String)
            Dim lst As New List(Of String) From {Name}
            For i As Integer = 0 To mParametros.Count - 1
                lst.Add(mParametros(i).Name & " = " & FormatValue(mParametros(i).Value))
            Next
            Return lst
        End Function

        Friend Shared Function RowValues(ByVal row As DataRow) As String()
            Dim val(row.Table.Columns.Count - 1) As String
            For i As Integer = 0 To val.Length - 1
                val(i) = FormatValue(row(i))
            Next
            Return val
        End Function

        ''' <summary>
        ''' One value as text: nothing for Nothing/DBNull; dates as yyyy-MM-dd (plus HH:mm:ss when there is a
        ''' time); numbers in invariant form; text without trailing blanks; tabs and line breaks as blanks.
        ''' </summary>
        Friend Shared Function FormatValue(ByVal val As Object) As String
            Dim str As String
            If val Is Nothing OrElse TypeOf val Is DBNull Then
                str = ""
            ElseIf TypeOf val Is Date Then
                Dim fec As Date = CDate(val)
                str = If(fec.TimeOfDay = TimeSpan.Zero, fec.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), fec.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
            ElseIf TypeOf val Is IFormattable Then
                str = CType(val, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
            Else
                str = val.ToString().TrimEnd()
            End If
            Return str.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        End Function

        Private Sub Escribir(ByVal strRuta As String)
            File.WriteAllText(strRuta, RenderText(), New UTF8Encoding(False))
        End Sub

        Friend Shared Function NombreSinRuta(ByVal strRuta As String) As String
            Dim str As String = strRuta.Substring(strRuta.LastIndexOfAny({"\"c, "/"c}) + 1)
            Dim intPunto As Integer = str.LastIndexOf("."c)
            Return If(intPunto > 0, str.Substring(0, intPunto), str)
        End Function
    End Class

    ''' <summary>Base of the generated report classes: their name is ResourceName without ".rpt".</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String

        Public Overrides ReadOnly Property Name As String
            Get
                If String.IsNullOrEmpty(FileName) AndAlso Not String.IsNullOrEmpty(ResourceName) Then
                    Return NombreSinRuta(ResourceName)
                End If
                Return MyBase.Name
            End Get
        End Property
    End Class

    Public Class Section
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    ''' <summary>Sections by position; a section is made the first time its position is asked for.</summary>
    Public Class Sections
        Private ReadOnly mLista As New List(Of Section)
        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                If index < 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                While mLista.Count <= index
                    mLista.Add(New Section)
                End While
                Return mLista(index)
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Private ReadOnly mParametros As ParameterFieldDefinitions
        Friend Sub New(ByVal parametros As ParameterFieldDefinitions)
            mParametros = parametros
        End Sub
        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
            Get
                Return mParametros
            End Get
        End Property
    End Class

    ''' <summary>The parameters set so far, by position in the order first set.</summary>
    Public Class ParameterFieldDefinitions
        Private ReadOnly mLista As New List(Of ParameterFieldDefinition)
        Public ReadOnly Property Count As Integer
            Get
                Return mLista.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return mLista(index)
            End Get
        End Property
        Friend Sub Poner(ByVal strNombre As String, ByVal val As Object)
            For Each par In mLista
                If String.Equals(par.Name, strNombre, StringComparison.OrdinalIgnoreCase) Then
                    par.Value = val
                    Return
                End If
            Next
            mLista.Add(New ParameterFieldDefinition(strNombre, val))
        End Sub
    End Class

    Public Class ParameterFieldDefinition
        Implements CrystalDecisions.Shared.IParameterField
        Friend Sub New(ByVal strNombre As String, ByVal val As Object)
            Name = strNombre
            Value = val
        End Sub
        Public ReadOnly Property Name As String Implements CrystalDecisions.Shared.IParameterField.Name
        Public Property Value As Object
    End Class

End Namespace
