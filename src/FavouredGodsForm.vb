' Lets the user pick favoured gods from ten-god and five-element checkboxes and hands the choice
' to the chart code through shared flags. Loading clears every box. OK copies each box into a
' FourPillarsChart flag, then sets BaziChart.HasChosenFavouredGods to True only if at least one
' box is ticked. Cancel sets it to False.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class FavouredGodsForm
    Inherits System.Windows.Forms.Form
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCmd.Click
        ' Cancel marks that no choice was made but leaves the FourPillarsChart flags as they were.
        BaziChart.HasChosenFavouredGods = False
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkCmd.Click
        ' CBool turns Unchecked (0) into False and any other state into True. The flag numbers do
        ' not follow box order: Hurting maps to flag 20 and Eating to flag 19, so match flags by
        ' name when editing.
        FourPillarsChart.SpareFlag13 = CBool(DirectOfficerBox.CheckState)
        FourPillarsChart.SpareFlag14 = CBool(SevenKillBox.CheckState)
        FourPillarsChart.SpareFlag20 = CBool(HurtingBox.CheckState)
        FourPillarsChart.SpareFlag19 = CBool(EatingBox.CheckState)
        FourPillarsChart.SpareFlag21 = CBool(DirectWealthBox.CheckState)
        FourPillarsChart.SpareFlag22 = CBool(IndirectWealthBox.CheckState)
        FourPillarsChart.SpareFlag15 = CBool(DirectResourceBox.CheckState)
        FourPillarsChart.SpareFlag16 = CBool(OwlBox.CheckState)
        FourPillarsChart.SpareFlag17 = CBool(PeerBox.CheckState)
        FourPillarsChart.SpareFlag18 = CBool(RobBox.CheckState)
        FourPillarsChart.SpareFlag23 = CBool(MetalBox.CheckState)
        FourPillarsChart.SpareFlag24 = CBool(WoodBox.CheckState)
        FourPillarsChart.SpareFlag25 = CBool(WaterBox.CheckState)
        FourPillarsChart.SpareFlag26 = CBool(FireBox.CheckState)
        FourPillarsChart.SpareFlag27 = CBool(EarthBox.CheckState)
        ' The condition is true only when all fifteen flags are False. The flags are already
        ' written at this point, so they stay all False.
        If Not FourPillarsChart.SpareFlag13 And Not FourPillarsChart.SpareFlag14 And Not FourPillarsChart.SpareFlag20 And Not FourPillarsChart.SpareFlag19 And Not FourPillarsChart.SpareFlag21 And Not FourPillarsChart.SpareFlag22 And Not FourPillarsChart.SpareFlag15 And Not FourPillarsChart.SpareFlag16 And Not FourPillarsChart.SpareFlag17 And Not FourPillarsChart.SpareFlag18 And Not FourPillarsChart.SpareFlag24 And Not FourPillarsChart.SpareFlag26 And Not FourPillarsChart.SpareFlag27 And Not FourPillarsChart.SpareFlag23 And Not FourPillarsChart.SpareFlag25 Then
            BaziChart.HasChosenFavouredGods = False
            MsgBox("您没有选任何喜用神，如果不想选，点击'取消'按钮。")
            ' The form stays open so the user can tick a box or press Cancel.
            Exit Sub
        End If
        BaziChart.HasChosenFavouredGods = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting each box to 0 (Unchecked) means every opening starts with no selection, whatever the
    ''' flags hold.
    ''' </summary>
    Private Sub frmWuXingBJ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        DirectOfficerBox.CheckState = 0
        SevenKillBox.CheckState = 0
        HurtingBox.CheckState = 0
        EatingBox.CheckState = 0
        DirectWealthBox.CheckState = 0
        IndirectWealthBox.CheckState = 0
        DirectResourceBox.CheckState = 0
        OwlBox.CheckState = 0
        PeerBox.CheckState = 0
        RobBox.CheckState = 0
        MetalBox.CheckState = 0
        WoodBox.CheckState = 0
        WaterBox.CheckState = 0
        FireBox.CheckState = 0
        EarthBox.CheckState = 0
    End Sub
End Class
