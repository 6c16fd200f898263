Imports System

Namespace W8_Sidebar
''' <summary>
''' The class holds only shared members, so there is one set of layout results. Each GetMyLong call
''' overwrites every value the previous call wrote.
''' </summary>
Public NotInheritable Class CalculateMainPosition
    ''' <summary>Those are the size of each container.</summary>
    Private Const lngt__adn As Integer = 6
    ''' <summary>
    ''' Fixed panel heights. Changing one shifts every shown panel stacked below it, in all sixteen
    ''' layout functions.
    ''' </summary>
    Private Const portpan_Net As Integer = 68
    ''' <summary>
    ''' The settings panel has no visibility flag, so portpan_Sett is added to the sum in every one
    ''' of the sixteen functions.
    ''' </summary>
    Private Const portpan_Sett As Integer = 33
    Private Const portpan_Sdwn As Integer = 95
    Private Const portpan_Rem As Integer = 65
    ''' <summary>
    ''' Prf is last in the stack. When it is shown, its offset is lngth minus 88, and every shown
    ''' offset above it is derived from it.
    ''' </summary>
    Private Const portpan_Prf As Integer = 88
    ''' <summary>Those are the location of each container.</summary>
    Public Shared transp_Size As Integer = 839
    ''' <summary>
    ''' After a call this is the chosen function's return value (transp_Size plus lngt__adn) minus
    ''' with_Drv. The value 849 holds only until the first call.
    ''' </summary>
    Public Shared main_Size As Integer = 849
    ''' <summary>
    ''' Vertical offsets of each panel. Every layout function leaves lct_DRV equal to the bottom
    ''' point passed in.
    ''' </summary>
    Public Shared lct_DRV As Integer = 0
    ''' <summary>
    ''' When p__net is False, lct_NET is parked at lngth minus 68 and takes no part in the offset
    ''' chain.
    ''' </summary>
    Public Shared lct_NET As Integer = 0
    Public Shared lct_SETT As Integer = 0
    ''' <summary>
    ''' lct_SHT is the offset of the portpan_Sdwn panel, the one p__ashd switches.
    ''' </summary>
    Public Shared lct_SHT As Integer = 0
    Public Shared lct_REM As Integer = 0
    Public Shared lct_PRF As Integer = 0
#Region "Form1 MAIN panel"
    ''' <summary>
    ''' Fills main_Size, transp_Size and every lct_ field from the set of shown panels. The drive
    ''' panel height is passed in because it is not a constant here.
    ''' </summary>
    Public Shared Sub GetMyLong(ByVal bottm__point As Integer, ByVal panDrv__hght As Integer, ByVal p__drv As Boolean, ByVal p__net As Boolean, ByVal p__ashd As Boolean, ByVal p__rem As Boolean, ByVal p__perf As Boolean)
        ' With p__drv False, the drive height is taken back off main_Size only. The lct_ offsets
        ' and transp_Size still include it.
        Select Case p__drv
            Case False
                ' panDrv__hght is passed twice: once so the offsets still leave room for the drive
                ' panel, and once as the amount taken off main_Size. With every other panel shown,
                ' bottm__point 10 and height 100, main_Size becomes 465 minus 100, which is 365,
                ' while lct_NET stays at 110.
                GetMyLongDependOnDrv(bottm__point, panDrv__hght, p__net, p__ashd, p__rem, p__perf, panDrv__hght)
            Case True
                ' Nothing is subtracted here, so main_Size ends up as transp_Size plus 6.
                GetMyLongDependOnDrv(bottm__point, panDrv__hght, p__net, p__ashd, p__rem, p__perf, 0)
        End Select
    End Sub
    ''' <summary>
    ''' Each of the sixteen p__net, p__ashd, p__rem and p__perf combinations goes to the function
    ''' whose sum leaves out the hidden panels. p__ashd controls portpan_Sdwn.
    ''' </summary>
    Public Shared Sub GetMyLongDependOnDrv(ByVal bottm__point As Integer, ByVal panDrv__hght As Integer, ByVal p__net As Boolean, ByVal p__ashd As Boolean, ByVal p__rem As Boolean, ByVal p__perf As Boolean, ByVal with_Drv As Integer)
        ' The four nested Select Case levels pick exactly one function. That function also
        ' rewrites transp_Size and all six lct_ fields, so main_Size is the only field assigned
        ' here directly.
        Select Case p__net
            ' These are the eight AllNoNet variants. In each one lct_DRV chains from lct_SETT, and
            ' with 10 and 100 lct_SETT is always 110, which is bottm__point plus the drive height.
            Case False
                Select Case p__ashd
                    Case False
                        Select Case p__rem
                            Case False
                                Select Case p__perf
                                    Case False
                                        main_Size = AllNoNetNoShdNoRemNoPerf(bottm__point, panDrv__hght) - with_Drv
                                    Case True
                                        main_Size = AllNoNetNoShdNoRem(bottm__point, panDrv__hght) - with_Drv
                                End Select
                            Case True
                                Select Case p__perf
                                    Case False
                                        main_Size = AllNoNetNOshdtNOprf(bottm__point, panDrv__hght) - with_Drv
                                    Case True
                                        main_Size = AllNoNetNoSHD(bottm__point, panDrv__hght) - with_Drv
                                End Select
                        End Select
                    Case True
                        Select Case p__rem
                            Case False
                                Select Case p__perf
                                    Case False
                                        main_Size = AllNoNetNoRemNoPrf(bottm__point, panDrv__hght) - with_Drv
                                    Case True
                                        main_Size = AllNoNetNoREM(bottm__point, panDrv__hght) - with_Drv
                                End Select
                            Case True
                                Select Case p__perf
                                    Case False
                                        main_Size = AllNoNetNoPrf(bottm__point, panDrv__hght) - with_Drv
                                    Case True
                                        main_Size = AllNoNet(bottm__point, panDrv__hght) - with_Drv
                                End Select
                        End Select
                End Select
            ' In these variants lct_DRV chains from lct_NET. lct_NET plays the role that lct_SETT
            ' plays in the branch above.
            Case True
                Select Case p__ashd
                    Case False
                        Select Case p__rem
                            Case False
                                Select Case p__perf
                                    Case False
                                        main_Size = AllPanVisibleNoportpan_SdwnNOportpan_RemNOportpan_Prf(bottm__point, panDrv__hght) - with_Drv
                                    Case True
                                        main_Size = AllPanVisibleNoportpan_SdwnNOportpan_RemOKportpan_Prf(bottm__point, panDrv__hght) - with_Drv
                                End Select
                            Case True
                                Select Case p__perf
                                    Case False
                                        main_Size = AllPanVisibleNoportpan_SdwnNOportpan_Prf(bottm__point, panDrv__hght) - with_Drv
                                    Case True
                                        main_Size = AllPanVisibleNoportpan_Sdwn(bottm__point, panDrv__hght) - with_Drv
                                End Select
                        End Select
                    Case True
                        Select Case p__rem
                            Case False
                                Select Case p__perf
                                    Case False
                                        main_Size = AllPanVisibleMinusportpan_RemAndportpan_Prf(bottm__point, panDrv__hght) - with_Drv
                                    Case True
                                        main_Size = AllPanVisibleMinusportpan_Rem(bottm__point, panDrv__hght) - with_Drv
                                End Select
                            Case True
                                Select Case p__perf
                                    Case False
                                        main_Size = AllPanVisibleMinusportpan_Prf(bottm__point, panDrv__hght) - with_Drv
                                    Case True
                                        ' With every flag True and with_Drv 0, main_Size is
                                        ' AllPanVisible's return value unchanged: 465 in its
                                        ' worked example.
                                        main_Size = AllPanVisible(bottm__point, panDrv__hght) - with_Drv
                                End Select
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Shown panels stack top down in the fixed order DRV, NET, SETT, SHT, REM, PRF. Each offset is
    ''' the one above plus that panel's height. With bottom__point 10 and ppan__drv 100, the offsets
    ''' are DRV 10, NET 110, SETT 178, SHT 211, REM 306 and PRF 371. transp_Size is then 459 and the
    ''' return value 465.
    ''' </summary>
    Public Shared Function AllPanVisible(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        ' lngth is the lower edge of the last shown panel.
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Net + portpan_Sett + portpan_Sdwn + portpan_Rem + portpan_Prf
        ' transp_Size is the bare lower edge, without the lngt__adn margin that only the return
        ' value and main_Size carry.
        transp_Size = lngth
        ' Offsets are computed bottom up, each from the line just before it. Because the fields
        ' are Shared, moving a line earlier would make it read the value left by the previous
        ' call.
        lct_PRF = lngth - portpan_Prf
        lct_REM = lct_PRF - portpan_Rem
        lct_SHT = lct_REM - portpan_Sdwn
        lct_SETT = lct_SHT - portpan_Sett
        lct_NET = lct_SETT - portpan_Net
        lct_DRV = lct_NET - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' A hidden panel is parked at lngth minus its own height, the spot it would take as the last
    ''' panel. Shown panels chain their offsets past it.
    ''' </summary>
    Public Shared Function AllPanVisibleMinusportpan_Prf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        ' With 10 and 100, lngth is 371, lct_REM is 306 and the parked lct_PRF is 283, which lies
        ' inside the span of the panels stacked above it.
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Net + portpan_Sett + portpan_Sdwn + portpan_Rem
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        ' Starting Rem from lngth rather than from lct_PRF is what drops Prf from the chain.
        lct_REM = lngth - portpan_Rem
        lct_SHT = lct_REM - portpan_Sdwn
        lct_SETT = lct_SHT - portpan_Sett
        lct_NET = lct_SETT - portpan_Net
        lct_DRV = lct_NET - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' Prf stays last and lct_SHT chains from lct_PRF, skipping Rem. With 10 and 100, lngth is 394,
    ''' lct_PRF is 306, lct_SHT is 211 and lct_REM is parked at 329.
    ''' </summary>
    Public Shared Function AllPanVisibleMinusportpan_Rem(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Net + portpan_Sett + portpan_Sdwn + portpan_Prf
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        lct_SHT = lct_PRF - portpan_Sdwn
        lct_SETT = lct_SHT - portpan_Sett
        lct_NET = lct_SETT - portpan_Net
        lct_DRV = lct_NET - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' Two panels are hidden and both are parked against lngth, so chaining starts from lct_SHT.
    ''' </summary>
    Public Shared Function AllPanVisibleMinusportpan_RemAndportpan_Prf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        ' With 10 and 100, lngth is 306, and the parked lct_REM 241 and lct_PRF 218 both sit above
        ' lct_SHT 211.
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Net + portpan_Sett + portpan_Sdwn
        transp_Size = lngth
        ' The two parked lines read only lngth, so their order relative to each other does not
        ' matter. Only the chain from lct_SHT down is order-dependent.
        lct_REM = lngth - portpan_Rem
        lct_PRF = lngth - portpan_Prf
        lct_SHT = lngth - portpan_Sdwn
        lct_SETT = lct_SHT - portpan_Sett
        lct_NET = lct_SETT - portpan_Net
        lct_DRV = lct_NET - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 364, lct_PRF is 276, lct_REM is 211, lct_SETT is 178 and lct_SHT
    ''' is parked at 269.
    ''' </summary>
    Public Shared Function AllPanVisibleNoportpan_Sdwn(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Net + portpan_Sett + portpan_Rem + portpan_Prf
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lct_PRF - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        ' This reads lct_REM, not lct_SHT, so the parked Sdwn offset never enters the chain.
        lct_SETT = lct_REM - portpan_Sett
        lct_NET = lct_SETT - portpan_Net
        lct_DRV = lct_NET - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 276, lct_REM is 211 and lct_SETT is 178. Prf is parked at 188 and
    ''' Sdwn at 181.
    ''' </summary>
    Public Shared Function AllPanVisibleNoportpan_SdwnNOportpan_Prf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Net + portpan_Sett + portpan_Rem
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        ' Settings sits directly above Rem, the lowest shown panel.
        lct_SETT = lct_REM - portpan_Sett
        lct_NET = lct_SETT - portpan_Net
        lct_DRV = lct_NET - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 299, lct_PRF is 211 and lct_SETT is 178. Rem is parked at 234 and
    ''' Sdwn at 204.
    ''' </summary>
    Public Shared Function AllPanVisibleNoportpan_SdwnNOportpan_RemOKportpan_Prf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Net + portpan_Sett + portpan_Prf
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        ' Settings sits directly above Prf because both Sdwn and Rem are left out of the chain.
        lct_SETT = lct_PRF - portpan_Sett
        lct_NET = lct_SETT - portpan_Net
        lct_DRV = lct_NET - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' Only the net and settings panels are stacked. The other three are parked against lngth.
    ''' </summary>
    Public Shared Function AllPanVisibleNoportpan_SdwnNOportpan_RemNOportpan_Prf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        ' With 10 and 100, lngth is 211, lct_SETT is 178 and lct_NET is 110. The parked offsets
        ' 123, 146 and 116 all fall between lct_NET and lct_SETT.
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Net + portpan_Sett
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        lct_SETT = lngth - portpan_Sett
        lct_NET = lct_SETT - portpan_Net
        lct_DRV = lct_NET - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' Without the net panel, lct_DRV chains from lct_SETT instead of lct_NET, so it still lands on
    ''' bottom__point.
    ''' </summary>
    Public Shared Function AllNoNet(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        ' With 10 and 100, lngth is 391 and the chain runs 303, 238, 143, 110, down to lct_DRV 10.
        ' lct_NET is parked at 323.
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Sett + portpan_Sdwn + portpan_Rem + portpan_Prf
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lct_PRF - portpan_Rem
        lct_SHT = lct_REM - portpan_Sdwn
        lct_SETT = lct_SHT - portpan_Sett
        lct_NET = lngth - portpan_Net
        ' This chains from lct_SETT because lct_NET was parked against lngth on the line above.
        lct_DRV = lct_SETT - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 303, lct_REM is 238, lct_SHT is 143 and lct_SETT is 110. Prf is
    ''' parked at 215 and Net at 235.
    ''' </summary>
    Public Shared Function AllNoNetNoPrf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Sett + portpan_Sdwn + portpan_Rem
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        ' lct_SHT chains from lct_REM, which is itself taken from lngth since Prf is out of the
        ' sum.
        lct_SHT = lct_REM - portpan_Sdwn
        lct_SETT = lct_SHT - portpan_Sett
        lct_NET = lngth - portpan_Net
        lct_DRV = lct_SETT - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 326, lct_PRF is 238, lct_SHT is 143 and lct_SETT is 110. Rem is
    ''' parked at 261.
    ''' </summary>
    Public Shared Function AllNoNetNoREM(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Sett + portpan_Sdwn + portpan_Prf
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        ' This reads lct_PRF because lct_REM was parked on the line above.
        lct_SHT = lct_PRF - portpan_Sdwn
        lct_SETT = lct_SHT - portpan_Sett
        lct_NET = lngth - portpan_Net
        lct_DRV = lct_SETT - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 238, lct_SHT is 143 and lct_SETT is 110. Prf, Net and Rem are
    ''' parked at 150, 170 and 173.
    ''' </summary>
    Public Shared Function AllNoNetNoRemNoPrf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Sett + portpan_Sdwn
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        lct_SETT = lct_SHT - portpan_Sett
        lct_NET = lngth - portpan_Net
        lct_DRV = lct_SETT - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 296, lct_PRF is 208, lct_REM is 143 and lct_SETT is 110. Sdwn is
    ''' parked at 201.
    ''' </summary>
    Public Shared Function AllNoNetNoSHD(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Sett + portpan_Rem + portpan_Prf
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lct_PRF - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        ' This reads lct_REM, so the parked lct_SHT is skipped.
        lct_SETT = lct_REM - portpan_Sett
        lct_NET = lngth - portpan_Net
        lct_DRV = lct_SETT - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 208, lct_REM is 143 and lct_SETT is 110. Prf, Sdwn and Net are
    ''' parked at 120, 113 and 140.
    ''' </summary>
    Public Shared Function AllNoNetNOshdtNOprf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Sett + portpan_Rem
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        lct_SETT = lct_REM - portpan_Sett
        lct_NET = lngth - portpan_Net
        lct_DRV = lct_SETT - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' With 10 and 100, lngth is 231, lct_PRF is 143 and lct_SETT is 110. Rem, Sdwn and Net are
    ''' parked at 166, 136 and 163.
    ''' </summary>
    Public Shared Function AllNoNetNoShdNoRem(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Sett + portpan_Prf
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        lct_SETT = lct_PRF - portpan_Sett
        lct_NET = lngth - portpan_Net
        lct_DRV = lct_SETT - ppan__drv
        Return lngth + lngt__adn
    End Function
    ''' <summary>
    ''' Only the settings panel is stacked, so lct_SETT is bottom__point plus ppan__drv. Every other
    ''' panel is parked against lngth.
    ''' </summary>
    Public Shared Function AllNoNetNoShdNoRemNoPerf(ByVal bottom__point As Integer, ByVal ppan__drv As Integer) As Integer
        ' With 10 and 100, lngth is 143. With ppan__drv 0, lngth drops to 43, and the parked
        ' offsets become negative: lct_SHT -52, lct_PRF -45, lct_NET -25 and lct_REM -22.
        Dim lngth As Integer = bottom__point + ppan__drv + portpan_Sett
        transp_Size = lngth
        lct_PRF = lngth - portpan_Prf
        lct_REM = lngth - portpan_Rem
        lct_SHT = lngth - portpan_Sdwn
        lct_SETT = lngth - portpan_Sett
        lct_NET = lngth - portpan_Net
        ' lct_DRV is the only chained offset. It reads lct_SETT, so it must stay after the line
        ' above it.
        lct_DRV = lct_SETT - ppan__drv
        Return lngth + lngt__adn
    End Function
#End Region
End Class
End Namespace
