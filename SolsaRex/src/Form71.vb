''' <summary>
''' Lets the user choose which of Form7's controls tagged "ui" are visible, limited to those named
''' in the INI "AllControl" list. Load fills the checked list from each control's ".Title" and
''' ".Visable" INI keys. Because the rows show titles, Load keeps the real names in the parallel
''' ControlName array. With auto-save on, each tick writes the INI key and sets the Form7 control's
''' visibility at once; otherwise Flag marks the row for CmdSaveSetting to apply later. fgStartUp
''' stays 0 until Load ends, so the ticks Load sets itself write nothing.
''' </summary>
Public Class Form71
    Dim fgStartUp As Integer
    Dim Flag() As Byte
    Dim ControlName() As String
    Private Sub Form71_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Temp As String

        Dim fVar As Control
        Dim Index As Integer
        Dim EndIndex As Integer
        ' With no "AllControl" entry the list stays empty and the save button is disabled.
        Temp = getINIdata(Form7.CurrIniFile, "AllControl")
        If Temp = "" Then
            CmdSaveSetting.Enabled = False
            Exit Sub
        End If
        For Each fVar In Form7.Controls
            If fVar.Tag = "ui" Then
                ' A name counts only when it stands whole between the list's "{", "," and "}", so a
                ' control name that is only part of another name in the list is not picked up.
                Index = InStr(Replace(Replace(Temp, "{", ","), "}", ","), "," & fVar.Name & ",")
                If Index > 0 Then
                    CheckedListBox1.Items.Add(fVar.Name)
                    If Trim(getINIdata(Form7.CurrIniFile, fVar.Name & ".Visable")) = "True" Then
                        EndIndex = CheckedListBox1.Items.Count - 1
                        CheckedListBox1.SetItemChecked(EndIndex, True)
                    End If
                End If
            End If
        Next
        CheckedListBox1.Sorted = True
        ' Sorting is switched off again before the titles replace the names, so that no runtime
        ' re-sorts the rows while they are renamed.
        CheckedListBox1.Sorted = False

        EndIndex = CheckedListBox1.Items.Count - 1
        ' Flag and ControlName get one slot per row, indexed by the row's position after sorting;
        ' a row's Flag stays 0 until that row is toggled.
        ReDim Flag(EndIndex)
        ReDim ControlName(EndIndex)
        Dim i As Integer
        Dim Title As String
        Dim Name As String
        For i = 0 To EndIndex
            Name = CheckedListBox1.Items(i).ToString
            Title = getINIdata(Form7.CurrIniFile, Name & ".Title")
            ControlName(i) = Name
            ' The row shows the INI title, or the control name when the title is empty, so later
            ' writes must use ControlName rather than the row text.
            CheckedListBox1.Items(i) = IIf(Title = "", Name, Title)
            ' The tick is set again on the sorted, renamed row, where a runtime that does not move
            ' the check states along with the sorted items would have left it elsewhere.
            CheckedListBox1.SetItemChecked(i, Trim(getINIdata(Form7.CurrIniFile, Name & ".Visable")) = "True")
        Next i

        ' Auto-save defaults to on ("1"); setting Checked here also runs
        ' ChkAutoSave_CheckedChanged, which sets the save button and stores the value again.
        ChkAutoSave.Checked = GetSetting(AppExeName, "Setting", "AutoSave", "1")
        LblTotal.Text = CheckedListBox1.Items.Count
        LblSelected.Text = CheckedListBox1.CheckedItems.Count
        LblUnSelected.Text = Val(LblTotal.Text) - Val(LblSelected.Text)
        ' Only from here on does ItemCheck act.
        fgStartUp = 1
    End Sub
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
    Private Sub CmdSaveSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveSetting.Click
        Dim fVar As Control

        Dim Name As String
        Dim i As Integer
        Dim Visable As Boolean
        For i = 0 To CheckedListBox1.Items.Count - 1
            ' Only rows toggled since Load are written.
            If Flag(i) = 1 Then
                Visable = CheckedListBox1.GetItemChecked(i)
                Name = ControlName(i)
                If Visable = True Then
                    setINIdata(Form7.CurrIniFile, Name & ".Visable", "True")
                Else
                    setINIdata(Form7.CurrIniFile, Name & ".Visable", "False")
                End If
                ' The first ui-tagged control on Form7 with that name takes the new visibility.
                For Each fVar In Form7.Controls
                    If fVar.Tag = "ui" Then
                        If fVar.Name = Name Then
                            fVar.Visible = Visable
                            Exit For
                        End If
                    End If
                Next
            End If
        Next
        Me.Close()
    End Sub
    Private Sub CheckedListBox1_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        If fgStartUp = 1 Then
            Dim i As Integer
            Dim Visable As Boolean
            i = CheckedListBox1.SelectedIndex
            ' ItemCheck fires before the new state is stored, so this is the state before the
            ' click, and the INI value and visibility written below are its opposite.
            Visable = CheckedListBox1.GetItemChecked(i)
            If ChkAutoSave.Checked = True Then
                Dim Name As String

                Name = ControlName(i)
                If Visable = True Then
                    setINIdata(Form7.CurrIniFile, Name & ".Visable", "False")
                Else
                    setINIdata(Form7.CurrIniFile, Name & ".Visable", "True")
                End If
                Dim fVar As Control
                For Each fVar In Form7.Controls
                    If fVar.Tag = "ui" Then

                        If fVar.Name = Name Then
                            fVar.Visible = IIf(Visable = True, False, True)
                            Exit For
                        End If
                    End If
                Next
            End If
            ' The row is marked even when auto-save has already written it.
            Flag(i) = 1
            ' CheckedItems still counts the old state, so the count is moved by one: with 5
            ' ticked, unticking a row shows 4, and ticking one shows 6.
            If Visable = True Then
                LblSelected.Text = CheckedListBox1.CheckedItems.Count - 1
            Else
                LblSelected.Text = CheckedListBox1.CheckedItems.Count + 1
            End If
            LblUnSelected.Text = Val(LblTotal.Text) - Val(LblSelected.Text)
        End If
    End Sub
    Private Sub ChkAutoSave_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkAutoSave.CheckedChanged
        ' The save button is usable only when auto-save is off; the choice is stored as 1 or 0 and
        ' read back by Load.
        If ChkAutoSave.Checked = True Then
            CmdSaveSetting.Enabled = False
        Else
            CmdSaveSetting.Enabled = True
        End If
        SaveSetting(AppExeName, "Setting", "AutoSave", IIf(ChkAutoSave.Checked, 1, 0))
    End Sub
End Class
