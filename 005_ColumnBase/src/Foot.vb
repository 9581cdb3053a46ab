''' <summary>
''' Binds managed callers to three native routines: FDIMEN and FOOT in Concrete.dll, and PRFOOTTABLE
''' in footd.dll. VB Declare statements are implicitly Shared, so the routines are called on the
''' class name with no instance. FDIMEN and FOOT take the same parameter list in the same order, so
''' one set of caller variables can feed either. No state is held here; every value travels through
''' the arguments. ByRef scalars and pinned Integer and Single arrays let the native code write
''' results straight back into the caller's storage.
''' </summary>
Public Class Foot
    ''' <summary>
    ''' Arguments are matched by position, not by name, so inserting, dropping or reordering a
    ''' parameter shifts every later value the native routine reads. The list has to follow the
    ''' DLL's own signature exactly, with Integer and Single each 32 bits wide. Each ByRef scalar is
    ''' passed as an address the routine may overwrite, so pass a variable rather than an expression
    ''' if the written value is wanted. Integer and Single arrays are blittable, so they are pinned
    ''' and passed as a pointer to their first element with no length; size each one before the
    ''' call.
    ''' </summary>
    Declare Sub FDIMEN Lib "Concrete.dll" Alias "FDIMEN" (ByRef I_material As Integer, ByRef I_Build_Sys As Integer, ByRef IACD As Integer, ByRef IGSEN As Integer, _
                                                          ByRef IFAXC As Integer, ByRef IGNAT As Integer, ByRef ICSP As Integer, ByRef IPREC As Integer, ByRef IDGM As Integer, _
                                                          ByVal VISHAPE As Integer(), ByRef IDRX As Integer, ByRef IDRY As Integer, ByRef NCOMB As Integer, ByRef NLoads As Integer, _
                                                          ByVal VComb_Quake As Integer(), ByVal VCombination As Single(,), ByVal V_Loading_Type As Integer(), ByRef NC As Integer, ByRef Ground_Combination As Integer, _
                                                          ByRef FCF As Single, ByVal VFC As Single(), ByVal VCFXY As Single(,), ByRef AX As Single, ByRef AY As Single, _
                                                          ByRef CX As Single, ByRef CY As Single, ByVal VArea As Single(), _
                                                          ByRef EGX As Single, ByRef EGY As Single, ByRef HP As Single, ByRef HG As Single, ByRef ESCR As Single, _
                                                          ByRef CEP As Single, ByRef FCK As Single, ByRef FYK As Single, ByRef SFC As Single, ByRef SFS As Single, ByRef RMRX As Single, ByRef RMRY As Single, _
                                                          ByVal VN As Single(,), ByVal VVx As Single(,), ByVal VVy As Single(,), ByVal VMx As Single(,), ByVal VMy As Single(,), _
                                                          ByRef Q_Factor As Single, ByRef Y2Q As Single, ByRef RACD As Single, ByRef GGR As Single, ByRef SE As Single, ByRef SU As Single, ByRef FF As Single, ByRef CO As Single, _
                                                          ByRef DGM As Single, ByVal VACD As Single(,), ByRef RNFSW As Single, ByRef RNPSR As Single, ByVal VWarnGeo As Integer(), _
                                                          ByVal VND As Single(), ByVal VVXD As Single(), ByVal VVYD As Single(), ByVal VMXD As Single(), ByVal VMYD As Single(), _
                                                          ByRef EA As Single, ByVal VIERX As Integer(), ByVal VIERY As Integer(), ByVal VERX As Single(), ByVal VERY As Single(), ByVal VEAR As Single(), ByVal VQ As Single(), ByVal VQR As Single(), _
                                                          ByRef IEXCR As Integer, ByRef IEYCR As Integer, ByRef I_Rocking As Integer, ByVal VRND As Single(), ByVal VCRND As Single(), ByRef IGRCR As Integer, ByVal VRSD As Single(), ByVal VCRSD As Single(), _
                                                          ByRef ISLCR As Integer, ByVal VL1X As Single(), ByVal VL2X As Single(), ByVal VSD1X As Single(), ByVal VSD2X As Single(), ByVal VSD3X As Single(), ByVal VSD4X As Single(), _
                                                          ByVal VL1Y As Single(), ByVal VL2Y As Single(), ByVal VSD1Y As Single(), ByVal VSD2Y As Single(), ByVal VSD3Y As Single(), ByVal VSD4Y As Single(), _
                                                          ByVal VMX_Flange As Single(), ByVal VMY_Flange As Single(), ByVal VVX_Flange As Single(), ByVal VVY_Flange As Single(), _
                                                          ByRef RVX As Single, ByRef RVY As Single, ByRef RMX As Single, ByRef RMY As Single, _
                                                          ByRef IVXCR As Integer, ByRef IVYCR As Integer, ByRef IMXCR As Integer, ByRef IMYCR As Integer, ByRef Ibend As Integer, _
                                                          ByRef ASRX As Single, ByRef ASRY As Single, ByRef ISX As Integer, ByRef ISY As Integer, _
                                                          ByRef IRNX As Integer, ByRef IRNY As Integer, ByRef ASX As Single, ByRef ASY As Single, _
                                                          ByRef RVRD1X As Single, ByRef RVRD1Y As Single, ByRef CFSHX As Single, ByRef CFSHY As Single, _
                                                          ByRef IPSHR As Integer, ByRef PVSD As Single, ByRef PVRD1 As Single, ByRef CPVSD As Single, _
                                                          ByVal VIREINF As Integer(), ByVal Label As String, ByVal Label_Len As Integer)


    ''' <summary>
    ''' The parameters match FDIMEN's one for one, in the same order. Label goes ByVal As String,
    ''' which under the default ANSI marshaling of Declare becomes a pointer to a null-terminated
    ''' byte copy of the text. Label_Len carries the length separately as a 32-bit Integer, and
    ''' because the copy is one-way, no text can come back through Label. The Single(,) arrays
    ''' (VCombination, VCFXY, VN, VVx, VVy, VMx, VMy, VACD) are stored row by row in .NET memory,
    ''' and that is the order the routine receives through the element pointer.
    ''' </summary>
    Declare Sub FOOT Lib "Concrete.dll" Alias "FOOT" (ByRef I_material As Integer, ByRef I_Build_Sys As Integer, ByRef IACD As Integer, ByRef IGSEN As Integer, _
                                                      ByRef IFAXC As Integer, ByRef IGNAT As Integer, ByRef ICSP As Integer, ByRef IPREC As Integer, ByRef IDGM As Integer, _
                                                      ByVal VISHAPE As Integer(), ByRef IDRX As Integer, ByRef IDRY As Integer, _
                                                      ByRef NCOMB As Integer, ByRef NLoads As Integer, _
                                                      ByVal VComb_Quake As Integer(), ByVal VCombination As Single(,), ByVal V_Loading_Type As Integer(), ByRef NC As Integer, ByRef Ground_Combination As Integer, ByRef FCF As Single, ByVal VFC As Single(), ByVal VCFXY As Single(,), _
                                                      ByRef AX As Single, ByRef AY As Single, ByRef CX As Single, ByRef CY As Single, ByVal VArea As Single(), _
                                                      ByRef EGX As Single, ByRef EGY As Single, ByRef HP As Single, ByRef HG As Single, ByRef ESCR As Single, _
                                                      ByRef CEP As Single, ByRef FCK As Single, ByRef FYK As Single, ByRef SFC As Single, ByRef SFS As Single, ByRef RMRX As Single, ByRef RMRY As Single, _
                                                      ByVal VN As Single(,), ByVal VVx As Single(,), ByVal VVy As Single(,), ByVal VMx As Single(,), ByVal VMy As Single(,), _
                                                      ByRef Q_Factor As Single, ByRef Y2Q As Single, ByRef RACD As Single, ByRef GGR As Single, ByRef SE As Single, ByRef SU As Single, ByRef FF As Single, ByRef CO As Single, _
                                                      ByRef DGM As Single, ByVal VACD As Single(,), ByRef RNFSW As Single, ByRef RNPSR As Single, ByVal VWarnGeo As Integer(), _
                                                      ByVal VND As Single(), ByVal VVXD As Single(), ByVal VVYD As Single(), ByVal VMXD As Single(), ByVal VMYD As Single(), _
                                                      ByRef EA As Single, ByVal VIERX As Integer(), ByVal VIERY As Integer(), ByVal VERX As Single(), ByVal VERY As Single(), ByVal VEAR As Single(), ByVal VQ As Single(), ByVal VQR As Single(), _
                                                      ByRef IEXCR As Integer, ByRef IEYCR As Integer, ByRef I_Rocking As Integer, ByVal VRND As Single(), ByVal VCRND As Single(), ByRef IGRCR As Integer, ByVal VRSD As Single(), ByVal VCRSD As Single(), _
                                                      ByRef ISLCR As Integer, ByVal VL1X As Single(), ByVal VL2X As Single(), ByVal VSD1X As Single(), ByVal VSD2X As Single(), ByVal VSD3X As Single(), ByVal VSD4X As Single(), _
                                                      ByVal VL1Y As Single(), ByVal VL2Y As Single(), ByVal VSD1Y As Single(), ByVal VSD2Y As Single(), ByVal VSD3Y As Single(), ByVal VSD4Y As Single(), _
                                                      ByVal VMX_Flange As Single(), ByVal VMY_Flange As Single(), ByVal VVX_Flange As Single(), ByVal VVY_Flange As Single(), _
                                                      ByRef RVX As Single, ByRef RVY As Single, ByRef RMX As Single, ByRef RMY As Single, _
                                                      ByRef IVXCR As Integer, ByRef IVYCR As Integer, ByRef IMXCR As Integer, ByRef IMYCR As Integer, ByRef Ibend As Integer, _
                                                      ByRef ASRX As Single, ByRef ASRY As Single, ByRef ISX As Integer, ByRef ISY As Integer, _
                                                      ByRef IRNX As Integer, ByRef IRNY As Integer, ByRef ASX As Single, ByRef ASY As Single, _
                                                      ByRef RVRD1X As Single, ByRef RVRD1Y As Single, ByRef CFSHX As Single, ByRef CFSHY As Single, _
                                                      ByRef IPSHR As Integer, ByRef PVSD As Single, ByRef PVRD1 As Single, ByRef CPVSD As Single, _
                                                      ByVal VIREINF As Integer(), ByVal Label As String, ByVal Label_Len As Integer)

    ''' <summary>
    ''' There is no Alias, so footd.dll is searched for an entry point named PRFOOTTABLE. The list
    ''' differs from FOOT's. It drops I_material, I_Build_Sys, VComb_Quake, VCombination,
    ''' V_Loading_Type, NC, Ground_Combination, FCF, VFC, VCFXY, VArea, VN through VMy and
    ''' I_Rocking. It takes a ByRef ISHAPE instead of VISHAPE, adds NUCOB after NCOMB, declares VACD
    ''' as a flat Single(), puts VMX, VMY, VVX and VVY where the flange arrays sit, and adds LABEL1
    ''' and LABEL2. Each value gathered for FOOT must therefore be placed at its own position here.
    ''' LABELPREFIXLEN is a VB Long, which is 64 bits.
    ''' </summary>
    Declare Sub PRFOOTTABLE Lib "footd.dll" (ByRef IGSEN As Integer, ByRef IACD As Integer, ByRef IFAXC As Integer, ByRef IGNAT As Integer, _
              ByRef ICSP As Integer, ByRef IPREC As Integer, ByRef IDGM As Integer, ByRef ISHAPE As Integer, ByRef IDRX As Integer, ByRef IDRY As Integer, _
              ByRef NCOMB As Integer, ByRef NUCOB As Integer, ByRef AX As Single, ByRef AY As Single, ByRef CX As Single, ByRef CY As Single, _
              ByRef EGX As Single, ByRef EGY As Single, ByRef HP As Single, ByRef HG As Single, ByRef ESCR As Single, ByRef CEP As Single, _
              ByRef FCK As Single, ByRef FYK As Single, ByRef SFC As Single, ByRef SFS As Single, ByRef RMRX As Single, ByRef RMRY As Single, ByRef QF As Single, ByRef Y2Q As Single, _
              ByRef RACD As Single, ByRef GGR As Single, ByRef SE As Single, ByRef SU As Single, ByRef FF As Single, ByRef CO As Single, ByRef DGM As Single, _
              ByVal VACD As Single(), ByRef RNFSW As Single, ByRef RNPSR As Single, ByVal VWARNGEO As Integer(), _
              ByVal VND As Single(), ByVal VVXD As Single(), ByVal VVYD As Single(), ByVal VMXD As Single(), ByVal VMYD As Single(), _
              ByRef EA As Single, ByVal VIERX As Integer(), ByVal VIERY As Integer(), ByVal VERX As Single(), ByVal VERY As Single(), _
              ByVal VEAR As Single(), ByVal VQ As Single(), ByVal VQR As Single(), _
              ByRef IEXCR As Integer, ByRef IEYCR As Integer, ByVal VRND As Single(), ByVal VCRND As Single(), ByRef IGRCR As Integer, _
              ByVal VRSD As Single(), ByVal VCRSD As Single(), ByRef ISLCR As Integer, _
              ByVal VL1X As Single(), ByVal VL2X As Single(), ByVal VSD1X As Single(), ByVal VSD2X As Single(), ByVal VSD3X As Single(), ByVal VSD4X As Single(), _
              ByVal VL1Y As Single(), ByVal VL2Y As Single(), ByVal VSD1Y As Single(), ByVal VSD2Y As Single(), ByVal VSD3Y As Single(), ByVal VSD4Y As Single(), _
              ByVal VMX As Single(), ByVal VMY As Single(), ByVal VVX As Single(), ByVal VVY As Single(), _
              ByRef RVX As Single, ByRef RVY As Single, ByRef RMX As Single, ByRef RMY As Single, _
              ByRef IVXCR As Integer, ByRef IVYCR As Integer, ByRef IMXCR As Integer, ByRef IMYCR As Integer, ByRef IBEND As Integer, _
              ByRef ASRX As Single, ByRef ASRY As Single, ByRef ISX As Integer, ByRef ISY As Integer, ByRef IRNX As Integer, ByRef IRNY As Integer, ByRef ASX As Single, ByRef ASY As Single, _
              ByRef RVRD1X As Single, ByRef RVRD1Y As Single, ByRef CFSHX As Single, ByRef CFSHY As Single, _
              ByRef IPSHR As Integer, ByRef PVSD As Single, ByRef PVRD1 As Single, ByRef CPVSD As Single, _
              ByVal VIREINF As Integer(), ByRef LABEL1 As Integer, ByRef LABEL2 As Integer, _
              ByVal LABELPREFIX As String, ByVal LABELPREFIXLEN As Long)
End Class
