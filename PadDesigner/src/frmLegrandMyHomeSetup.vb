''' <summary>
''' Edits one page object's addressing: category, area, point, group, interface, function number and
''' auto-feedback. Each change is written straight into the object held in o, so closing the form
''' keeps every edit and there is no save step. Load fills the translated function lists through
''' SetFormLanguage. The first Activated then fills the numeric lists and copies o's stored values
''' into the controls. Four function lists share one spot; the category, object type and interface
''' decide which one is visible, and only the visible one writes back.
''' </summary>
Public Class frmLegrandMyHomeSetup
    ''' <summary>
    ''' Must be assigned before the form is first activated, because Activated reads o.ObjectType at
    ''' once and every handler reads or writes it.
    ''' </summary>
    Public o As clsPageObject
    ''' <summary>
    ''' Stays True until Activated has loaded o's values into the controls. While it is True, the
    ''' category and interface handlers change which lists are visible but leave o's function number
    ''' alone, so loading the category cannot replace the stored number with a list's default
    ''' selection.
    ''' </summary>
    Private FirstTime As Boolean = True


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmLegrandMyHomeSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form regains focus; the flag limits list filling and value
        ' loading to the first time, so items are not appended again.
        If FirstTime Then
            ' The alternative function lists are moved onto cboFunction's spot so that whichever
            ' one is visible appears in the same place. Setting SelectedIndex to 0 needs items
            ' already present, which SetFormLanguage adds during Load.
            cboMotorFunction.Left = cboFunction.Left
            cboMotorFunction.Top = cboFunction.Top
            cboMotorFunction.SelectedIndex = 0
            cboTemperatureFunction.Left = cboFunction.Left
            cboTemperatureFunction.Top = cboFunction.Top
            cboTemperatureFunction.SelectedIndex = 0
            cboTemperatureDisplayFunction.Left = cboFunction.Left
            cboTemperatureDisplayFunction.Top = cboFunction.Top
            cboTemperatureDisplayFunction.SelectedIndex = 0
            cboTemperatureCentralUnitFunction.Left = cboFunction.Left
            cboTemperatureCentralUnitFunction.Top = cboFunction.Top
            cboTemperatureCentralUnitFunction.SelectedIndex = 0
            ' Item order must follow the category numbers the category handler expects: index 0
            ' light, 1 motor, 2 temperature.
            cboWhat.Items.Add(rm.GetString("String754"))
            cboWhat.Items.Add(rm.GetString("String755"))
            cboWhat.Items.Add(rm.GetString("String756"))

            ' Item 0 is the general entry and items 1 to 11 are areas 0 to 10, so the list index
            ' is the area number plus one. A stored area of -1 selects the general entry, and area
            ' 3 selects index 4.
            cboArea.Items.Add(rm.GetString("General"))
            Dim i As Integer
            For i = 0 To 10
                cboArea.Items.Add(i.ToString)
            Next

            ' Uses the same offset as the area list: index 0 is the all entry, stored as -1, and
            ' point 15 is index 16.
            cboPL.Items.Add(rm.GetString("All"))
            For i = 0 To 15
                cboPL.Items.Add(i.ToString)
            Next

            ' There is no offset here: index 0 is the special first entry and groups 1 to 255 sit
            ' at their own index, so the group number equals the list index.
            cboGroup.Items.Add(rm.GetString("String757"))
            For i = 1 To 255
                cboGroup.Items.Add(i.ToString)
            Next

            For i = 0 To 99
                cboInterface.Items.Add(i.ToString)
            Next

            ' Gauges get one extra entry at the top, which pushes every later entry up one index,
            ' so the same stored function number means a different entry on a gauge than on other
            ' objects.
            If o.ObjectType = PageObjectType.Object_Gauge Then
                cboFunction.Items.Add(rm.GetString("String758"))
            End If
            cboFunction.Items.Add(rm.GetString("String759"))
            cboFunction.Items.Add(rm.GetString("String760"))
            cboFunction.Items.Add(rm.GetString("String761"))
            cboFunction.Items.Add(rm.GetString("String762"))
            cboFunction.Items.Add(rm.GetString("String763"))
            cboFunction.Items.Add(rm.GetString("String764"))
            cboFunction.Items.Add(rm.GetString("String765"))
            cboFunction.Items.Add(rm.GetString("String766"))
            cboFunction.Items.Add(rm.GetString("String767"))
            cboFunction.Items.Add(rm.GetString("String768"))
            cboFunction.Items.Add(rm.GetString("String769"))
            cboFunction.Items.Add(rm.GetString("String770"))

            ' Each assignment raises that list's SelectedIndexChanged handler, which writes the
            ' value straight back into o. The category goes first so its handler sets up
            ' visibility, and may reset a category the object type does not allow. Stored values
            ' must lie within the lists' ranges, since an index past the end raises
            ' ArgumentOutOfRangeException; an area of 11 would ask for index 12 of 12 items.
            cboWhat.SelectedIndex = o.LegrandMyHomeCategory
            cboArea.SelectedIndex = o.LegrandMyHomeAreaNumber + 1
            cboPL.SelectedIndex = o.LegrandMyHomePLNumber + 1
            cboGroup.SelectedIndex = o.LegrandMyHomeGroupNumber
            ' The interface is set after the category because, for a temperature button, its
            ' handler switches between the two temperature lists that the Select Case below relies
            ' on.
            cboInterface.SelectedIndex = o.LegrandMyHomeInterfaceNumber
            chkAutoFeedback.Checked = o.LegrandMyHomeAutoFeedback

            ' Only the list matching the category, object type and interface gets the stored
            ' number; the others keep index 0. Its handler copies the number back to o only if
            ' that list is visible.
            Select Case o.LegrandMyHomeCategory
                Case LegrandMyHomeCategoryEnum.Light
                    cboFunction.SelectedIndex = o.LegrandMyHomeFunctionNumber
                Case LegrandMyHomeCategoryEnum.Motor
                    cboMotorFunction.SelectedIndex = o.LegrandMyHomeFunctionNumber
                Case LegrandMyHomeCategoryEnum.Temperature
                    If o.ObjectType = PageObjectType.Object_Label Then
                        cboTemperatureDisplayFunction.SelectedIndex = o.LegrandMyHomeFunctionNumber
                    Else
                        If o.LegrandMyHomeInterfaceNumber = 0 Then 'Universal KNX
                            cboTemperatureCentralUnitFunction.SelectedIndex = o.LegrandMyHomeFunctionNumber
                        Else  'Radiofrequency Zigbee
                            cboTemperatureFunction.SelectedIndex = o.LegrandMyHomeFunctionNumber
                        End If
                    End If
            End Select

            ' Cleared only after all values are loaded, so later category or interface changes by
            ' the user do store the visible list's selection.
            FirstTime = False
        End If
    End Sub

    Private Sub frmLegrandMyHomeSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form just like the Done button; edits are already in o, so nothing is
        ' lost.
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clears and refills the three alternative function lists, so repeated calls do not duplicate
    ''' entries, but clearing also drops their selection to -1. The category, area, point, group,
    ''' interface and light-function lists are filled only in Activated and are not refreshed here.
    ''' </summary>
    Public Sub SetFormLanguage()
        Me.Text = rm.GetString("String726")

        Label1.Text = rm.GetString("String726")
        Label2.Text = rm.GetString("String727")
        Label3.Text = rm.GetString("String728")
        lblPL.Text = rm.GetString("String729")
        Label5.Text = rm.GetString("String730")
        Label6.Text = rm.GetString("String731")
        Label7.Text = rm.GetString("String732")


        btnExit.Text = rm.GetString("Done")


        cboMotorFunction.Items.Clear()
        cboMotorFunction.Items.Add(rm.GetString("StringStop"))
        cboMotorFunction.Items.Add(rm.GetString("Up"))
        cboMotorFunction.Items.Add(rm.GetString("Down"))

        cboTemperatureDisplayFunction.Items.Clear()
        cboTemperatureDisplayFunction.Items.Add(rm.GetString("String733"))
        cboTemperatureDisplayFunction.Items.Add(rm.GetString("String734"))

        cboTemperatureCentralUnitFunction.Items.Clear()
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String735"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String736"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String737"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String738"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String739"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String740"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String741"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String742"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String743"))
        cboTemperatureCentralUnitFunction.Items.Add(rm.GetString("String744"))


        cboTemperatureFunction.Items.Clear()
        cboTemperatureFunction.Items.Add(rm.GetString("String745"))
        cboTemperatureFunction.Items.Add(rm.GetString("String746"))
        cboTemperatureFunction.Items.Add(rm.GetString("String747"))
        cboTemperatureFunction.Items.Add(rm.GetString("String748"))
        cboTemperatureFunction.Items.Add(rm.GetString("String749"))
        cboTemperatureFunction.Items.Add(rm.GetString("String750"))
        cboTemperatureFunction.Items.Add(rm.GetString("String751"))
        cboTemperatureFunction.Items.Add(rm.GetString("String752"))

        chkAutoFeedback.Text = rm.GetString("String753")

    End Sub

    Private Sub frmLegrandMyHomeSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
        ' Load runs before the first Activated, which is why the lists filled here already exist
        ' when Activated selects their first item.
        SetFormLanguage()
    End Sub

    Private Sub cboWhat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWhat.SelectedIndexChanged
        ' The category is stored before the type check, so a rejected choice stays stored until
        ' the reset to index 0 below re-enters this handler and stores light.
        o.LegrandMyHomeCategory = cboWhat.SelectedIndex
        Select Case cboWhat.SelectedIndex
            Case 0 'Light
                'Point of Light
                lblPL.Text = rm.GetString("String729")

                lblPL.Visible = True
                Label3.Visible = True
                Label5.Visible = True
                cboArea.Visible = True
                cboPL.Visible = True
                cboGroup.Visible = True
                cboMotorFunction.Visible = False
                cboTemperatureFunction.Visible = False
                cboTemperatureCentralUnitFunction.Visible = False
                cboTemperatureDisplayFunction.Visible = False
                cboFunction.Visible = True

                Label6.Text = rm.GetString("String731")
                ' The temperature case renames interface item 0, so light and motor put the plain
                ' "0" text back.
                cboInterface.Items(0) = "0"
                If Not FirstTime Then
                    ' Without a selection the list reports -1; picking the first entry stops a -1
                    ' function number being stored when switching to light.
                    If cboFunction.SelectedIndex < 0 Then cboFunction.SelectedIndex = 0
                    o.LegrandMyHomeFunctionNumber = cboFunction.SelectedIndex
                End If


            Case 1 'Motor
                ' Motor is allowed only on buttons. Setting the index to 0 re-enters this handler
                ' as light before Exit Sub, so the object ends up with the light category.
                If o.ObjectType <> PageObjectType.Object_Button Then
                    MessageBox.Show(rm.GetString("String722"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                    cboWhat.SelectedIndex = 0
                    Exit Sub
                End If

                lblPL.Text = rm.GetString("String721")

                lblPL.Visible = True
                Label3.Visible = True
                Label5.Visible = True
                cboArea.Visible = True
                cboPL.Visible = True
                cboGroup.Visible = True
                cboMotorFunction.Visible = True
                cboFunction.Visible = False
                cboTemperatureCentralUnitFunction.Visible = False

                Label6.Text = rm.GetString("String731")
                cboInterface.Items(0) = "0"
                cboTemperatureFunction.Visible = False
                If Not FirstTime Then o.LegrandMyHomeFunctionNumber = cboMotorFunction.SelectedIndex


            Case 2 'Temperature
                ' Temperature is allowed only on buttons and labels; a rejected choice falls back
                ' to light the same way as motor.
                If o.ObjectType <> PageObjectType.Object_Button And o.ObjectType <> PageObjectType.Object_Label Then
                    MessageBox.Show(rm.GetString("String773"), rm.GetString("StringERROR"), MessageBoxButtons.OK)
                    cboWhat.SelectedIndex = 0
                    Exit Sub
                End If


                ' Everything is hidden first, then exactly one temperature list is shown. Labels
                ' get the display list, buttons on interface 0 get the central-unit list, and
                ' buttons on any other interface get cboTemperatureFunction.
                cboMotorFunction.Visible = False

                lblPL.Visible = False
                Label3.Visible = False
                Label5.Visible = False
                cboArea.Visible = False
                cboPL.Visible = False
                cboGroup.Visible = False
                cboTemperatureFunction.Visible = False
                cboTemperatureCentralUnitFunction.Visible = False
                cboTemperatureDisplayFunction.Visible = False

                cboFunction.Visible = False

                If o.ObjectType = PageObjectType.Object_Label Then
                    cboTemperatureDisplayFunction.Visible = True
                    If Not FirstTime Then o.LegrandMyHomeFunctionNumber = cboTemperatureDisplayFunction.SelectedIndex
                Else
                    If cboInterface.SelectedIndex = 0 Then '0=EIB KNX
                        cboTemperatureCentralUnitFunction.Visible = True
                        If Not FirstTime Then o.LegrandMyHomeFunctionNumber = cboTemperatureCentralUnitFunction.SelectedIndex
                    Else
                        cboTemperatureFunction.Visible = True
                        If Not FirstTime Then o.LegrandMyHomeFunctionNumber = cboTemperatureFunction.SelectedIndex
                    End If
                End If

                Label6.Text = rm.GetString("String774")

                ' Item 0 keeps this translated text only while temperature is selected; the light
                ' and motor cases restore "0".
                cboInterface.Items(0) = rm.GetString("String775")

        End Select
    End Sub

    Private Sub cboArea_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboArea.SelectedIndexChanged
        ' Undoes the offset from Activated: index 0 stores -1 and index 4 stores area 3. The
        ' general entry takes no point choice, so the point list is disabled for it.
        o.LegrandMyHomeAreaNumber = cboArea.SelectedIndex - 1
        If cboArea.SelectedIndex = 0 Then
            cboPL.Enabled = False
        Else
            cboPL.Enabled = True
        End If
    End Sub

    Private Sub cboPL_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPL.SelectedIndexChanged
        ' Index 0, the all entry, stores -1; index 16 stores point 15.
        o.LegrandMyHomePLNumber = cboPL.SelectedIndex - 1
    End Sub

    Private Sub cboGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroup.SelectedIndexChanged
        ' Any group other than index 0 disables area and point. Back at index 0, area is enabled
        ' again, and point only if a specific area is chosen.
        o.LegrandMyHomeGroupNumber = cboGroup.SelectedIndex
        If cboGroup.SelectedIndex = 0 Then
            cboArea.Enabled = True
            cboPL.Enabled = (cboArea.SelectedIndex <> 0)
        Else
            cboArea.Enabled = False
            cboPL.Enabled = False
        End If
    End Sub

    Private Sub cboInterface_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInterface.SelectedIndexChanged
        ' The interface affects only temperature buttons: interface 0 uses the central-unit list
        ' and any other uses cboTemperatureFunction. Labels keep the display list whatever the
        ' interface.
        o.LegrandMyHomeInterfaceNumber = cboInterface.SelectedIndex
        If cboWhat.SelectedIndex = LegrandMyHomeCategoryEnum.Temperature And o.ObjectType <> PageObjectType.Object_Label Then
            If cboInterface.SelectedIndex = 0 Then '0=EIB KNX
                cboTemperatureFunction.Visible = False
                cboTemperatureCentralUnitFunction.Visible = True
                If Not FirstTime Then o.LegrandMyHomeFunctionNumber = cboTemperatureCentralUnitFunction.SelectedIndex
            Else
                cboTemperatureFunction.Visible = True
                cboTemperatureCentralUnitFunction.Visible = False
                If Not FirstTime Then o.LegrandMyHomeFunctionNumber = cboTemperatureFunction.SelectedIndex
            End If
        End If
    End Sub

    Private Sub cboFunction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFunction.SelectedIndexChanged
        ' This Visible guard, shared by all the function handlers, keeps a hidden list from
        ' overwriting the function number of the list actually shown. Hidden lists still hold the
        ' selection given to them in Activated.
        If cboFunction.Visible Then
            o.LegrandMyHomeFunctionNumber = cboFunction.SelectedIndex
        End If
    End Sub

    Private Sub chkAutoFeedback_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoFeedback.CheckedChanged
        o.LegrandMyHomeAutoFeedback = chkAutoFeedback.Checked
    End Sub

    Private Sub cboMotorFunction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMotorFunction.SelectedIndexChanged
        ' SetFormLanguage gives this list three entries, so motor function numbers run from 0 to
        ' 2.
        If cboMotorFunction.Visible Then
            o.LegrandMyHomeFunctionNumber = cboMotorFunction.SelectedIndex
        End If
    End Sub

    Private Sub cboTemperatureFunction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTemperatureFunction.SelectedIndexChanged
        ' This list holds eight entries, so stored numbers run from 0 to 7.
        If cboTemperatureFunction.Visible Then
            o.LegrandMyHomeFunctionNumber = cboTemperatureFunction.SelectedIndex
        End If
    End Sub

    Private Sub cboTemperatureCentralUnitFunction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTemperatureCentralUnitFunction.SelectedIndexChanged
        ' Ten entries give function numbers 0 to 9 for buttons on interface 0.
        If cboTemperatureCentralUnitFunction.Visible Then
            o.LegrandMyHomeFunctionNumber = cboTemperatureCentralUnitFunction.SelectedIndex
        End If
    End Sub

    Private Sub cboTemperatureDisplayFunction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTemperatureDisplayFunction.SelectedIndexChanged
        ' Only labels show this list; its two entries give function numbers 0 and 1.
        If cboTemperatureDisplayFunction.Visible Then
            o.LegrandMyHomeFunctionNumber = cboTemperatureDisplayFunction.SelectedIndex
        End If
    End Sub

    Private Sub PanelEx1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelEx1.Click

    End Sub
End Class
