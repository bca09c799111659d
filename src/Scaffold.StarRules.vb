' SCAFFOLD (temporary): declarations only, so that the whole program compiles while StarRules is written.
Module StarRules
    Public Function IsPeachBlossom(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function GetRomanceKind(ByRef a0 As String, ByRef a1 As String, ByRef a2 As Short, ByRef a3 As Short) As Short
    End Function
    Public Function IsGreatConsumption(ByRef a0 As String, ByRef a1 As String, ByRef a2 As Short, ByRef a3 As Short) As Boolean
    End Function
    Public PeachBlossomCount As Short
    Public PeachBlossomScore As Short
    Public New_Tjtd13 As Short
    Public Function IsTravelHorse(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsTravelingHorse(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsHorseStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsPostHorse(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function smethod_10(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public TravelHorseCount As Short
    Public TravelHorseScore As Short
    Public PostHorseScore As Boolean
    Public HorseStarFlag As Boolean
    Public HorseFallAges(10) As Short
    Public Sub ComputeHorseFallAges()
    End Sub
    Public Function IsYangBlade(ByRef a0 As String, ByRef a1 As String) As Short
    End Function
    Public Function IsGoatBlade(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function smethod_23(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function HasYangBladeBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function SitsOnYangBlade(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function BladeBranchMatch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public YangBladeScore As Short
    Public Function IsProsperity(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsProsperityBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function HasLuBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function LuBranchMatch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function smethod_16(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsSelfRecord(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public ProsperityCount As Short
    Public ProsperityScore As Short
    Public HasOfficialProsperity As Boolean
    Public Function IsNobleman(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsNoblemanBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsNoblemanStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsNobleStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsNobleBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsHeavenlyNoble(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function smethod_0(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public NobleCount As Short
    Public NoblemanCount As Short
    Public NoblemanScore As Short
    Public NobleStarScore As Short
    Public NoblemanStar As Boolean
    Public Function IsVoid(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsVoidBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsSameBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function HasEmptyBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function smethod_32(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function GetVoidMark(ByRef a0 As String, ByRef a1 As String) As Short
    End Function
    Public Function GetXunKong(ByRef a0 As String) As String
    End Function
    Public Function GetFourGreatVoid(ByRef a0 As String) As String
    End Function
    Public VoidCount As Short
    Public VoidScore As Short
    Public VoidStarScore As Short
    Public VoidFlags(10) As Boolean
    Public short_12 As Short
    Public Function IsCanopy(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsCanopyBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsCanopyStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function HasCanopyStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public CanopyCount As Short
    Public CanopyScore As Short
    Public CanopyStarScore As Short
    Public CanopyFlags(10) As Boolean
    Public Function IsWenChang(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsLiteraryStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function HasLiteraryStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsStudyHall(ByRef a0 As String, ByRef a1 As String, Optional ByRef a2 As String = "") As Boolean
    End Function
    Public Function IsAcademyHall(ByRef a0 As String, ByRef a1 As String, ByRef a2 As String) As Boolean
    End Function
    Public Function IsNobleSeal(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public LiteraryScore As Short
    Public AcademicStarScore As Short
    Public ScholarStarCount As Short
    Public ScholarFlags(10) As Boolean
    Public StarScore3 As Short
    Public StarScore4 As Short
    Public StarScore17 As Short
    Public StarScore18 As Short
    Public CiGuanStar As Short
    Public XueTangStar As Short
    Public Function IsHeavenlyVirtue(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function smethod_2(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsMonthlyVirtue(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsMonthVirtue(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function smethod_3(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public HeavenlyVirtue As Short
    Public MonthlyVirtue As Short
    Public HeavenlyVirtueCount As Short
    Public HeavenVirtueCount As Short
    Public MonthlyVirtueCount As Short
    Public MonthVirtueCount As Short
    Public HeavenlyVirtueFlag As Boolean
    Public MonthlyVirtueFlag As Boolean
    Public Function IsGeneralStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function smethod_12(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public GeneralStarCount As Short
    Public Function IsRobberyStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function HasRobberyStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public RobberyStarCount As Short
    Public RobberyShaCount As Short
    Public Function IsDeathSpirit(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public DeathGodCount As Short
    Public LostSpiritCount As Short
    Public Function IsLonelyStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsWidowStar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsWidowBranch(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public LonelyStarCount As Short
    Public WidowStarCount As Short
    Public LonelyPhoenixFlag As Short
    Public Function IsRedLuan(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsRedPhoenix(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsHeavenlyJoy(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public RedLuanFlag As Boolean
    Public HeavenlyJoyFlag As Boolean
    Public Function IsFuneralDoor(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsMourningDoor(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsMourningGuest(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsSackcloth(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsMourningCloth(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsHookStar(ByRef a0 As String, ByRef a1 As String, ByRef a2 As Short, ByRef a3 As Short) As Boolean
    End Function
    Public Function IsGouSha(ByRef a0 As String, ByRef a1 As String, ByRef a2 As Short, ByRef a3 As Short) As Boolean
    End Function
    Public Function IsStrangleStar(ByRef a0 As String, ByRef a1 As String, ByRef a2 As Short, ByRef a3 As Short) As Boolean
    End Function
    Public Function IsJiaoSha(ByRef a0 As String, ByRef a1 As String, ByRef a2 As Short, ByRef a3 As Short) As Boolean
    End Function
    Public GouStarCount As Short
    Public JiaoStarCount As Short
    Public Function IsHeavenNet(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsEarthNet(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public HeavenNet As Boolean
    Public HasHeavenNet As Boolean
    Public EarthNet As Boolean
    Public HasEarthNet As Boolean
    Public Function IsKuiGang(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public Function IsKuiGangPillar(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public KuiGangCount As Short
    Public Function IsGoldenGod(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public GoldenGodCount As Short
    Public GoldenSpirit As Short
    Public HasGoldenSpirit As Boolean
    Public Function IsHeavenlyDoctor(ByRef a0 As String, ByRef a1 As String) As Boolean
    End Function
    Public GoldenCarriageCount As Short
    Public TaijiStarScore As Short
    Public TenEvilsDay As Boolean
    Public YinYangErrorDay As Boolean
    Public YinYangErrorCount As Short
    Public SevenKillingsCount As Short
    Public MilitaryStarScore As Short
    Public Function smethod_42(ByRef a0 As String) As String
    End Function
    Public VirtueStar As Boolean
    Public FortuneStar As Boolean
    Public Sub PrepareStars()
    End Sub
    Public Sub ApplyYearStars()
    End Sub
    Public Sub ApplyMonthStars()
    End Sub
    Public Sub ApplyDayStars()
    End Sub
    Public Sub BuildExtraStarText()
    End Sub
    Public ExtraStarText As String
    Public StarSummary As String
    Public StarNotes As String
    Public StarDetails As String
    Public FetalStars As String
    Public PalaceStars As String
    Public FetalStarsText1 As String
    Public FetalStarsText2 As String
    Public CommonStarsText As String
    Public YearPillarText As String
    Public LuckStartText As String
    Public YearStarNotes(10) As String
End Module
