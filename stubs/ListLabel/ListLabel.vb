' Stand-in for the combit List & Label 22 report engine (a renderer that cannot be had here).
' Only the types and members that SpoResFIS calls. Print raises AutoDefineNewPage once, then writes
' the variables and every row of every table of DataSource as plain text to the project file set
' through Core.LlSetOptionString; the preview control shows the text of the file it is pointed at.
' Design does nothing.
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Namespace Global.combit.ListLabel22

    Public Enum LlPrintMode
        [Default] = 0
        ShowModal = 512
    End Enum

    Public Enum LlUnits
        Mm = 1
        Millimeter_1_100 = 5
    End Enum

    Public Enum LlButtonState
        [Default] = 0
        Enabled = 1
        [On] = 2
    End Enum

    Public Enum LlOptionString
        ProjectDirectory = 45
        ProjectFile = 46
    End Enum

    Public Enum LlProject
        List = 1
        Label = 2
    End Enum

    Public Enum LlLanguage
        [Default] = 0
        English = 1
    End Enum

    Public Enum LlBoxType
        None = -1
    End Enum

    Public Class AutoDefineNewPageEventArgs
        Inherits EventArgs
    End Class

    Public Class VariableCollection
        Friend ReadOnly Items As New List(Of KeyValuePair(Of String, Object))

        Public Sub Add(ByVal name As String, ByVal value As Object)
            Items.RemoveAll(Function(kv) kv.Key = name)
            Items.Add(New KeyValuePair(Of String, Object)(name, value))
        End Sub
    End Class

    Public Class ExportOptionCollection
        Public Sub Clear()
        End Sub
    End Class

    Public Class LlCore
        Friend OutputFile As String = ""

        ''' <summary>
        ''' Whatever opt is, ProjectDirectory as well as ProjectFile, the value becomes the output
        ''' path, so the last call wins; the library instead sets the option that opt names.
        ''' </summary>
        Public Sub LlSetOptionString(ByVal opt As LlOptionString, ByVal value As String)
            OutputFile = value
        End Sub
    End Class

    Public Class ListLabel
        Inherits Component

        Public Event AutoDefineNewPage(ByVal sender As Object, ByVal e As AutoDefineNewPageEventArgs)

        Public ReadOnly Property Variables As New VariableCollection
        Public ReadOnly Property ExportOptions As New ExportOptionCollection
        Public ReadOnly Property Core As New LlCore
        Public Property DataSource As Object
        Public Property AddVarsToFields As Boolean
        Public Property Language As LlLanguage
        Public Property AutoDestination As LlPrintMode
        Public Property AutoPrinterSettingsStream As Stream
        Public Property AutoProjectStream As Stream
        Public Property AutoShowSelectFile As Boolean
        Public Property DrilldownAvailable As Boolean
        Public Property EMFResolution As Integer
        Public Property FileRepository As Object
        Public Property LicensingInfo As String
        Public Property LockNextChar As Object
        Public Property MaxRTFVersion As Integer
        Public Property NewDataBindingMode As Boolean
        Public Property PhantomSpace As Object
        Public Property PreviewControl As ListLabelPreviewControl
        Public Property Unit As LlUnits
        Public Property UseHardwareCopiesForLabels As Boolean
        Public Property UseTableSchemaForDesignMode As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub Design(ByVal project As LlProject, ByVal file As String)
        End Sub

        ''' <summary>
        ''' The project named by file is never opened here, and only its name is written out,
        ''' whereas the library lays out its output from that project.
        ''' </summary>
        Public Sub Print(ByVal project As LlProject, ByVal file As String, ParamArray more As Object())
            RaiseEvent AutoDefineNewPage(Me, New AutoDefineNewPageEventArgs())
            Dim sb As New StringBuilder()
            sb.AppendLine("Project: " & Path.GetFileName(file))
            For Each kv In Variables.Items
                sb.AppendLine(kv.Key & " = " & Convert.ToString(kv.Value))
            Next
            Dim ds As DataSet = TryCast(DataSource, DataSet)
            If ds IsNot Nothing Then
                For Each dt As DataTable In ds.Tables
                    sb.AppendLine("[" & dt.TableName & "]")
                    sb.AppendLine(String.Join(vbTab, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                    For Each row As DataRow In dt.Rows
                        sb.AppendLine(String.Join(vbTab, row.ItemArray.Select(Function(v) Convert.ToString(v))))
                    Next
                Next
            End If
            IO.File.WriteAllText(Core.OutputFile, sb.ToString())
        End Sub
    End Class

    Public Class ToolbarButtonStates
        Public Property [Exit] As LlButtonState
        Public Property GotoFirst As LlButtonState
        Public Property GotoLast As LlButtonState
        Public Property GotoNext As LlButtonState
        Public Property GotoPrev As LlButtonState
        Public Property MouseModeMove As LlButtonState
        Public Property MouseModeZoom As LlButtonState
        Public Property NextFile As LlButtonState
        Public Property PageRange As LlButtonState
        Public Property PreviousFile As LlButtonState
        Public Property PrintAllPages As LlButtonState
        Public Property PrintCurrentPage As LlButtonState
        Public Property PrintToFax As LlButtonState
        Public Property SaveAs As LlButtonState
        Public Property SearchNext As LlButtonState
        Public Property SearchOptions As LlButtonState
        Public Property SearchStart As LlButtonState
        Public Property SearchText As LlButtonState
        Public Property SendTo As LlButtonState
        Public Property SlideshowMode As LlButtonState
        Public Property ZoomCombo As LlButtonState
        Public Property ZoomReset As LlButtonState
        Public Property ZoomRevert As LlButtonState
        Public Property ZoomTimes2 As LlButtonState
    End Class

    Public Class ListLabelPreviewControl
        Inherits TextBox

        Private strFileName As String = ""

        Public ReadOnly Property ToolbarButtons As New ToolbarButtonStates
        Public Property AllowRbuttonUsage As Boolean
        Public Property CurrentPage As Integer
        Public Property ForceReadOnly As Boolean
        Public Property SlideshowMode As Boolean

        Public Sub New()
            Multiline = True
            Me.ReadOnly = True
            ScrollBars = ScrollBars.Both
            WordWrap = False
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property FileName As String
            Get
                Return strFileName
            End Get
            Set(ByVal value As String)
                strFileName = value
                Text = If(value <> "" AndAlso IO.File.Exists(value), IO.File.ReadAllText(value), "")
            End Set
        End Property
    End Class

End Namespace
