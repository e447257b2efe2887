' Builds a parameter entry dialog at run time for the shared Crystal report creport and writes the
' user's answers back into it. On load, each main-report parameter gets a white label and an input
' chosen by its value type: a date picker, a number box preset to 0, a check box, or for strings a
' combo of default values or a text box. The OK handler walks the same definitions in the same
' order and finds each input by its position in Controls, so both loops must skip and add controls
' identically. OK then sets runreport to 1, removes the generated controls and closes; Cancel sets
' runreport to 0.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Public Class GetParameters

    ''' <summary>
    ''' Must run after creport, reportname and filenoshow are set, because the title, the layout and
    ''' the inputs are all taken from them.
    ''' </summary>
    Private Sub GetParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim paramtype As FieldValueType
        Dim i As Integer
        Me.Text = "Get Parameters For - " & reportname
        Me.LblRepName.Text = reportname

        Me.Width = 559
        Me.Refresh()

        ' When filenoshow is 1, the export type list is shown with PDF preselected, and
        ' Button1_Click later reads the choice into typeselection.
        If filenoshow = 1 Then
            filetype.SelectedItem = "PDF"
            filetype.Visible = True
            Label2.Visible = True
        Else
            filetype.Visible = False
            Label2.Visible = False
        End If
        ' Input rows start at y = 130, or below the export type list when it shows, 40 px apart,
        ' and the form grows 40 px per row.
        i = 130
        If filenoshow = 1 Then i = filetype.Bottom + 12

        ' Kept in the shared crParameterFieldDefinitions so that Button1_Click can walk the same
        ' collection in the same order.
        crParameterFieldDefinitions = creport.DataDefinition.ParameterFields
        Dim seq As Integer = 0

        For Each crParameterFieldDefinition As ParameterFieldDefinition In crParameterFieldDefinitions

            paramtype = crParameterFieldDefinition.ValueType

            ' Only parameters of the main report get inputs; subreport parameters have a non-empty
            ' ReportName and are skipped here and in Button1_Click.
            If crParameterFieldDefinition.ReportName = "" Then

                If paramtype = FieldValueType.DateField Or paramtype = FieldValueType.DateTimeField Or paramtype = FieldValueType.TimeField Then
                    Dim dtp As DateTimePicker
                    Dim lbl As Label
                    lbl = New Label
                    lbl.Text = crParameterFieldDefinition.Name
                    lbl.Location = New Point(10, i)
                    dtp = New DateTimePicker
                    dtp.Location = New Point(160, i)
                    ' The input is named after the parameter, but Button1_Click finds it by its
                    ' position in Controls, not by this name.
                    dtp.Name = crParameterFieldDefinition.Name
                    lbl.BackColor = Color.Transparent
                    lbl.ForeColor = Color.White
                    i = i + 40
                    Controls.Add(lbl)
                    Controls.Add(dtp)
                    Me.Height = Me.Height + 40

                ElseIf paramtype = FieldValueType.NumberField Or paramtype = FieldValueType.CurrencyField Then
                    Dim tbox As TextBox
                    Dim lbl As Label
                    lbl = New Label
                    lbl.Text = crParameterFieldDefinition.Name
                    lbl.Location = New Point(10, i)
                    tbox = New TextBox
                    tbox.Width = 100
                    ' Preset to 0 so that an untouched number field still sends a value;
                    ' Button1_Click passes the text on as typed, without parsing it.
                    tbox.Text = "0"
                    tbox.Location = New Point(160, i)
                    tbox.Name = crParameterFieldDefinition.Name
                    lbl.BackColor = Color.Transparent
                    lbl.ForeColor = Color.White
                    i = i + 40
                    Controls.Add(lbl)
                    Controls.Add(tbox)
                    Me.Height = Me.Height + 40

                ElseIf paramtype = FieldValueType.BooleanField Then
                    Dim tboolean As CheckBox
                    Dim lbl As Label
                    lbl = New Label
                    lbl.Text = crParameterFieldDefinition.Name
                    lbl.Location = New Point(10, i)
                    tboolean = New CheckBox
                    tboolean.Width = 100
                    tboolean.Text = ""
                    tboolean.Location = New Point(160, i)
                    tboolean.Name = crParameterFieldDefinition.Name
                    lbl.BackColor = Color.Transparent
                    i = i + 40
                    lbl.BackColor = Color.Transparent
                    lbl.ForeColor = Color.White
                    Controls.Add(lbl)
                    Controls.Add(tboolean)
                    Me.Height = Me.Height + 40

                ElseIf paramtype = FieldValueType.StringField Then
                    Dim lbl As Label
                    lbl = New Label
                    lbl.Text = crParameterFieldDefinition.Name
                    lbl.Location = New Point(10, i)
                    ' With two or more default values, the user picks from a combo with the first
                    ' value preselected. With one default or none, a free text box is used
                    ' instead, so a single default is not offered.
                    If crParameterFieldDefinition.DefaultValues.Count > 1 Then

                        Dim cbox As ComboBox
                        cbox = New ComboBox
                        cbox.Width = 200
                        cbox.Location = New Point(160, i)
                        cbox.Name = crParameterFieldDefinition.Name
                        For iloop As Integer = 0 To crParameterFieldDefinition.DefaultValues.Count - 1
                            Dim defaultvalue As ParameterDiscreteValue
                            defaultvalue = crParameterFieldDefinition.DefaultValues(iloop)
                            cbox.Items.Add(defaultvalue.Value)
                        Next iloop

                        i = i + 40
                        cbox.SelectedIndex = 0
                        lbl.BackColor = Color.Transparent
                        lbl.ForeColor = Color.White
                        Controls.Add(lbl)
                        Controls.Add(cbox)
                        Me.Height = Me.Height + 40

                    Else

                        Dim tbox As TextBox
                        tbox = New TextBox
                        tbox.Width = 200
                        tbox.Location = New Point(160, i)
                        tbox.Name = crParameterFieldDefinition.Name
                        i = i + 40
                        lbl.BackColor = Color.Transparent
                        lbl.ForeColor = Color.White
                        Controls.Add(lbl)
                        Controls.Add(tbox)
                        Me.Height = Me.Height + 40


                    End If


                End If


            End If

            ' Each pass gives the last control in Controls the next tab index, so the inputs tab
            ' in parameter order; any exception here is ignored.
            Try
                seq = seq + 1
                Dim lastControl As Control = Controls(Controls.Count - 1)
                lastControl.Focus()
                lastControl.TabIndex = seq


            Catch ex As Exception
            End Try

        Next
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim discretevalue As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim index As Integer
        Dim prmfields As ParameterFieldDefinition
        Dim parms As CrystalDecisions.Shared.ParameterValues
        ' Generated controls follow the designer's controls as label and input pairs, so the nth
        ' input is read at 8 + 2(n-1); for example, the third parameter's input is Controls(12).
        Dim controlindex As Integer = 8
        Dim cbox As CheckBox

        For index = 1 To crParameterFieldDefinitions.Count


            If crParameterFieldDefinitions.Item(index - 1).ReportName = "" Then

                prmfields = crParameterFieldDefinitions.Item(crParameterFieldDefinitions.Item(index - 1).Name)
                ' The parameter's current values get one new discrete value, and the whole set is
                ' then applied back to the report.
                parms = prmfields.CurrentValues
                discretevalue = New CrystalDecisions.Shared.ParameterDiscreteValue

                If prmfields.ValueType = FieldValueType.BooleanField Then


                    ' The control at this index is expected to be the check box built on load, and
                    ' its Checked state becomes True or False.
                    cbox = Me.Controls(controlindex)

                    If cbox.Checked = True Then
                        discretevalue.Value = True
                    Else
                        discretevalue.Value = False
                    End If

                    parms.Add(discretevalue)
                    prmfields.ApplyCurrentValues(parms)
                Else
                    ' A date picker passes its date value; every other input passes its Text.
                    If TypeOf Me.Controls(controlindex) Is DateTimePicker Then
                        discretevalue.Value = CType(Me.Controls(controlindex), DateTimePicker).Value
                    Else
                        discretevalue.Value = Me.Controls(controlindex).Text
                    End If
                    parms.Add(discretevalue)

                    prmfields.ApplyCurrentValues(parms)


                End If

                ' Steps past this parameter's label and input pair.
                controlindex = controlindex + 2

            End If

        Next

        ' typeselection is only updated when the export list was shown.
        If filenoshow = 1 Then
            typeselection = filetype.SelectedItem.ToString
        End If
        ' runreport = 1 tells the caller to run the report; Cancel sets it to 0.
        runreport = 1

        ' Removes controls from the end down to index 7, so only the labels and inputs added on
        ' load are dropped, given the designer's controls sit below that index.
        For i As Integer = Me.Controls.Count - 1 To 7 Step -1
            Me.Controls.RemoveAt(i)
        Next i
        MDIParent1.Focus()
        Me.Close()
        Me.Dispose()


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        runreport = 0
        MDIParent1.Focus()

        Me.Close()
        Me.Dispose()
    End Sub

    Sub Page_Unload(ByVal Sender As Object, ByVal E As EventArgs)

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
