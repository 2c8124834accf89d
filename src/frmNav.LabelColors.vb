' When the user picks a color name in one of three combo boxes on the navigation form, the
' matching handler recolors a group of controls. Each handler converts the selected item to a
' string, passes it to setColor and assigns the returned color to every control in its group. The
' handlers share no state beyond the controls and can fire in any order.
Option Strict On
Option Explicit On 


Partial Public Class frmNav
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only ForeColor is changed, so the label text takes the new color and backgrounds stay as
    ''' they are. The group covers the navigation captions, the trip captions, the color-setting
    ''' captions, the unit radio buttons and the assembly info labels.
    ''' </summary>
    Private Sub cbColorLabels_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbColorLabels.SelectedIndexChanged
        lbllCTS.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllDTG.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllXTE.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllVMG.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTTG.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllCOG.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllSOG.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllHeight.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllHDOP.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripTotalMiles.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripStartDate.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripStartTime.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripMilesDone.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripTimeDone.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripArrDate.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripArrTime.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripMilesToGo.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllTripTimeToGo.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))

        ' The captions of the color choosers are recolored too, including this combo box's own
        ' caption, lbllColorLabels, so the settings area matches the data captions.
        lbllColors.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllColorBack.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllColorGpsGood.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllColorGpsBad.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllColorTripData.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllColorLabels.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllColorLines.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lbllColorXTE.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))

        ' The radio buttons are included so their unit text matches the captions.
        rbUnitsKM.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        rbUnitsNM.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))

        lblAsmCopyright.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
        lblAsmCompany.ForeColor = setColor(CStr(cbColorLabels.SelectedItem))
    End Sub

    ''' <summary>
    ''' Both ForeColor and BackColor get the same color, so these controls show as solid bars in the
    ''' chosen color rather than as text. The horizontal and vertical parts of the XTE bar change
    ''' with the divider lines.
    ''' </summary>
    Private Sub cbColorLines_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbColorLines.SelectedIndexChanged
        line1top.ForeColor = setColor(CStr(cbColorLines.SelectedItem))
        line1top.BackColor = setColor(CStr(cbColorLines.SelectedItem))
        lblgXTEbarHor.ForeColor = setColor(CStr(cbColorLines.SelectedItem))
        lblgXTEbarHor.BackColor = setColor(CStr(cbColorLines.SelectedItem))
        lblgXTEbarVert.ForeColor = setColor(CStr(cbColorLines.SelectedItem))
        lblgXTEbarVert.BackColor = setColor(CStr(cbColorLines.SelectedItem))
        line2mid.ForeColor = setColor(CStr(cbColorLines.SelectedItem))
        line2mid.BackColor = setColor(CStr(cbColorLines.SelectedItem))
    End Sub

    ''' <summary>
    ''' Both colors are set on the XTE indicator so it is filled in the chosen color.
    ''' </summary>
    Private Sub cbColorXTE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbColorXTE.SelectedIndexChanged
        lblgXTE.ForeColor = setColor(CStr(cbColorXTE.SelectedItem))
        lblgXTE.BackColor = setColor(CStr(cbColorXTE.SelectedItem))
    End Sub

End Class
