' Lets the user save a report and chosen values for its parameters as one row of a playlist stored
' as XML. On load, each parameter of creport with an empty ReportName gets a label and an input
' added to the form, and paramcount counts these parameters. On save, the form's controls are read
' at every second index from 2, once per counted parameter, and the values go into parameter1,
' parameter2 and so on of a new PlaylistParams row. That row is added to the table read from
' playlistdetails.txt in datafolder, or to a newly built table, and the whole data set is written
' back. Load must run before save, because save relies on paramcount and on the order in which the
' inputs were added.
Imports System
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports System.Data.OleDb


Public Class SaveParameters
    ''' <summary>
    ''' Counts every parameter with an empty ReportName, including those whose type gets no input;
    ''' save loops this many times.
    ''' </summary>
    Public paramcount As Integer = 0
    ''' <summary>
    ''' Report path stored in the reportname column; it is copied from fullpath when the form loads.
    ''' </summary>
    Public reppath As String

    ''' <summary>
    ''' Builds a label and input pair for each parameter and grows the form. Each input is named
    ''' after its parameter, and each pair is added label first, so the pairs follow the designer's
    ''' controls in Controls in parameter order.
    ''' </summary>
    Private Sub SaveParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim paramtype As FieldValueType
        ' The inputs go below Panel1, which keeps its size while the form grows.
        Dim iloc As Integer = 330
        reppath = fullpath
        ' This is the base height before any inputs are added; with 40 added per input, three
        ' inputs give 500.
        Me.Height = 380


        crParameterFieldDefinitions = creport.DataDefinition.ParameterFields
        ' PDF is preselected as the output type, and save stores whatever item is selected when it
        ' runs.
        filetype.SelectedItem = "PDF"


        For Each pd As ParameterFieldDefinition In crParameterFieldDefinitions
            paramtype = pd.ValueType
            ' Only parameters with an empty ReportName are counted and given inputs; the others
            ' are skipped.
            If pd.ReportName = "" Then
                paramcount = paramcount + 1
                ' The value type decides the input: date choices, a text box, a check box, or
                ' a list of the parameter's default values.
                If paramtype = FieldValueType.DateField Or paramtype = FieldValueType.DateTimeField Or paramtype = FieldValueType.TimeField Then
                    Dim lbl As New Label
                    lbl.Text = pd.Name
                    lbl.Location = New Point(10, iloc)
                    lbl.AutoSize = True
                    Dim field As New ComboBox
                    field.Width = 200
                    ' The date list offers named relative dates instead of a date picker, so the
                    ' saved value is one of these phrases, such as Current Date.
                    field.Items.Add("Current Date")
                    field.Items.Add("Monday Of Last Week")
                    field.Items.Add("Sunday Of Last Week")
                    field.Items.Add("Monday Of Current Week")
                    field.Items.Add("Sunday Of Current Week")
                    field.Items.Add("Day 1 Of Current Month")
                    field.Items.Add("Last Day Of Current Month")
                    field.Location = New Point(160, iloc)
                    field.Name = pd.Name
                    field.SelectedIndex = 0
                    ' Each input moves 40 pixels down and adds 40 to the height, so two inputs sit
                    ' at y 330 and 370 and the form becomes 460 high.
                    iloc = iloc + 40
                    Me.Controls.Add(lbl)
                    Me.Controls.Add(field)
                    Me.Height = Me.Height + 40

                End If
                ' A number or currency value is saved as typed text, and nothing here checks that
                ' it is numeric.
                If paramtype = FieldValueType.NumberField Or paramtype = FieldValueType.CurrencyField Then
                    Dim lbl As New Label
                    lbl.Text = pd.Name
                    lbl.Location = New Point(10, iloc)
                    lbl.AutoSize = True
                    Dim field As New TextBox
                    field.Width = 100
                    field.Text = ""
                    field.Location = New Point(160, iloc)
                    field.Name = pd.Name

                    iloc = iloc + 40
                    Me.Controls.Add(lbl)
                    Me.Controls.Add(field)

                    Me.Height = Me.Height + 40

                End If
                ' A check box is saved as 1 when ticked and as 0 otherwise.
                If paramtype = FieldValueType.BooleanField Then
                    Dim lbl As New Label
                    lbl.Text = pd.Name
                    lbl.Location = New Point(10, iloc)
                    lbl.AutoSize = True
                    Dim field As New CheckBox
                    field.Width = 100
                    field.Text = ""
                    field.Location = New Point(160, iloc)
                    field.Name = pd.Name

                    iloc = iloc + 40
                    Me.Controls.Add(lbl)
                    Me.Controls.Add(field)
                    Me.Height = Me.Height + 40
                End If
                If paramtype = FieldValueType.StringField Then
                    Dim lbl As New Label
                    lbl.Text = pd.Name
                    lbl.Location = New Point(10, iloc)
                    lbl.AutoSize = True
                    Dim field As New ComboBox
                    field.Width = 200
                    field.Location = New Point(160, iloc)
                    field.Name = pd.Name
                    Dim zz As Integer = 0
                    ' Each default value of the parameter becomes a list item, in the order the
                    ' report holds them.
                    For zz = 0 To pd.DefaultValues.Count - 1
                        Dim objParameterDiscreteValue As ParameterDiscreteValue
                        objParameterDiscreteValue = pd.DefaultValues(zz)
                        field.Items.Add(objParameterDiscreteValue.Value)
                    Next
                    iloc = iloc + 40
                    ' With no default values the list is empty and the value is typed in.
                    If field.Items.Count > 0 Then field.SelectedIndex = 0
                    Me.Controls.Add(lbl)
                    Me.Controls.Add(field)
                    Me.Height = Me.Height + 40
                End If

            End If


        Next

    End Sub

    ''' <summary>
    ''' Adds one row for this report to the playlist file and closes the form. If building the row
    ''' or writing the file fails, a message is shown and the form stays open.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' Start index into Me.Controls for reading inputs. It steps by 2 per parameter to match
        ' the label and input pairs, so parameter 3 is read from index 6.
        Dim iloc As Integer = 2
        Dim ds As DataSet = New DataSet()
        Dim dt As DataTable = New DataTable("PlaylistParams")
        Dim dr As DataRow
        ' When the file exists, its data set is loaded with its earlier rows so that the write
        ' below keeps them.
        If System.IO.File.Exists(datafolder & "\playlistdetails.txt") Then
            ds.ReadXml(datafolder & "\playlistdetails.txt")

        End If

        ' A data set read from file supplies its PlaylistParams table. Otherwise a new table is
        ' built with playlist, reportname, outputtype, addeddate and parameter1 to parameter10,
        ' all as strings.
        If ds.Tables.Count > 0 Then
            dt = ds.Tables("PlaylistParams")
        Else
            Dim column As DataColumn
            column = New DataColumn("playlist")
            column.DataType = System.Type.GetType("System.String")

            dt.Columns.Add(column)

            column = New DataColumn("reportname")
            column.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(column)

            column = New DataColumn("outputtype")
            column.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(column)

            column = New DataColumn("addeddate")
            column.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(column)

            For zz As Integer = 1 To 10
                column = New DataColumn("parameter" & zz)
                column.DataType = System.Type.GetType("System.String")
                dt.Columns.Add(column)
            Next
        End If

        Try
            dr = dt.NewRow()
            dr("playlist") = playlistname
            dr("reportname") = reppath
            ' The output type comes from the item selected in the filetype list.
            dr("outputtype") = filetype.SelectedItem.ToString

            For zz As Integer = 1 To paramcount
                ' If the control at this index is none of the three input types, nothing is
                ' written for this parameter and its column stays unset in the row.
                If TypeOf Me.Controls(iloc) Is ComboBox Then
                    Dim cbo As ComboBox = Me.Controls(iloc)
                    ' The schema built here has only parameter1 to parameter10, and a table read
                    ' from file may have fewer. A missing parameterN column makes the assignment
                    ' throw, so the column is added and the value written again. The list's text
                    ' is the chosen item or, when none is chosen, what was typed.
                    Try
                        dr("parameter" & zz.ToString) = cbo.Text
                    Catch ex As Exception
                        Dim column As DataColumn
                        column = New DataColumn("parameter" & zz)
                        column.DataType = System.Type.GetType("System.String")
                        dt.Columns.Add(column)
                        dr("parameter" & zz.ToString) = cbo.Text
                    End Try
                End If
                If TypeOf Me.Controls(iloc) Is TextBox Then
                    Try
                        dr("parameter" & zz.ToString) = Me.Controls(iloc).Text
                    Catch ex As Exception
                        Dim column As DataColumn
                        column = New DataColumn("parameter" & zz)
                        column.DataType = System.Type.GetType("System.String")
                        dt.Columns.Add(column)
                        dr("parameter" & zz.ToString) = Me.Controls(iloc).Text
                    End Try
                End If
                If TypeOf Me.Controls(iloc) Is CheckBox Then
                    Dim chk As CheckBox = Me.Controls(iloc)
                    Dim val As String
                    If chk.Checked Then val = "1" Else val = "0"
                    Try
                        dr("parameter" & zz.ToString) = val
                    Catch ex As Exception
                        Dim column As DataColumn
                        column = New DataColumn("parameter" & zz)
                        column.DataType = System.Type.GetType("System.String")
                        dt.Columns.Add(column)
                        dr("parameter" & zz.ToString) = val
                    End Try
                End If
                iloc = iloc + 2
            Next
            dt.Rows.Add(dr)
        Catch ex As Exception
            ' A row that cannot be built is not saved: the failure is shown and the form stays.
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        Try
            ' A table read from file already belongs to ds, so this Add throws and the empty
            ' handler ignores it; a newly built table is added here.
            ds.Tables.Add(dt)
        Catch ex As Exception

        End Try
        Try
            ' The whole data set is written, so the file holds every earlier row plus the new one.
            ds.WriteXml(datafolder & "\playlistdetails.txt")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try



        ' Removes every control except the one at index 0 before the form is disposed. It goes
        ' from the end so that each removal does not shift the indexes still to be visited.
        For X As Integer = Me.Controls.Count - 1 To 1 Step -1
            Me.Controls.RemoveAt(X)

        Next
        Me.Dispose()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Closes the form without writing anything to the playlist file.
    ''' </summary>
    Private Sub BtnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuit.Click
        Me.Dispose()
        Me.Close()
    End Sub
End Class
