''' <summary>
''' Integrates a single-cell cardiac model whose whole state lives in public fields: membrane
''' voltage, ion concentrations, gate and Markov-state fractions for many channels and transporters,
''' Ca in the junction, intermediate-zone (iz), bulk and two SR compartments, and troponin and
''' cross-bridge states. ModelCell computes one step's rates in a fixed order: bath and substrate
''' levels, Ca buffering and nanodomain Ca, membrane currents, SR fluxes with the coupled LCC-RyR
''' release-unit model, voltage, contraction, then concentration derivatives. EulerIntegrationStd
''' then advances the states by dt. calculateLeadP, through calculateSegments, rewrites each current
''' part as a conductance and potential pair to form a conductance-weighted potential and
''' per-current contributions. The InitialValues and defaultSTART routines load start states,
''' renewIxmag folds scale factors into magnitudes, and adjustDT, Iclampsub and Vclampsub set the
''' step size and the applied current.
''' </summary>
Public Class IPSmodel1022
#Region "Classvariables"

    Public constraints As Boolean = False
    '================================================================================================================================IPS1022 model Parameters==================================================================================================================
    '/
    '/Membrane Characteristics

    Public Const R As Double = 8.3143 'J/kmol/K
    Public Const Faraday As Double = 96.4867 'C/mmol
    Public Const tempK As Double = 310.15 'K
    Public Const RTF As Double = R * tempK / Faraday '26.725757487819564 'mV
    Public Const RTF2 As Double = RTF / 2 '13.362878743909782 'mV
    ''' <summary>
    ''' Cm turns pA/pF densities into pA in dIonConcdt and in the NaK and PMCA ATP terms, and it
    ''' divides PCaT, N_KATP and P_Kpl so that those become densities.
    ''' </summary>
    Public Cm As Double = 32 'pF
    Public Ko As Double = 5.4
    Public Nao As Double = 145.0
    Public Cao As Double = 1.8
    ''' <summary>
    ''' Bath targets: extConcentrations moves Ko, Nao and Cao a small fraction toward these on each
    ''' call, so changing them gives a gradual change in the solution rather than a step.
    ''' </summary>
    Public newKo As Double = 5.4
    Public newNao As Double = 145.0
    Public newCao As Double = 1.8
    Public HR As Double 'HR is variable determined by AP's period in case of low-pass filter of APD and in case of errorFAO 9/24/2019


    '/Compartments(4/15/2021)
    Public Const Vol_cell As Double = 2510 'um^3
    Public Vol_blk As Double = 1631.5
    Public Vol_iz As Double = 87.85000000000001
    Public Vol_jnc As Double = 20.080000000000002
    ''' <summary>
    ''' 20.08 + 87.85 + 1631.5 = 1739.43 um^3; dNaidt and dKidt spread Na and K over this whole
    ''' volume, while Ca keeps three separate compartments.
    ''' </summary>
    Public Vol_cyt As Double = Vol_jnc + Vol_iz + Vol_blk
    Public Vol_SRt As Double = 27.61
    ''' <summary>
    ''' The SR splits 10/90 into a 2.761 um^3 release store and a 24.849 um^3 uptake store, linked
    ''' by Jtrans_SR.
    ''' </summary>
    Public Vol_SRrl As Double = 0.1 * Vol_SRt
    Public Vol_SRup As Double = 0.9 * Vol_SRt
    ''' <summary>
    ''' Frc_iz and Frc_blk weight the IKs and ILCCa currents that are computed separately with iz
    ''' and bulk Ca; they sum to 1.
    ''' </summary>
    Public Frc_iz As Double = 0.1
    Public Frc_blk As Double = 0.9
    ''' <summary>
    ''' Shares of the L-type channels: 0.15 feed the junction CaRU model, and 0.45 and 0.4 feed the
    ''' iz and bulk four-state models; the three sum to 1.
    ''' </summary>
    Public FrcCaL_jnc As Double = 0.15
    Public FrcCaL_iz As Double = 0.45
    Public FrcCaL_blk As Double = 0.4
    ''' <summary>
    ''' The NCX shares also sum to 1; with the junction share at 0, MembraneCurrentOrg computes only
    ''' the iz and bulk exchangers.
    ''' </summary>
    Public FrcNCX_jnc = 0 'dyad 不含NCX, 根据前人研究,2016.12.11
    Public FrcNCX_iz = 0.1
    Public FrcNCX_blk = 0.9
    '/Ionic Currents

    Dim maxIPMCA As Double = 0.1615
    Public ampISERCA As Double = 1058.3999999999999 'simple current models only reach the Vm(-54mV) without activaitng any contractions, even with an ICa of -15 pA/pF a Vm of -40mV is not reached. 7/21/2018

    '/Ca Record and SER/NSR
    Public Ptrans As Double = 0.01705875
    ''' <summary>
    ''' CaRU_IonFluxes sets Jrel_SR to PRyR times the RyR open probability times the SR-to-junction
    ''' free Ca gradient.
    ''' </summary>
    Public PRyR As Double = 4.24
    ''' <summary>
    ''' CaRU_IonFluxes adds this to the summed RyR open probability, so release flux remains
    ''' whenever Ca_SRrl exceeds Cafree_jnc, even with every RyR state closed.
    ''' </summary>
    Public po_baseRyR As Double = 0.000075

    '/Initial Conditions (mM=umol/cm3)

    'Initi values(1-20)
    Public Vm As Double
    Public tgVm As Double
    Public baseVerror As Double
    ''' <summary>
    ''' renewIxmag sets this to orgExtraVshift times extraVshiftsf.
    ''' </summary>
    Public ExtraVerror As Double
    Public dVmdt As Double  ' Rate of change of voltage mV/ms
    Public Itot_Ca As Double
    Public Itot_Na As Double
    Public Itot_K As Double
    Public Itot_cell As Double
    Public ItotCa_jnc As Double
    Public ItotCa_iz As Double
    Public ItotCa_blk As Double
    Public Catot_jnc As Double
    Public Catot_iz As Double
    Public Catot_blk As Double
    Public P1_Catot_blk As Double
    Public P1_Catot_jnc As Double
    Public P1_Catot_iz As Double
    Public Cafree_jnc As Double
    Public Cafree_iz As Double
    Public Cafree_blk As Double
    Public dCatot_jncdt As Double
    Public dCatot_izdt As Double
    Public dCatot_blkdt As Double
    Public ItotNa_cyt As Double
    Public Nai As Double
    Public dNaidt As Double
    Public ItotK_cyt As Double
    Public Ki As Double
    Public dKidt As Double
    Public Ca_SRup As Double
    Public dCa_SRupdt As Double
    Public Ca_SRrl As Double
    Public Catot_SRrl As Double
    Public dCato_SRrldt As Double
    Public ECa_jnc As Double
    Public ECa_iz As Double
    Public ECa_blk As Double
    Public ENa As Double
    Public EK As Double
    Public ErevCa_LR As Double
    Public ErevCa_L0 As Double
    Public ErevCa_jnc As Double
    Public ErevCa_iz As Double
    Public ErevCa_blk As Double
    Public ErevNa As Double
    Public ErevK As Double
    Public GHKCa_LR As Double
    Public GHKCa_L0 As Double
    Public GHKCa_jnc As Double
    Public GHKCa_iz As Double
    Public GHKCa_blk As Double
    Public GHKNa As Double
    Public GHKK As Double
    Public dGHKCa_LR As Double
    Public dGHKCa_L0 As Double
    Public dGHKCa_jnc As Double
    Public dGHKCa_iz As Double
    Public dGHKCa_blk As Double
    Public dGHKNa As Double
    Public dGHKK As Double

    Public ATPt_cyt As Double = 6
    Public ADPt_cyt As Double
    Public Pi_cyt As Double
    Public PCr_cyt As Double
    Public H_cyt As Double = 0.0001
    Public ATPt_mit As Double
    Public Pi_mit As Double
    Public NADH_mit As Double
    Public H_mit As Double
    Public K_mit As Double
    Public UQr_mit As Double
    Public ctCrd_mit As Double
    Public O2_mit As Double = 0.24
    Public dpsi As Double
    Public dATPt_cytdt As Double
    Public dADPt_cytdt As Double
    Public dPi_cytdt As Double
    Public dPCr_cytdt As Double
    Public dATPt_mitdt As Double
    Public dPi_mitdt As Double
    Public dNADH_mitdt As Double
    Public dH_mitdt As Double
    Public dK_mitdt As Double
    Public dUQr_mitdt As Double
    Public dctCrd_mitdt As Double
    Public ddpsidt As Double
    Public pKa_Pi As Double = 6.8
    Public AXPSUM_mit As Double = 16.26
    Public NADt_mit As Double = 2.79
    Public UQt_mit As Double = 1.35
    Public cytCt_mit As Double = 0.27
    Public cytAt_mit As Double = 0.135
    Public Mg_mit As Double = 0.38
    Public KdADP_mit As Double = 0.282
    Public kdATP_mit As Double = 0.017
    Public EmNAD0_mit As Double = -320
    Public EmUQ0_mit As Double = 40
    Public EmctC0_mit As Double = 250
    Public EmctA0_mit As Double = 540
    Public nA As Double = 2.5
    Public NADbuf_mit As Double = 5
    Public AXPSUM_cyt As Double = 6.7
    Public CrSUM_cyt As Double = 25
    Public Mg_cyt As Double = 0.8
    Public KdATP_cyt As Double = 0.024
    Public KdADP_cyt As Double = 0.347
    'End of initi values

    Public fixzero As Double = 1.0
    ''' <summary>
    ''' Multiplies dNaidt and dKidt in EulerIntegrationStd; 0 holds Nai and Ki at their present
    ''' values.
    ''' </summary>
    Public fixzero0 As Double = 1.0
    Public Nvar As Double = 71.0

    Public Mery(Nvar) As Double  'Array to hold Y values for dydt solution
    Public dydt(Nvar) As Double  'Array to hold previous Y values
    Public Carry(100) As Double
    Public EndAddress As Long
    Public isIVcurve As Boolean
    Public fixCa As Boolean = False
    Public Denominator As Double

    '''''''''''''''''''''''''''''''''
    'Interpolation Lead Field Theory
    Public dt As Double = 0.05
    Public NP(20) As Double
    Public BP1 As Double, BP2 As Double, BP3 As Double, BP4 As Double, BP5 As Double, BP6 As Double
    Public Eval As Double
    Public PScycle As Double
    Public LogSQS As Double = 3.0
    Public CountR2 As Long
    ''' <summary>
    ''' Segment table, columns 1-42 one per current part. Row 2 holds the conductance and row 3 its
    ''' previous value, row 4 the segment potential and row 5 its previous value, row 6 the
    ''' contribution to dVL/dt and row 7 the contribution to VL. Rows 11 and 12 sum rows 7 and 6 per
    ''' ionic current, and rows 14 and 15 hold their absolute values.
    ''' </summary>
    Public DA(20, 43) As Double
    Public VL As Double
    ''' <summary>
    ''' VL from the previous calculateLeadP call, kept for the finite-difference dVLdt.
    ''' </summary>
    Public oldVL As Double
    Public dVLdt As Double
    Dim Gtot As Double
    ''' <summary>
    ''' Voltage step in mV for the finite-difference slope conductances of the two NCX segments and
    ''' the NaK segment in calculateSegments.
    ''' </summary>
    Dim dV As Double = 0.2
    ''' <summary>
    ''' Sum of the 42 segment conductances; VL and every contribution divide by it, so it must not
    ''' be zero.
    ''' </summary>
    Public sumGx As Double
    ''' <summary>
    ''' Sum of the DA(6,k) terms, a per-segment split of dVL/dt built from the changes in
    ''' conductance and potential since the last call.
    ''' </summary>
    Public SCtbdVLdt As Double
    Public SCtbVL As Double
    Dim Ctb As Double
    Dim CtbEx As Double
    Public absVL As Double
    Public absdVLdt As Double
    ''' <summary>
    ''' Number of segments; equals the length of the current and E arrays in calculateSegments minus
    ''' their placeholder entry 0.
    ''' </summary>
    Dim numX As Double = 42.0
    ''' <summary>
    ''' INa1 through IKur1 receive the per-current sums of VL contributions (DA row 11) in
    ''' calculateLeadP.
    ''' </summary>
    Public INa1 As Double
    Public Ist1 As Double
    Public Iha1 As Double
    Public IcaT1 As Double
    Public ICaL1 As Double
    Public IbCa1 As Double
    Public IK11 As Double
    Public IKr1 As Double
    Public IKs1 As Double
    Public Ito1 As Double
    Public IKur1 As Double
    Public IKAch1 As Double
    Public IKpl1 As Double
    Public IbNSC1 As Double
    Public ILCCa1 As Double
    Public IKATP1 As Double
    Public INaK1 As Double
    Public INCX1 As Double
    '''
    '''
    Public INa2 As Double
    Public Ist2 As Double
    Public Iha2 As Double
    Public IcaT2 As Double
    Public ICaL2 As Double
    Public IbCa2 As Double
    Public IK12 As Double
    Public IKr2 As Double
    Public IKs2 As Double
    Public Ito2 As Double
    Public IKur2 As Double
    Public IKAch2 As Double
    Public IKpl2 As Double
    Public IbNSC2 As Double
    Public ILCCa2 As Double
    Public IKATP2 As Double
    Public INaK2 As Double
    Public INCX2 As Double
    ''' <summary>
    ''' s1..s42 copy the segment conductances DA(2,k) on each calculateLeadP call, and sall holds
    ''' their sum.
    ''' </summary>
    Public s1 As Double
    Public s2 As Double
    Public s3 As Double
    Public s4 As Double
    Public s5 As Double
    Public s6 As Double
    Public s7 As Double
    Public s8 As Double
    Public s9 As Double
    Public s10 As Double
    Public s11 As Double
    Public s12 As Double
    Public s13 As Double
    Public s14 As Double
    Public s15 As Double
    Public s16 As Double
    Public s17 As Double
    Public s18 As Double
    Public s19 As Double
    Public s20 As Double
    Public s21 As Double
    Public s22 As Double
    Public s23 As Double
    Public s24 As Double
    Public s25 As Double
    Public s26 As Double
    Public s27 As Double
    Public s28 As Double
    Public s29 As Double
    Public s30 As Double
    Public s31 As Double
    Public s32 As Double
    Public s33 As Double
    Public s34 As Double
    Public s35 As Double
    Public s36 As Double
    Public s37 As Double
    Public s38 As Double
    Public s39 As Double
    Public s40 As Double
    Public s41 As Double
    Public s42 As Double
    Public sall As Double
    ''' <summary>
    ''' c1..c42 hold DA(2,k)*DA(4,k) for each segment; csall holds VL, which equals their sum
    ''' divided by sall.
    ''' </summary>
    Public c1 As Double
    Public c2 As Double
    Public c3 As Double
    Public c4 As Double
    Public c5 As Double
    Public c6 As Double
    Public c7 As Double
    Public c8 As Double
    Public c9 As Double
    Public c10 As Double
    Public c11 As Double
    Public c12 As Double
    Public c13 As Double
    Public c14 As Double
    Public c15 As Double
    Public c16 As Double
    Public c17 As Double
    Public c18 As Double
    Public c19 As Double
    Public c20 As Double
    Public c21 As Double
    Public c22 As Double
    Public c23 As Double
    Public c24 As Double
    Public c25 As Double
    Public c26 As Double
    Public c27 As Double
    Public c28 As Double
    Public c29 As Double
    Public c30 As Double
    Public c31 As Double
    Public c32 As Double
    Public c33 As Double
    Public c34 As Double
    Public c35 As Double
    Public c36 As Double
    Public c37 As Double
    Public c38 As Double
    Public c39 As Double
    Public c40 As Double
    Public c41 As Double
    Public c42 As Double
    Public csall As Double
    '''''

    Public clampMode As String = "Iclamp"
    ''' <summary>
    ''' MembranePotential subtracts this applied current density together with Itot_cell, and
    ''' dIonConcdt also counts it as K flux, so a held current changes Ki.
    ''' </summary>
    Public Iapl_blk As Double = 0.0
    Public Samplitude As Double = 0.0
    ''' <summary>
    ''' Iclampsub applies Samplitude from ItestOn to ItestOff and again 15000 ms later, so the
    ''' defaults give pulses over 25000-25500 and 40000-40500 ms.
    ''' </summary>
    Public ItestOn As Double = 25000.0
    Public ItestOff As Double = 25500.0
    Public SInterval As Double
    Public VtestInterval As Double = 5.0
    ''' <summary>
    ''' Vclampsub drives Vm toward Vhold outside the VtestOn..VtestOff window and toward the test
    ''' voltage inside it.
    ''' </summary>
    Public Vhold As Double = -50
    Public Vtest As Double
    Public VtestOn As Double = 50.0
    Public VtestOff As Double = 450.0
    Public IsMClamp As Boolean

    ''' <summary>
    ''' Fraction per ms by which extConcentrations relaxes bath Cao, Nao, Ko and ACh toward their
    ''' targets; at dt 0.05 each call closes 0.0025 percent of the gap.
    ''' </summary>
    Dim BathDiffusion As Double = 0.0005
    Dim pipetteDiffusion As Double = 0.0002

    '/SR/
    Public Jrel_SR As Double
    Public JSERCA As Double
    Public JSERCA_TC As Double
    Public Jleak_SR As Double
    Public Jtrans_SR As Double
    ''' <summary>
    ''' Multiplies Jtrans_SR, JSERCA and Jrel_SR; 0 stops all three SR fluxes while the rest of the
    ''' model keeps running.
    ''' </summary>
    Public freezeSR As Double = 1
    Public E1_ISERCA As Double
    Public dE1_ISERCAdt As Double
    Public dATP_SERCA As Double
    Public dATP_SERCA_TC As Double
    ''' <summary>
    ''' Scales JSERCA, and with it dATP_SERCA, linearly.
    ''' </summary>
    Public SERCAmag As Double = 1.0

    '/BAPTA/
    Public JCaB_blk As Double
    Public newBAPTA As Double = 0.0
    Public BtotBAPTA_blk As Double = 0.0
    Const konBAPTA As Double = 94.0
    Const koffBAPTA As Double = 0.011938
    Public BAPTACa_blk As Double
    Public BAPTAf_blk As Double
    Public CaMf As Double
    Public TnChf As Double
    Public SRf As Double
    '/CaM/
    Public CaMCa As Double
    Public dCaMCadt As Double
    Public P1_dCaMCadt As Double
    Const BtotCaM As Double = 0.024
    Const KoffCaM As Double = 0.023799999999999998
    Const KonCaM As Double = 3.4
    ''' <summary>
    ''' Equals KoffCaM / KonCaM, 0.0238 / 3.4.
    ''' </summary>
    Const KdCaM As Double = 0.006999999999999999
    '/TnCh/
    Public TnChCa As Double
    Public dTnChCadt As Double
    Public P1_dTnChCadt As Double
    Const BtotTnCh As Double = 0.007
    Const KonTnCh As Double = 2.37
    Const KoffTnCh As Double = 0.000032
    '/SR fast binding/
    Public SRCa As Double
    Public dSRCadt As Double
    Public P1_dSRCadt As Double
    Const BtotSR As Double = 0.0171
    Const KonSR As Double = 10.0
    Const KoffSR As Double = 0.006
    ''' <summary>
    ''' Equals KoffSR / KonSR, 0.006 / 10.
    ''' </summary>
    Const KdSR As Double = 0.0006000000000000001

    '/IZ/
    Public JCaB_iz As Double
    Const BtotL_iz As Double = 0.6078
    Const koffL_iz As Double = 1.3 '4/15/2021
    Const KonL_iz As Double = 100.0
    ''' <summary>
    ''' Equals koffL_iz / KonL_iz = 1.3 / 100; both CaBuffiz_Inst and CaBuffjnc_Inst use it.
    ''' </summary>
    Dim KdL_iz As Double = 0.013000000000000001
    Const BtotH_iz As Double = 0.2178
    Const KoffH_iz As Double = 0.03      '4/15/2021
    Const KonH_iz As Double = 100.0
    ''' <summary>
    ''' Equals KoffH_iz / KonH_iz = 0.03 / 100, and the junction buffer shares it.
    ''' </summary>
    Dim KdH_iz As Double = 0.0003
    Public LCa_iz As Double
    Public HCa_iz As Double
    Public Lf_iz As Double
    Public Hf_iz As Double

    Public JCaB_jnc As Double '/Junction compartment/
    ''' <summary>
    ''' The junction buffer totals are larger than the iz ones, but CaBuffjnc_Inst uses the iz
    ''' dissociation constants KdL_iz and KdH_iz with them.
    ''' </summary>
    Const BtotL_jnc As Double = 1.1095
    Public LCa_jnc As Double
    Const BtotH_jnc As Double = 0.398
    Public HCa_jnc As Double
    Dim Lf_jnc As Double
    Dim Hf_jnc As Double

    ''' <summary>
    ''' CaBuffSR combines this total with a fixed dissociation constant of 0.65 mM, which equals
    ''' KoffCsqn / KonCsqn (65 / 100).
    ''' </summary>
    Const Btot_Csqn As Double = 10.0
    Const KoffCsqn As Double = 65.0
    Const KonCsqn As Double = 100.0

    '/Dyadic+Internal compartment/
    Public Const GCa_jnciz As Double = 32158
    Public Const GCa_izblk As Double = 2076.1
    Public JCa_jnciz As Double
    Public JCa_izblk As Double
    ''' <summary>
    ''' A and B mirror the jnc-iz and iz-blk free Ca gradients from CaBoundaryDiffusion.
    ''' </summary>
    Public A As Double
    Public B As Double
    ''' <summary>
    ''' calculateNaK sets INaK to maxINaK times the net cycle flux times INaKmag times crf_NaK.
    ''' </summary>
    Public maxINaK As Double = 82.41600000000001
    Public INaKmag As Double = 2.0
    Public INaK As Double
    Public INaK_Na_cyt As Double
    Public INaK_K_cyt As Double
    ''' <summary>
    ''' Occupancies of three lumped pump state groups; the fourth, P14_15, is 1 minus their sum and
    ''' is recomputed on each call.
    ''' </summary>
    Public P1_6_NaK As Double
    Public P7_NaK As Double
    Public P8_13_NaK As Double
    Public P14_15_NaK As Double
    Public dP1_6_NaKdt As Double
    Public dP7_NaKdt As Double
    Public dP8_13_NaKdt As Double
    Public dATP_NaK As Double
    ''' <summary>
    ''' Forward (p) and backward (m) base rates of the four pump steps; calculateNaK multiplies them
    ''' by binding-weighted factors.
    ''' </summary>
    Public k1p_NaK As Double = 0.72
    Public k1m_NaK As Double = 0.08
    Public k2p_NaK As Double = 0.08
    Public k2m_NaK As Double = 0.008
    Public k3p_NaK As Double = 4.0
    Public k3m_NaK As Double = 8000.0
    Public k4p_NaK As Double = 0.3
    Public k4m_NaK As Double = 0.2
    Public KdKe0_NaK As Double = 0.8 ' 20140828
    Public KdKi0_NaK As Double = 18.8 ' 20130808
    Public KdNae0_NaK As Double = 26.8 ' 2011.06.04
    Public KdNai0_NaK As Double = 5.0
    Public KdMgATP_NaK As Double = 0.6
    ''' <summary>
    ''' The pump current splits into 3 * INaK of Na and -2 * INaK of K, so the two parts sum back to
    ''' INaK.
    ''' </summary>
    Public stoiNa_NaK As Double = 3
    Public stoiK_NaK As Double = -2
    ''' <summary>
    ''' Fraction of the membrane field felt by each binding site: each Kd is scaled by exp(dV * Vm /
    ''' RTF). For example, at -80 mV KdNao_NaK = 26.8 * exp(0.44 * -2.993), about 7.2 mM.
    ''' </summary>
    Public dV_Nae_NaK As Double = 0.44
    Public dV_Nai_NaK As Double = -0.14
    Public dV_Ke_NaK As Double = 0.23 ' 20150105 decreased dV_Ke_NaK to increase outward current in low K+ condtion
    Public dV_Ki_NaK As Double = -0.14
    Public fVm_NaK As Double
    Public KdNao_NaK As Double
    Public KdNai_NaK As Double
    Public KdKo_NaK As Double
    Public KdKi_NaK As Double
    '/Remember orgcrf_NaK = 0.24 / added 20190107
    Public orgcrf_NaK As Double = 0.24
    ''' <summary>
    ''' Multiplies INaK; RegulatemaxINaK adjusts it from the Nai error.
    ''' </summary>
    Public crf_NaK As Double
    Public stdNai As Double = 6.1   '/ stdNai is set 20110323/
    Public slope As Double = 1.2 '/This is slope, not P. from paper/
    Public orgcrf_NCX As Double = 1.0
    ''' <summary>
    ''' Multiplies INCX; RegulateCaitotal adjusts it from the total Ca error.
    ''' </summary>
    Public crf_NCX As Double
    ''' <summary>
    ''' Set point for totalCai in RegulateCaitotal. The Cell91 start state gives about 79.0 (4.37 +
    ''' 10.46 + 23.58 + 31.39 + 9.18).
    ''' </summary>
    Public stdtotCai As Double = 79
    ''' <summary>
    ''' Ca amount summed over the five compartments as concentration times volume; recomputed at the
    ''' end of ModelCell and by the initial-value routines.
    ''' </summary>
    Public totalCai As Double
    Public wholeCai As Double
    Public maxINCX As Double = 34.8 ' updated 20200110
    ''''''''''''''''''''''''''''''''''''' New parameters 4/9/2020
    Dim a1off_NCX As Double = 0.0015
    ''' <summary>
    ''' On and off rates of the E1-I1 and E1-I2 exchanger inactivation steps; calculateNCX blends
    ''' each on/off pair by fCaina.
    ''' </summary>
    Dim a1on_NCX As Double = 0.002
    Dim b1off_NCX As Double = 0.0000005
    Dim b1on_NCX As Double = 0.0012
    Dim a2off_NCX As Double = 0.02
    Dim a2on_NCX As Double = 0.00006
    Dim b2off_NCX As Double = 0.0002
    Dim b2on_NCX As Double = 0.18
    Dim KmNao_NCX As Double = 87.5
    Dim KmNai_NCX As Double = 20.74854
    Dim KmCao_NCX As Double = 1.38
    Dim KmCai_NCX As Double = 0.0184
    ''' <summary>
    ''' Half-activation Ca for fCaina = Cai / (Cai + Kmact_NCX). At Cai 0.0001 mM fCaina is about
    ''' 0.024, so the off rates dominate.
    ''' </summary>
    Dim Kmact_NCX As Double = 0.004
    Dim nHNa_NCX As Double = 3.0
    ''' <summary>
    ''' Share of Vm acting on the forward step: k1_NCX = exp(0.32 Vm / RTF) and k2_NCX = exp(-0.68
    ''' Vm / RTF), both 1 at 0 mV.
    ''' </summary>
    Dim partition_NCX As Double = 0.32

    ''' <summary>
    ''' Net exchanger current. Each compartment's Na part is 3I and its Ca part -2I, so their sum in
    ''' MembraneCurrentOrg reduces to INCX_iz + INCX_blk.
    ''' </summary>
    Public INCX As Double
    Public INCX_iz As Double
    Public INCXNa_iz As Double
    Public INCXCa_iz As Double
    Public I1NCX_iz As Double
    Public I2NCX_iz As Double
    ''' <summary>
    ''' E1, I1 and I2 exchanger fractions per compartment; the fourth, E3, is 1 minus these and is
    ''' recomputed in calculateNCX.
    ''' </summary>
    Public E1NCX_iz As Double
    Public E2NCX_iz As Double
    Public dE1NCX_izdt As Double
    Public dI1NCX_izdt As Double
    Public dI2NCX_izdt As Double
    Public INCX_blk As Double
    Public INCXNa_blk As Double
    Public INCXCa_blk As Double
    Public I1NCX_blk As Double
    Public I2NCX_blk As Double
    Public E1NCX_blk As Double
    Public E2NCX_blk As Double
    Public dE1NCX_blkdt As Double
    Public dI1NCX_blkdt As Double
    Public dI2NCX_blkdt As Double
    Public INCXmag As Double = 2.0
    Public E2Na As Double
    Public E2Ca As Double
    Public E1Na As Double
    Public E1Ca As Double
    Public fCaina As Double
    Public alpha1 As Double
    Public beta1 As Double
    Public alpha2 As Double
    Public beta2 As Double
    Public k1_NCX As Double
    Public k2_NCX As Double
    ''' <summary>
    ''' Rates of the Ca-loaded carrier steps, fixed at 1; only k1 and k2 follow Vm.
    ''' </summary>
    Public k3_NCX As Double = 1
    Public k4_NCX As Double = 1
    Public alphaE As Double
    Public betaE As Double
    ''' <summary>
    ''' calculateIKpl scales this by IKplmag and (Ko / 5.4)^0.16 and divides it by Cm.
    ''' </summary>
    Public orgP_Kpl As Double = 0.00028000000000000003
    Public P_Kpl As Double
    Public IKpl As Double
    Public IKplmag As Double = 1
    Public IbNSC As Double
    Public IbNSC_Na As Double
    Public IbNSC_K As Double
    Public P_bnscNa As Double = 0.000182875
    ''' <summary>
    ''' K permeability of the background nonselective current, fixed at 0.4 times the Na
    ''' permeability when the field is initialised.
    ''' </summary>
    Public P_bnscK As Double = P_bnscNa * 0.4
    Public IbNSCmag As Double = 1
    Public IbCa As Double
    Public IbCa_iz As Double
    Public IbCa_blk As Double
    Public P_bCa As Double = 0.00125
    Public ILCCa As Double
    Public ILCCa_iz As Double
    Public ILCCa_blk As Double
    Public ILCCa_Na_iz As Double
    Public ILCCa_K_iz As Double
    Public ILCCa_Na_blk As Double
    Public ILCCa_K_blk As Double
    ''' <summary>
    ''' Peak permeability of the Ca-activated nonselective current; calculateIL_Ca multiplies it by
    ''' a Hill factor with K 0.0012 mM and n 3.
    ''' </summary>
    Public PLCCa As Double = 0.01375

    Public ICaTInf As Double
    Public ICaT As Single 'When ICaT is declared by Single variable, INaT is released. 7/25/2018
    Public ICaT_blk As Double
    Public ICaT_iz As Double
    Public ICaTmag As Double = 1
    ''' <summary>
    ''' 306 / 32 = 9.5625; calculateICaT also multiplies by 2, ICaTmag and ICaTsf.
    ''' </summary>
    Public PCaT As Double = 306 / Cm
    Public dalfa_CaT As Double
    Public dbeta_CaT As Double
    Public falfa_CaT As Double
    Public fbeta_CaT As Double
    Public d_CaT As Double
    Public dd_CaTdt As Double
    Public f_CaT As Double
    Public df_CaTdt As Double
    Public pO_CaT As Double
    Public Ist As Double
    Public Ist_Na As Double
    Public Ist_K As Double
    Public IstNainf As Double
    Public PstNa As Double
    Public Pstmag As Double = 1
    Public IstKinf As Single
    ''' <summary>
    ''' K-to-Na permeability ratio for Ist: Ist_K uses RstK times the Na permeability.
    ''' </summary>
    Public RstK As Double = 0.585
    Public RstKmag As Double = 1
    Public originalPstNa As Double = 0.00236
    Public vShift_st As Double = 0
    Public alfad_st As Double
    Public betad_st As Double
    Public alfaf_st As Double
    Public betaf_st As Double
    Public alfaus_st As Double
    Public betaus_st As Double
    Public d_st As Double
    Public f_st As Double
    Public us_st As Double
    Public dd_stdt As Double
    Public df_stdt As Double
    Public dus_stdt As Double
    Public pdus_Ist As Double
    Public pO_Ist As Double
    Public Iha As Double
    Public Iha_K As Double
    Public Iha_Na As Double
    Public originalPNaha As Double = 0.03642 ' @ -140
    ''' <summary>
    ''' The K permeability of Iha is 4.244 times the Na permeability.
    ''' </summary>
    Public originalPKha As Double = originalPNaha * 4.244
    Public PKha As Double
    Public PNaha As Double
    Public alfaf_ha As Double
    Public betaf_ha As Double
    Public myuf_ha As Double
    Public Lamdaf_ha As Single
    ''' <summary>
    ''' calculateIha evaluates every rate at Vm - vshift_ha, so -10 moves its voltage dependence 10
    ''' mV in the negative direction.
    ''' </summary>
    Public vshift_ha As Double = -10
    Public Ihamag As Double = 1
    Public C1_ha As Double
    Public C2_ha As Double
    Public O1_ha As Double
    Public O2_ha As Double
    Public dC1_hadt As Double
    Public dC2_hadt As Double
    Public dO1_hadt As Double
    Public dO2_hadt As Double
    Public pO_ha As Double
    Public IK1 As Single
    Public GIK1 As Double = 0.1
    Public myu_Mg As Double
    Public lamda_Mg As Double
    Public fracB As Double
    Public fracO As Double
    Public bkspm_K1 As Double
    Public aKspm_K1 As Double
    Public O_IK1 As Double
    Public dO_IK1dt As Double
    Public SSIK1kinetics As Boolean = False
    Public IK1mag As Double = 1.0
    Public IKrmag As Double = 1
    Public t0IKrmag As Double
    Public targetIKrmag As Double
    Public orgGKur As Double = 0.00011300000000000001
    Public GKur As Double
    Public aua As Double
    Public bua As Double
    Public aui As Double
    Public bui As Double
    Public tua As Double
    Public ua As Double
    Public tui As Double
    Public ui As Double
    Public IKur As Double
    Public duadt As Double
    Public duidt As Double
    Public uim As Double
    Public yui As Double
    Public y2ui As Double
    Public ui_o As Double
    Public IKurmag As Double = 1
    Public ua_sift As Double = 9
    Public pO_IKur As Double
    ''' <summary>
    ''' Base IK1 conductance. GK1 starts equal to it, and calculateIK1 scales it by fK_IK1, IK1mag
    ''' and IK1sf.
    ''' </summary>
    Public oGK1 As Double = 0.451773
    Public GK1 As Double = oGK1
    Public IK1_K_cyt As Double
    Public Pbspm As Double
    Public ssPbspm As Double
    Public dPbspmdt As Double
    Public pO_IK1 As Double
    Public pO_mode1 As Double    'fraction scale of SPM-inaccessible mode of IK1 (only MgIn)
    Public pO_mode2 As Double    'fraction scale of SPM-accessible mode of IK1 (MgIn, SPMIn)
    Public fK_IK1 As Double
    Public poMg1 As Double
    Public poMg2 As Double
    Public po_Mggate As Double
    Public pOpen_Mggate As Double
    Public alphaSPM As Double
    Public betaSPM As Double
    Public alphaMg As Double
    Public betaMg As Double
    Public LimitGK1 As Double
    ''' <summary>
    ''' Spermine level; it sets the blocking rate betaSPM and the instantaneous block in pO_mode2.
    ''' </summary>
    Public SPM As Double = 5.0
    Public frac_mode1 As Double = 0.9        'change from 0.67 to 0.9 on 20200221 

    Public IKs As Double
    Public IKs_iz As Double
    Public IKs_blk As Double
    Public IKs_K_iz As Double
    Public IKs_Na_iz As Double
    Public IKs_K_blk As Double
    Public IKs_Na_blk As Double
    Public pO_IKs_iz As Double
    Public pO_IKs_blk As Double
    Public Ov_IKs As Double
    Public dOv_IKsdt As Double
    Public C2IKs_iz As Double
    Public OcIKs_iz As Double
    Public dOcIKs_izdt As Double
    Public dC2IKs_izdt As Double
    Public C2IKs_blk As Double
    Public OcIKs_blk As Double
    Public dOcIKs_blkdt As Double
    Public dC2IKs_blkdt As Double
    Dim b2_IKs As Double = 0.000296 ' V154C on 20171218
    Dim a3_IKs As Double = 0.0003 '6 nM/um2
    Dim b3_IKs As Double = 0.03 ' V153C on 20171218
    ''' <summary>
    ''' PKs scales the K part of IKs; perNa_IKs fixes the Na part at 4 percent of it when
    ''' initialised.
    ''' </summary>
    Public PKs As Double = 0.4
    Public perNa_IKs As Double = 0.04 * PKs
    Public a1_IKs As Double
    Public b1_IKs As Double
    Public a1_IKso As Double
    Public b1_IKso As Double
    Public vsift_IKs As Double = -10
    Public IKs_K As Double
    Public IKs_Na As Double
    Public IKsmag As Double = 1

    Public IKto As Double
    Public IKto_Na_cyt As Double
    Public IKto_K_cyt As Double
    Public IKto_K As Double
    Public IKto_Na As Double
    Public y1_IKto As Double
    Public y2_IKto As Double
    Public dy1_IKtodt As Double
    Public dy2_IKtodt As Double
    Public a1_IKto As Double
    Public b1_IKto As Double
    Public a2_IKto As Double
    Public b2_IKto As Double
    Public pO_IKto As Double
    ''' <summary>
    ''' K permeability of Ito; the Na part uses 9 percent of it.
    ''' </summary>
    Public PKtoEndo As Double = 0.01729
    Public pNa_IKto As Double = PKtoEndo * 0.09
    Public IKtomag As Double = 1
    Public IKACh As Double
    ''' <summary>
    ''' Single-precision agonist level. calculateIKACh handles exactly 0 separately, and
    ''' extConcentrations moves it toward newACh.
    ''' </summary>
    Public ACh As Single = 0.0F
    Public newACh As Single = 0.0F
    Public GKACh As Double = 0.2025
    Public O_ACh As Double
    Public dO_AChdt As Double
    Public alfa_ACh As Double
    Public beta_ACh As Double
    Public IKr As Double
    Public IKr_K_cyt As Double
    Public y1_IKr As Double
    Public y2_IKr As Double
    Public y3_IKr As Double
    Public dy1_IKrdt As Double
    Public dy2_IKrdt As Double
    Public dy3_IKrdt As Double
    Public pO_IKr As Double
    Public pOv_IKs As Double
    Public a1_IKr As Double
    Public b1_IKr As Double
    Public a2_IKr As Double
    Public b2_IKr As Double
    Public a3_IKr As Double
    Public b3_IKr As Double
    ''' <summary>
    ''' Base IKr conductance; calculateIKr scales GIKr by (Ko / 5.4)^0.2, IKrmag and IKrsf.
    ''' </summary>
    Public oGIKr As Double = 0.049643999999999994
    Public GIKr As Double = oGIKr
    Public vsift_IKr2 As Double = 5
    Public vsift_IKr1 As Double = 6
    Public limitGIKr As Double
    Public IKATP As Double
    ''' <summary>
    ''' 600 / 32 = 18.75 per pF, multiplied by rKATP to give GKATP.
    ''' </summary>
    Public N_KATP As Double = 600 / Cm
    Public rKATP As Double
    Public PoK_ATP As Double = 0.8
    Public GKATP As Double
    Public INa As Double
    Public sclI1I2 As Double = 1
    Public INaT As Double
    Public INaL As Double
    ''' <summary>
    ''' Split of PNa between the transient (0.92) and late (0.08) Na channel models in
    ''' calculateINamag.
    ''' </summary>
    Public INaLratio As Double = 0.08
    Public PNa As Double = 73.77825
    ''' <summary>
    ''' K permeation of INa relative to Na, applied to both the transient and late parts.
    ''' </summary>
    Public relativePK_INa As Double = 0.18
    Public INaT_Na_cyt As Double
    Public INaT_K_cyt As Double
    Public INaL_Na_cyt As Double
    Public INaL_K_cyt As Double
    Public fC_INa As Double
    Public pO_INaT As Double
    Public pO_INaL As Double
    Public C_TM As Double
    Public O_TM As Double
    Public I2_TM As Double
    Public Is_TM As Double
    Public dO_TMdt As Double
    Public dI2_TMdt As Double
    Public dIs_TMdt As Double

    Public C_LM As Double
    Public O_LM As Double
    Public I1_LM As Double
    Public I2_LM As Double
    Public Is_LM As Double
    Public fixedIs_LM As Double
    Public dO_LMdt As Double
    Public dI1_LMdt As Double
    Public dI2_LMdt As Double
    Public dIs_LMdt As Double
    Public kC2O_INa As Double
    Public kOC_INa As Double
    Public kOI2_TM As Double
    Public kI2O_TM As Double
    Public kC2I2_TM As Double
    Public kI2C_TM As Double
    Public kIsb_TM As Double
    Public kIsf_TM As Double

    Public kI1I2_LM As Double
    Public kI2I1_LM As Double
    Public kOI1_LM As Double
    Public kI1O_LM As Double
    Public kI1C_LM As Double
    Public kC2I1_LM As Double
    Public kC2I2_LM As Double
    Public kI2C_LM As Double
    Public kIsb_LM As Double
    Public kIsf_LM As Double
    ''' <summary>
    ''' Scales the late-mode slow-gate rates in calculateINarate. In EulerIntegrationStd it also
    ''' multiplies d34_LM in the I1_LM update, and d41_LM and d51_LM.
    ''' </summary>
    Public fixzero_INaLslowgate As Double = 1.0
    Public orgVshiftNa As Double = 4.0
    Public VshiftNa As Double
    Public VshiftNasf As Double = 1
    ''' <summary>
    ''' The d.._TM and d.._LM fields hold the probability moved along each transition over one field
    ''' dt, from deltaprobability; EulerIntegrationStd adds them without multiplying by dt.
    ''' </summary>
    Public d12_TM As Double
    Public d23_TM As Double
    Public d31_TM As Double
    Public d34_TM As Double
    Public d41_TM As Double

    Public d12_LM As Double
    Public d23_LM As Double
    Public d31_LM As Double
    Public d34_LM As Double
    Public d41_LM As Double
    Public d45_LM As Double
    Public d51_LM As Double
    Public INamag As Double = 1
    '/CaL/
    Public Ycc_iz As Double

    ''' <summary>
    ''' Four-state LCC models for iz and bulk: the first letter is the Vm gate and the second the Ca
    ''' gate. Ycc is 1 minus the other three, and only Yoo conducts.
    ''' </summary>
    Public Yco_iz As Double
    Public Yoc_iz As Double
    Public Yoo_iz As Double

    Public dYco_izdt As Double
    Public dYoc_izdt As Double
    Public dYoo_izdt As Double
    Public Ycc_blk As Double

    Public Yco_blk As Double
    Public Yoc_blk As Double
    Public Yoo_blk As Double
    Public dYco_blkdt As Double
    Public dYoc_blkdt As Double
    Public dYoo_blkdt As Double
    Public kcocc_iz As Double
    Public koooc_iz As Double
    Public kcocc_blk As Double
    Public koooc_blk As Double
    Public kccco As Double
    Public kocoo As Double
    Public kcooo_iz As Double
    Public kooco_iz As Double
    Public kcooo_blk As Double
    Public kooco_blk As Double
    Public kccoc_iz As Double
    Public koccc_iz As Double
    Public kccoc_blk As Double
    Public koccc_blk As Double
    ''' <summary>
    ''' Ca near an open iz or bulk LCC, from CaNanoDomain. It drives Ca-dependent closing of the Yoo
    ''' state, while the compartment free Ca drives closing of Yco.
    ''' </summary>
    Public Ca_loc_iz As Double
    Public Ca_loc_blk As Double
    Public product_CaL As Double
    Public fixCaconc As Boolean
    ''' <summary>
    ''' calculateICaLVmgate subtracts orgVshiftCaL * VshiftCaLsf from Vm before evaluating the LCC
    ''' Vm-gate rates.
    ''' </summary>
    Public orgVshiftCaL As Double = 3.0
    Public VshiftCaL As Double = orgVshiftCaL
    Public VshiftCaLsf As Double = 1.0
    Public kslowf_CaL As Double
    Public kslowb_CaL As Double
    Public us_CaL As Double
    Public dus_CaLdt As Double
    ''' <summary>
    ''' Common factor on both slow-gate rates in calculateICaLslowGate, so it changes the gate's
    ''' speed but not its steady state.
    ''' </summary>
    Public kusCaL As Double = 0.55
    Public FusCaLmag As Double = 1.0
    Public FusCaLsf As Double = 1.0
    '//
    '/transfer factor/
    Public cfkocVm_CaL As Double = 0.5
    '/Vm gating/
    Public orgKL As Double = 0.00396
    Public KL As Double
    Public KLmag As Double = 2.505
    Public fVmAct As Double
    Dim mEtan1 As Double
    Dim mEtan2 As Double
    ''' <summary>
    ''' Divides the Ca-dependent closing rate in calculateICaLCagate together with KL.
    ''' </summary>
    Dim TL As Double = 147.51
    ''' <summary>
    ''' PCaL is orgPCaL times ICaLmag (and times ICaLsf in calculateICaL4stateAmp); the Na and K
    ''' permeabilities are the fixed fractions 1.85e-5 and 3.67e-4 of it.
    ''' </summary>
    Public orgPCaL As Double = 5.0680000000000005
    Public PCaL As Double
    Public ICaLmag As Double = 1.0
    Public perNa_ICaL As Double
    Public perK_ICaL As Double
    ''' <summary>
    ''' ATP level in the LCC ATP factor 1 / (1 + (1.4 / ATPCaL)^3), which is 0.987 at 6 mM.
    ''' </summary>
    Public ATPCaL As Double = 6
    Public ATPfactor As Double
    '/Sleak/
    Public ICaL As Double

    Public ICaL_jnc As Double
    Public ICaL_iz As Double
    Public ICaL_blk As Double

    ''' <summary>
    ''' Junction ICaL Ca through LCCs whose RyR is open (LR) or closed (L0); each uses the GHK
    ''' factor of its own nanodomain Ca.
    ''' </summary>
    Public ICaLCa_LR_jnc As Double
    Public ICaLCa_L0_jnc As Double
    Public ICaLCa_jnc As Double
    Public ICaLCa_iz As Double
    Public ICaLCa_blk As Double

    Public ICaLNa_jnc As Double
    Public ICaLNa_iz As Double
    Public ICaLNa_blk As Double
    Public ICaLK_jnc As Double
    Public ICaLK_iz As Double
    Public ICaLK_blk As Double

    '### following variables are for the Markovian CaRU model ###
    ' First digit indicates LCC Vm state (O is Vm-open), 2nd digit is RyR state, 3rd digit is Ca2+ bound state
    Public Yooo As Double
    Public Yooc As Double
    Public Yoco As Double
    Public Yocc As Double
    Public Ycoo As Double
    Public Ycoc As Double
    Public Ycco As Double
    Public Yccc As Double

    Public dYooodt As Double
    Public dYoocdt As Double
    Public dYocodt As Double
    Public dYoccdt As Double
    Public dYcoodt As Double
    Public dYcocdt As Double
    Public dYccodt As Double
    Public dYcccdt As Double

    'kYxxxYyyy: transition rate from state Yxxx to state Yyyy
    Public kYoooYooc As Double
    ''' <summary>
    ''' kYoooYooc and kYoocYooo link Yooo and Yooc; CaRU_Rate sets them from the nanodomain Ca with
    ''' the LCC open.
    ''' </summary>
    Public kYoocYooo As Double
    Public kYocoYocc As Double
    Public kYoccYoco As Double
    Public kYcooYcoc As Double
    Public kYcocYcoo As Double
    Public kYccoYccc As Double
    Public kYcccYcco As Double

    ''' <summary>
    ''' Transitions along the first letter, set from kcoVm and kocVm in calculateICaLVmgate.
    ''' </summary>
    Public kYoooYcoo As Double
    Public kYcooYooo As Double
    Public kYoocYcoc As Double
    Public kYcocYooc As Double
    Public kYocoYcco As Double
    Public kYccoYoco As Double
    Public kYoccYccc As Double
    Public kYcccYocc As Double

    'transfer rate gating; moving on Vm gating state
    Public kYoooYoco As Double
    ''' <summary>
    ''' Transitions along the second letter. Closing uses calculateICaLCagate with the matching
    ''' nanodomain Ca, and recovery uses the Eta rate from calculateICaLEta.
    ''' </summary>
    Public kYocoYooo As Double
    Public kYoocYocc As Double
    Public kYoccYooc As Double
    Public kYcooYcco As Double
    Public kYccoYcoo As Double
    Public kYcocYccc As Double
    Public kYcccYcoc As Double

    ' initialize values
    ' localized Ca concentration
    Public Ca_clamp As Double = 0.00001
    ''' <summary>
    ''' Steady nanodomain Ca for the four combinations of LCC (L) and RyR (R) open or closed, from
    ''' CaNanoDomain.
    ''' </summary>
    Public Ca_ndLR As Double
    Public Ca_nd0R As Double
    Public Ca_ndL0 As Double
    Public Ca_nd00 As Double
    Public minCa_ndLR As Double
    Public kRoc As Double
    Public kRco As Double
    Public kcoVm As Double
    Public kocVm As Double
    ' LCC Ca2+ current and RyR Ca2+ release
    Public JLCC As Double = 0.000913
    ''' <summary>
    ''' Together with JLCC and gD_nd this sets the nanodomain balance: fR = JRyR / gD_nd = 0.3077
    ''' and fL = JLCC / gD_nd = 0.01405.
    ''' </summary>
    Public JRyR As Double = 0.02
    Public gD_nd As Double = 0.065
    Public gD_free As Double = 0.065
    Public po_LCC As Double
    Public po_RyR As Double
    Public pot_RyR As Double

    '/scaling factors of the ionic currents/
    Public Vshift_base As Double = -5
    ''' <summary>
    ''' renewIxmag sets ExtraVerror to this times extraVshiftsf.
    ''' </summary>
    Public orgExtraVshift As Double = -2
    Public extraVshiftsf As Double = 1
    ''' <summary>
    ''' Per-current scale factors, applied inside each current's calculation; renewIxmag folds them
    ''' into the matching mag fields and resets them to 1.
    ''' </summary>
    Public IK1sf As Double = 1
    Public IKrsf As Double = 1
    Public IKssf As Double = 1
    Public IKursf As Double = 1
    Public IKtosf As Double = 1
    Public INasf As Double = 1
    Public ICaLsf As Double = 1
    Public KLsf As Double = 1
    ''' <summary>
    ''' At the default of 0, calculateICaT gives zero ICaT, and renewIxmag multiplies ICaTmag by it,
    ''' leaving ICaTmag at 0 after that call.
    ''' </summary>
    Public ICaTsf As Double = 0
    Public Ihasf As Double = 1
    Public Istsf As Double = 1
    Public IbNSCsf As Double = 1
    Public initialIK1sf As Double = 1
    Public initialIKrsf As Double = 1
    Public initialIKssf As Double = 1
    Public initialIKursf As Double = 1
    Public initialIKtosf As Double = 1
    Public initialINasf As Double = 1
    Public initialICaLsf As Double = 1
    Public initialKLsf As Double = 1
    Public initialICaTsf As Double = 0
    Public initialIhasf As Double = 1
    Public initialIstsf As Double = 1
    Public initialIbNSCsf As Double = 1
    Public initialVshiftCaLsf As Double = 1
    Public initialVshiftNasf As Double = 1

    Dim DVm As Double
    Dim expF As Double
    ''' <summary>
    ''' CaNanoDomain sets gD_bs to gD_nd * ratioBS.
    ''' </summary>
    Public ratioBS As Double = 1
    Dim gD_bs As Double
    Dim fbs As Double
    Dim fR As Double
    Dim fL As Double     ' not in use
    Public BlinkS As Boolean = False
    Public Cabs_0R As Double
    Public Cabs_LR As Double
    Public factive As Double
    Dim microMCaT As Double
    Dim microMCaA As Double
    Public ft As Double
    ''' <summary>
    ''' Multiplies the RyR opening rate krco in RyRkineticsStern2013.
    ''' </summary>
    Dim fn As Double = 7
    Public Km_RyR As Double
    Dim RyRkco As Double
    Dim RyRkoc As Double
    Public fixedkco As Double
    ''' <summary>
    ''' Common factor on the RyR rate constants kon_RyR and kom_RyR.
    ''' </summary>
    Dim Qten As Double = 3
    Dim sloc0 As Double = 0.1
    Dim hry As Double = 2.7
    Dim kom_RyR As Double = 0.5664
    Dim kon_RyR As Double = 0.4
    ''' <summary>
    ''' Ca giving half-maximal RyR activation in the Hill terms with exponent hry 2.7.
    ''' </summary>
    Dim khalf_RyR As Double = 0.025
    Dim pC As Double
    ''' <summary>
    ''' kroc raises pC to the power (Nc - 1) * 0.74 = 6.66.
    ''' </summary>
    Dim Nc As Double = 10

    Dim Akrco As Double
    Dim Ckcop As Double
    Dim ftpC As Double

    ' From here, variables and code are for Cross-bridge

    Private Const KmPMCA As Double = 0.0005
    Public IPMCA As Double
    Public IPMCA_Ca_iz As Double
    Public IPMCA_Ca_blk As Double
    Public dATP_PMCA_iz As Double
    Public dATP_PMCA_blk As Double

    Public IsoMetric As Boolean = True     ' flag indicating isometric force development condition
    Public Ca As Double
    Public halfSL As Double = 1                     ' half sarcomere length
    Public crsBrLnX As Double = 0.994                 ' length from the M line to the proximal end of the free part of the thick filament
    Public TSt As Double = 3.8333333333333335            ' myofibril site concentration
    Public nCaBS As Double = 3                      ' number of calcium binding sites on tropoin C
    ''' <summary>
    ''' Free troponin sites, recomputed on each call as TSt minus the five other states, so they are
    ''' never integrated.
    ''' </summary>
    Public TS As Double
    Public TSCa3 As Double
    Public TSCa3W As Double
    Public TSCa3S As Double
    Public TSS As Double
    Public TSW As Double
    Public dydtTS As Double
    Public dTSCa3dt As Double
    Public dTSCa3Wdt As Double
    Public dTSCa3Sdt As Double
    Public dTSSdt As Double
    Public dTSWdt As Double
    Public dydtCa As Double
    Public Yb As Double = 0.1816						 ' constant governing the forward rate of the first Ca2+ binding reaction
    Public Zb As Double = 0.1397						 ' constant governing the backward rate of the first Ca2+ binding reaction
    Public ratef As Double = 0.0023						' constant governing the forward rate of the thin filament activation, reaction governed by hyperbolic ratio
    Public eqvhalfSL As Double = 1.15						' constant governing the forward rate of the thin filament activation, reaction governed by hyperbolic ratio
    Public convertF As Double = 15						' constant governing the forward rate of the thin filament activation, reaction governed by hyperbolic ratio
    Public Yp As Double = 0.1397						 ' constant governing the transition rate from the weak to strong binding state
    Public Zp As Double = 0.2095						 ' constant governing the transition rate from the strong to weak binding state
    Public Yr As Double = 0.1397						 ' parameter governing the forward rate of the second Ca2+ binding reaction
    Public Zr As Double = 7.2626						 ' parameter governing the backward rate of the second Ca2+ binding reaction
    Public Yq As Double = 0.2328						 ' constant governing the transition rate from the strong to weak binding state, not activated
    Public Zq As Double = 0.3724						 ' constant governing the transition rate from the weak to strong binding state, not activated
    Public Za As Double = 0.0023						 ' constant governing the backward rate of the thin filament activation, zero Ca2+
    Public Yv As Double = 1.5						' constant governing the backward rate of the thin filament activation, potentiation by Ca2+, lower = more potentiation
    Public Yvd As Double = Yv						' constant governing the backward rate of the thin filament activation, potentiation by Ca2+, lower = more potentiation
    Public rateg As Double
    Public rategd As Double
    Public Yd As Double = 0.0333						' constant gooverning the minimal backward rate of the thin filament deactivation
    Public Yc As Double = 1						' constant governing the backward rate of the thin filament activation, potentiation by SL
    Public Lc As Double = 1.2						' constant governing the backward rate of the thin filament deactivation, potentiation by SL
    Public Fb As Double
    Public Fbw As Double
    Public Fbp As Double
    Public hw As Double
    Public dhwdt As Double
    Public hwr As Double = 0.0001						 ' parameter defining the dimension of the equilibrium point of the elastic filament extention
    Public hp As Double
    Public dhpdt As Double
    Public hpr As Double = 0.006						' parameter defining the dimension of the equilibrium point of the elastic filament extention
    Public rateB As Double = 0.5							 ' Constant governing the rate of the elastic filament extension towards the equilibrium state
    Public Ap As Double = 2700                        ' constant governing the strongbound crossbridge maximal force
    Public Aw As Double = 540                         ' constant governing the weakbound crossbridge maximal force
    Public Fp As Double
    Public Ke As Double = 105000  		                 ' force-displacement constant of the half sacromere inflitin
    Public L0 As Double = 0.97                         ' length of non-Cb containing portion of the cross bridge arm
    Public Le As Double = 10                          ' isolated skeletal muscle inflitin force-displacement constant
    Public Fext As Double                                   ' externally applied force
    Public isometricL As Double = 1               ' parameter define the half sacromere length when isometric condition is used.
    Public dATP_contraction As Double
    ''' <summary>
    ''' ATP use per weak-to-strong and strong-to-weak transition in ContractionNL2008.
    ''' </summary>
    Const RatioATP_contraction As Double = 0.08
    Public JCaTnC_3Ca As Double


    '====================

    Dim d12 As Double
    ''' <summary>
    ''' d12..d61 hold the amounts moved around the six-state troponin ring on each call;
    ''' EulerIntegrationStd adds them directly.
    ''' </summary>
    Dim d23 As Double
    Dim d34 As Double
    Dim d45 As Double
    Dim d56 As Double
    Dim d61 As Double
    Public dab As Double
    ''' <summary>
    ''' Target Vm change per step for adjustDT: dt = optVm / |dVmdt|, clamped to the two limits
    ''' below.
    ''' </summary>
    Public optVm As Double = 0.06
    Public upperLimitDt As Double = 0.15
    Public lowerLimitDt As Double = 0.002
    Public HBuff_cyt As Double
    Public pH_cyt As Double
    Public Pifree_cyt As Double
    Public AMP_cyt As Double
    Public ADPfr_cyt As Double
    Public MgADP_cyt As Double
    Public ATPfr_cyt As Double
    Public MgATP_cyt As Double
    Public Cr_cyt As Double
    Public Mg_Mitmodel As Double = 4.0
    Public effiADP As Double

#End Region

    '===================================================================================================================================================================================================================================================


    Public Sub ModelCell(ByVal sweepTime As Double)
        ' Order matters. Bath and substrate levels come first. Free Ca from the totals comes next,
        ' since every Ca-dependent rate reads it. Nanodomain Ca must be ready before the currents,
        ' because NernstGHK reads Ca_ndLR and Ca_ndL0.
        extConcentrations()
        substrateConcentrations()
        CaHomeostasis()
        ' Needs Cafree_jnc and Ca_SRrl, which CaHomeostasis has just set.
        CaNanoDomain()
        ' Sets the LCC Vm, Eta and Ca-gate rates that CaRU_Rate and CaRU_dydt reuse, so it must
        ' run before SRCadynamics.
        MembraneCurrentOrg()
        SRCadynamics()
        ' Runs after SRCadynamics, so the junction ICaL parts from CaRU_IonFluxes are this step's
        ' values.
        MembranePotential(sweepTime)
        ' The troponin states bind bulk Ca; their bound Ca is subtracted in the next CaBuffblk.
        ContractionNL2008(Cafree_blk)

        ' Needs the SR fluxes, the diffusion fluxes and the summed currents from the steps above.
        dIonConcdt()
        ' Ca amount before integration, which RegulateCaitotal reads.
        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl
    End Sub
    ''' <summary>
    ''' Forward Euler step of each state using the derivatives ModelCell left. The INa and troponin
    ''' Markov states instead take the moved amounts from deltaprobability, which were computed with
    ''' the field dt rather than this argument.
    ''' </summary>
    Public Sub EulerIntegrationStd(ByVal dt As Double)
        Vm = Vm + dVmdt * dt
        'Check Vm=0 condition
        If Vm > -0.0000001 And Vm < 0.0000001 Then Vm = 0.0000001
        Nai = Nai + dNaidt * dt * fixzero0
        Ki = Ki + dKidt * dt * fixzero0
        ' Ca is integrated as totals; CaHomeostasis recovers the free Ca from them on the next
        ' ModelCell call.
        Catot_blk = Catot_blk + dCatot_blkdt * dt
        ' The bulk buffers CaM, TnCh and SR sites are integrated; the iz and junction buffers are
        ' not, since they are re-equilibrated at once in CaHomeostasis.
        CaMCa = CaMCa + dCaMCadt * dt
        TnChCa = TnChCa + dTnChCadt * dt
        SRCa = SRCa + dSRCadt * dt
        Catot_iz = Catot_iz + dCatot_izdt * dt
        Catot_jnc = Catot_jnc + dCatot_jncdt * dt
        Ca_SRup = Ca_SRup + dCa_SRupdt * dt
        Catot_SRrl = Catot_SRrl + dCato_SRrldt * dt
        ' A Marcov model
        Yooo = Yooo + dYooodt * dt
        ' Yccc is not integrated; CaRU_dydt derives it as 1 minus the seven others.
        Yooc = Yooc + dYoocdt * dt
        Ycoo = Ycoo + dYcoodt * dt
        Ycoc = Ycoc + dYcocdt * dt
        Ycco = Ycco + dYccodt * dt
        Yoco = Yoco + dYocodt * dt
        Yocc = Yocc + dYoccdt * dt
        us_CaL = us_CaL + dus_CaLdt * dt
        ' Ycc_iz and Ycc_blk also stay remainders.
        Yco_iz = Yco_iz + dYco_izdt * dt
        Yoc_iz = Yoc_iz + dYoc_izdt * dt
        Yoo_iz = Yoo_iz + dYoo_izdt * dt
        Yco_blk = Yco_blk + dYco_blkdt * dt
        Yoc_blk = Yoc_blk + dYoc_blkdt * dt
        Yoo_blk = Yoo_blk + dYoo_blkdt * dt
        ' Each pairwise amount leaves one state and enters the next; C_TM is the remainder in
        ' calculateINarate.
        O_TM = O_TM + d12_TM - d23_TM
        I2_TM = I2_TM + d23_TM - d31_TM - d34_TM
        Is_TM = Is_TM + d34_TM - d41_TM

        O_LM = O_LM + d12_LM - d23_LM
        I1_LM = I1_LM + d23_LM - d31_LM - d34_LM * fixzero_INaLslowgate
        I2_LM = I2_LM + d34_LM - d41_LM * fixzero_INaLslowgate - d45_LM
        Is_LM = Is_LM + d45_LM - d51_LM * fixzero_INaLslowgate

        d_CaT = d_CaT + dd_CaTdt * dt
        f_CaT = f_CaT + df_CaTdt * dt
        d_st = d_st + dd_stdt * dt
        f_st = f_st + df_stdt * dt
        us_st = us_st + dus_stdt * dt
        ' Iha states; pO_ha later counts everything outside C1 and C2, including the implied fifth
        ' state.
        C1_ha = C1_ha + dC1_hadt * dt
        C2_ha = C2_ha + dC2_hadt * dt
        O1_ha = O1_ha + dO1_hadt * dt
        O2_ha = O2_ha + dO2_hadt * dt
        Pbspm = Pbspm + dPbspmdt * dt
        y1_IKr = y1_IKr + dy1_IKrdt * dt
        y2_IKr = y2_IKr + dy2_IKrdt * dt
        y3_IKr = y3_IKr + dy3_IKrdt * dt
        ua = ua + duadt * dt
        ui = ui + duidt * dt

        Ov_IKs = Ov_IKs + dOv_IKsdt * dt
        C2IKs_iz = C2IKs_iz + dC2IKs_izdt * dt
        OcIKs_iz = OcIKs_iz + dOcIKs_izdt * dt
        C2IKs_blk = C2IKs_blk + dC2IKs_blkdt * dt
        OcIKs_blk = OcIKs_blk + dOcIKs_blkdt * dt

        y1_IKto = y1_IKto + dy1_IKtodt * dt
        y2_IKto = y2_IKto + dy2_IKtodt * dt
        O_ACh = O_ACh + dO_AChdt * dt
        E1NCX_iz = E1NCX_iz + dE1NCX_izdt * dt
        I1NCX_iz = I1NCX_iz + dI1NCX_izdt * dt
        I2NCX_iz = I2NCX_iz + dI2NCX_izdt * dt
        E1NCX_blk = E1NCX_blk + dE1NCX_blkdt * dt
        I1NCX_blk = I1NCX_blk + dI1NCX_blkdt * dt
        I2NCX_blk = I2NCX_blk + dI2NCX_blkdt * dt
        P1_6_NaK = P1_6_NaK + dP1_6_NaKdt * dt
        P7_NaK = P7_NaK + dP7_NaKdt * dt
        P8_13_NaK = P8_13_NaK + dP8_13_NaKdt * dt

        ' Troponin ring: each state gains its incoming amount and loses its outgoing one; TS is
        ' the remainder in ContractionNL2008.
        TSCa3 = TSCa3 + d12 - d23
        TSCa3W = TSCa3W + d23 - d34
        TSCa3S = TSCa3S + d34 - d45
        TSS = TSS + d45 - d56
        TSW = TSW + d56 - d61
        hw = hw + dhwdt * dt
        hp = hp + dhpdt * dt
    End Sub

    ''' <summary>
    ''' Builds the conductance-weighted potential VL = sum(G_k E_k) / sum(G_k) over 42 segments and
    ''' splits VL and dVL/dt into per-current parts. The segment currents are the parts of
    ''' Itot_cell, so VL works out to Vm minus their sum over sumGx. For example, segments with G=1,
    ''' E=-80 and G=3, E=0 give VL = -80/4 = -20 mV.
    ''' </summary>
    Sub calculateLeadP()   '4/19/2020
        'calculate individual current blocks for every segments
        Dim K As Integer
        Dim V_total_SC As Double  'calculating V_total for pipette

        '  carry the data of the last step to initialize the current step
        For K = 1 To numX
            ' Saves last call's conductances and potentials into rows 3 and 5 before
            ' calculateSegments overwrites rows 2 and 4.
            DA(3, K) = DA(2, K)
            DA(5, K) = DA(4, K)
        Next
        calculateSegments()

        oldVL = VL
        sumGx = 0
        V_total_SC = 0
        'calculate the sumGx
        For K = 1 To numX
            sumGx += DA(2, K)
        Next
        'calculate the voltage at every area:
        For K = 1 To numX
            ' Each segment's share of VL; the shares add up to VL.
            DA(7, K) = (DA(2, K) * DA(4, K)) / sumGx
            V_total_SC += DA(7, K)
        Next

        VL = V_total_SC

        'post processing, calculate COND * v for generating figures
        SCtbdVLdt = 0
        For K = 1 To numX
            ' Product-rule split of the change in VL: (G - Gold)(E - VL) + G(E - Eold), over sumGx
            ' and dt. Summed over k, this approximates (VL - oldVL)/dt.
            DA(6, K) = ((DA(2, K) - DA(3, K)) * (DA(4, K) - VL) + DA(2, K) * (DA(4, K) - DA(5, K))) / sumGx / dt
            SCtbdVLdt += DA(6, K)
        Next

        'use this variable to see whether the initial condition of membrane Vm is diverged too far away from the initial condition of electrode Vm
        dVLdt = (VL - oldVL) / dt

        ' This is  for the membrane (tissue) only part
        DA(11, 2) = DA(7, 1) + DA(7, 2) + DA(7, 3) + DA(7, 4)
        ' Rows 11 and 12 group the segments by ionic current: 1-4 INa, 5-6 Ist, 7-8 Iha, 9 ICaT,
        ' 10-19 ICaL, 20-21 IbCa, 22 IK1, 23 IKr, 24-27 IKs, 28 IKACh, 29 IKpl, 30-31 Ito, 32-33
        ' IbNSC, 34-37 ILCCa, 38 IKATP, 39-40 INCX, 41 INaK, 42 IKur. The column each group uses
        ' is only a storage slot.
        DA(11, 4) = DA(7, 5) + DA(7, 6)
        DA(11, 6) = DA(7, 7) + DA(7, 8)
        DA(11, 7) = DA(7, 9)
        DA(11, 17) = DA(7, 10) + DA(7, 11) + DA(7, 12) + DA(7, 13) + DA(7, 14) + DA(7, 15) + DA(7, 16) + DA(7, 17) + DA(7, 18) + DA(7, 19)
        DA(11, 19) = DA(7, 20) + DA(7, 21)
        DA(11, 20) = DA(7, 22)
        DA(11, 21) = DA(7, 23)
        DA(11, 25) = DA(7, 24) + DA(7, 25) + DA(7, 26) + DA(7, 27)
        DA(11, 26) = DA(7, 28)
        DA(11, 27) = DA(7, 29)
        DA(11, 29) = DA(7, 30) + DA(7, 31)
        DA(11, 31) = DA(7, 32) + DA(7, 33)
        DA(11, 35) = DA(7, 34) + DA(7, 35) + DA(7, 36) + DA(7, 37)
        DA(11, 36) = DA(7, 38)
        DA(11, 38) = DA(7, 39) + DA(7, 40)
        DA(11, 39) = DA(7, 41)
        DA(11, 40) = DA(7, 42)  'only thin membrane box, no Intra cell
        DA(12, 2) = DA(6, 1) + DA(6, 2) + DA(6, 3) + DA(6, 4)
        DA(12, 4) = DA(6, 5) + DA(6, 6)
        DA(12, 6) = DA(6, 7) + DA(6, 8)
        DA(12, 7) = DA(6, 9)
        DA(12, 17) = DA(6, 10) + DA(6, 11) + DA(6, 12) + DA(6, 13) + DA(6, 14) + DA(6, 15) + DA(6, 16) + DA(6, 17) + DA(6, 18) + DA(6, 19)
        DA(12, 19) = DA(6, 20) + DA(6, 21)
        DA(12, 20) = DA(6, 22)
        DA(12, 21) = DA(6, 23)
        DA(12, 25) = DA(6, 24) + DA(6, 25) + DA(6, 26) + DA(6, 27)
        DA(12, 26) = DA(6, 28)
        DA(12, 27) = DA(6, 29)
        DA(12, 29) = DA(6, 30) + DA(6, 31)
        DA(12, 31) = DA(6, 32) + DA(6, 33)
        DA(12, 35) = DA(6, 34) + DA(6, 35) + DA(6, 36) + DA(6, 37)
        DA(12, 36) = DA(6, 38)
        DA(12, 38) = DA(6, 39) + DA(6, 40)
        DA(12, 39) = DA(6, 41)
        DA(12, 40) = DA(6, 42)  'only thin membrane box, no Intra cell
        'Cond*deltaV absolute values.
        DA(14, 2) = Math.Abs(DA(11, 2))
        ' Absolute values let absVL and absdVLdt measure the total size of the contributions even
        ' where they cancel in VL.
        DA(14, 4) = Math.Abs(DA(11, 4))
        DA(14, 6) = Math.Abs(DA(11, 6))
        DA(14, 7) = Math.Abs(DA(11, 7))
        DA(14, 17) = Math.Abs(DA(11, 17))
        DA(14, 19) = Math.Abs(DA(11, 19))
        DA(14, 20) = Math.Abs(DA(11, 20))
        DA(14, 21) = Math.Abs(DA(11, 21))
        DA(14, 25) = Math.Abs(DA(11, 25))
        DA(14, 26) = Math.Abs(DA(11, 26))
        DA(14, 27) = Math.Abs(DA(11, 27))
        DA(14, 29) = Math.Abs(DA(11, 29))
        DA(14, 31) = Math.Abs(DA(11, 31))
        DA(14, 35) = Math.Abs(DA(11, 35))
        DA(14, 36) = Math.Abs(DA(11, 36))
        DA(14, 38) = Math.Abs(DA(11, 38))
        DA(14, 39) = Math.Abs(DA(11, 39))
        DA(14, 40) = Math.Abs(DA(11, 40))
        absVL = DA(14, 2) + DA(14, 4) + DA(14, 6) + DA(14, 7) + DA(14, 17) + DA(14, 19) + DA(14, 20) + DA(14, 21) + DA(14, 25) + DA(14, 26) + DA(14, 27) + DA(14, 29) + DA(14, 31) + DA(14, 35) + DA(14, 36) + DA(14, 38) + DA(14, 39) + DA(14, 40)
        DA(15, 2) = Math.Abs(DA(12, 2))
        DA(15, 4) = Math.Abs(DA(12, 4))
        DA(15, 6) = Math.Abs(DA(12, 6))
        DA(15, 7) = Math.Abs(DA(12, 7))
        DA(15, 17) = Math.Abs(DA(12, 17))
        DA(15, 19) = Math.Abs(DA(12, 19))
        DA(15, 20) = Math.Abs(DA(12, 20))
        DA(15, 21) = Math.Abs(DA(12, 21))
        DA(15, 25) = Math.Abs(DA(12, 25))
        DA(15, 26) = Math.Abs(DA(12, 26))
        DA(15, 27) = Math.Abs(DA(12, 27))
        DA(15, 29) = Math.Abs(DA(12, 29))
        DA(15, 31) = Math.Abs(DA(12, 31))
        DA(15, 35) = Math.Abs(DA(12, 35))
        DA(15, 36) = Math.Abs(DA(12, 36))
        DA(15, 38) = Math.Abs(DA(12, 38))
        DA(15, 39) = Math.Abs(DA(12, 39))
        DA(15, 40) = Math.Abs(DA(12, 40))
        absdVLdt = DA(15, 2) + DA(15, 4) + DA(15, 6) + DA(15, 7) + DA(15, 17) + DA(15, 19) + DA(15, 20) + DA(15, 21) + DA(15, 25) + DA(15, 26) + DA(15, 27) + DA(15, 29) + DA(15, 31) + DA(15, 35) + DA(15, 36) + DA(15, 38) + DA(15, 39) + DA(15, 40)
        ' cal summation of individual current 4/17/2020 for output
        'only tissue (membrane), no pipette involved.
        INa1 = DA(11, 2)
        ' Per-current VL contributions copied out for output; together they add up to VL.
        Ist1 = DA(11, 4)
        Iha1 = DA(11, 6)
        IcaT1 = DA(11, 7)
        ICaL1 = DA(11, 17)
        IbCa1 = DA(11, 19)
        IK11 = DA(11, 20)
        IKr1 = DA(11, 21)
        IKs1 = DA(11, 25)
        IKAch1 = DA(11, 26)
        IKpl1 = DA(11, 27)
        Ito1 = DA(11, 29)
        IbNSC1 = DA(11, 31)
        ILCCa1 = DA(11, 35)
        IKATP1 = DA(11, 36)
        INCX1 = DA(11, 38)
        INaK1 = DA(11, 39)
        IKur1 = DA(11, 40)
        s1 = DA(2, 1)
        s2 = DA(2, 2)
        s3 = DA(2, 3)
        s4 = DA(2, 4)
        s5 = DA(2, 5)
        s6 = DA(2, 6)
        s7 = DA(2, 7)
        s8 = DA(2, 8)
        s9 = DA(2, 9)
        s10 = DA(2, 10)
        s11 = DA(2, 11)
        s12 = DA(2, 12)
        s13 = DA(2, 13)
        s14 = DA(2, 14)
        s15 = DA(2, 15)
        s16 = DA(2, 16)
        s17 = DA(2, 17)
        s18 = DA(2, 18)
        s19 = DA(2, 19)
        s20 = DA(2, 20)
        s21 = DA(2, 21)
        s22 = DA(2, 22)
        s23 = DA(2, 23)
        s24 = DA(2, 24)
        s25 = DA(2, 25)
        s26 = DA(2, 26)
        s27 = DA(2, 27)
        s28 = DA(2, 28)
        s29 = DA(2, 29)
        s30 = DA(2, 30)
        s31 = DA(2, 31)
        s32 = DA(2, 32)
        s33 = DA(2, 33)
        s34 = DA(2, 34)
        s35 = DA(2, 35)
        s36 = DA(2, 36)
        s37 = DA(2, 37)
        s38 = DA(2, 38)
        s39 = DA(2, 39)
        s40 = DA(2, 40)
        s41 = DA(2, 41)
        s42 = DA(2, 42)
        sall = sumGx
        c1 = DA(2, 1) * DA(4, 1)
        c2 = DA(2, 2) * DA(4, 2)
        c3 = DA(2, 3) * DA(4, 3)
        c4 = DA(2, 4) * DA(4, 4)
        c5 = DA(2, 5) * DA(4, 5)
        c6 = DA(2, 6) * DA(4, 6)
        c7 = DA(2, 7) * DA(4, 7)
        c8 = DA(2, 8) * DA(4, 8)
        c9 = DA(2, 9) * DA(4, 9)
        c10 = DA(2, 10) * DA(4, 10)
        c11 = DA(2, 11) * DA(4, 11)
        c12 = DA(2, 12) * DA(4, 12)
        c13 = DA(2, 13) * DA(4, 13)
        c14 = DA(2, 14) * DA(4, 14)
        c15 = DA(2, 15) * DA(4, 15)
        c16 = DA(2, 16) * DA(4, 16)
        c17 = DA(2, 17) * DA(4, 17)
        c18 = DA(2, 18) * DA(4, 18)
        c19 = DA(2, 19) * DA(4, 19)
        c20 = DA(2, 20) * DA(4, 20)
        c21 = DA(2, 21) * DA(4, 21)
        c22 = DA(2, 22) * DA(4, 22)
        c23 = DA(2, 23) * DA(4, 23)
        c24 = DA(2, 24) * DA(4, 24)
        c25 = DA(2, 25) * DA(4, 25)
        c26 = DA(2, 26) * DA(4, 26)
        c27 = DA(2, 27) * DA(4, 27)
        c28 = DA(2, 28) * DA(4, 28)
        c29 = DA(2, 29) * DA(4, 29)
        c30 = DA(2, 30) * DA(4, 30)
        c31 = DA(2, 31) * DA(4, 31)
        c32 = DA(2, 32) * DA(4, 32)
        c33 = DA(2, 33) * DA(4, 33)
        c34 = DA(2, 34) * DA(4, 34)
        c35 = DA(2, 35) * DA(4, 35)
        c36 = DA(2, 36) * DA(4, 36)
        c37 = DA(2, 37) * DA(4, 37)
        c38 = DA(2, 38) * DA(4, 38)
        c39 = DA(2, 39) * DA(4, 39)
        c40 = DA(2, 40) * DA(4, 40)
        c41 = DA(2, 41) * DA(4, 41)
        c42 = DA(2, 42) * DA(4, 42)
        ' csall holds VL itself.
        csall = V_total_SC
    End Sub

    ''' <summary>
    ''' Writes the conductance DA(2, k) and potential DA(4, k) of the 42 segments, one for each part of
    ''' Itot_cell, so that DA(2, k) * (Vm - DA(4, k)) is that part's current. A part carried through a
    ''' GHK factor takes that factor's Erev, a conductance times (Vm - EK) takes EK, and the exchanger
    ''' and the pump take their slope over dV with their states held. Vm is left as it was.
    ''' </summary>
    Sub calculateSegments()
        ' Index 0 is a placeholder, so an array index equals the segment number 1..42; the order
        ' must match the E array and the grouping in calculateLeadP.
        Dim current() As Double = {0, INaT_Na_cyt, INaT_K_cyt, INaL_Na_cyt, INaL_K_cyt, Ist_Na, Ist_K, Iha_Na, Iha_K, ICaT,
            ICaLCa_LR_jnc, ICaLCa_L0_jnc, ICaLNa_jnc, ICaLK_jnc, ICaLCa_iz, ICaLNa_iz, ICaLK_iz, ICaLCa_blk, ICaLNa_blk, ICaLK_blk,
            IbCa_iz, IbCa_blk, IK1, IKr, IKs_K_iz, IKs_Na_iz, IKs_K_blk, IKs_Na_blk, IKACh, IKpl, IKto_K_cyt, IKto_Na_cyt,
            IbNSC_Na, IbNSC_K, ILCCa_Na_iz, ILCCa_K_iz, ILCCa_Na_blk, ILCCa_K_blk, IKATP, INCX_iz, INCX_blk, INaK, IKur}
        ' Potential for each segment: ErevX from GHKNernst for GHK-form currents, and EK for
        ' currents written as G * (Vm - EK). The 0 entries for segments 39-41 are replaced with
        ' potentials derived from the slope.
        Dim E() As Double = {0, ErevNa, ErevK, ErevNa, ErevK, ErevNa, ErevK, ErevNa, ErevK, ErevCa_blk,
            ErevCa_LR, ErevCa_L0, ErevNa, ErevK, ErevCa_iz, ErevNa, ErevK, ErevCa_blk, ErevNa, ErevK,
            ErevCa_iz, ErevCa_blk, EK, EK, ErevK, ErevNa, ErevK, ErevNa, EK, ErevK, ErevK, ErevNa,
            ErevNa, ErevK, ErevNa, ErevK, ErevNa, ErevK, EK, 0, 0, 0, EK}
        ' Currents of segments 39-41 at Vm + dV (index 1) and at Vm (index 0).
        Dim v As Double = Vm
        ' x, y, z and d1..d3 absorb the outputs, so the current fields and state derivatives set
        ' by MembraneCurrentOrg stay as they were.
        Dim iz(1), blk(1), NaK(1), x, y, z, d1, d2, d3 As Double
        ' Index 1 (Vm + dV) runs first and index 0 (Vm) last, so the class fields these routines
        ' write, such as k1_NCX, alpha1 and KdNao_NaK, end with their values at the true Vm.
        For n As Integer = 1 To 0 Step -1
            ' calculateNCX reads the Vm field, so the voltage is set here and restored after the
            ' loop.
            Vm = v + n * dV
            calculateNCX(FrcNCX_iz, Nai, Cafree_iz, iz(n), x, y, E1NCX_iz, I1NCX_iz, I2NCX_iz, d1, d2, d3)
            calculateNCX(FrcNCX_blk, Nai, Cafree_blk, blk(n), x, y, E1NCX_blk, I1NCX_blk, I2NCX_blk, d1, d2, d3)
            calculateNaKSimple(Vm, Nai, Ki, MgATP_cyt, MgADP_cyt, NaK(n), x, y, z, P1_6_NaK, P7_NaK, P8_13_NaK, d1, d2, d3)
        Next
        Vm = v
        ' Slope conductance by forward difference. For example, NaK at 1.00 pA/pF at Vm and 1.02
        ' at Vm + 0.2 gives 0.1 pA/pF per mV.
        Dim slope() As Double = {0, (iz(1) - iz(0)) / dV, (blk(1) - blk(0)) / dV, (NaK(1) - NaK(0)) / dV}
        For K As Integer = 1 To numX
            If K >= 39 And K <= 41 Then
                DA(2, K) = slope(K - 38)
                ' Potential chosen so that slope * (Vm - E) reproduces the current: 1.00 pA/pF
                ' with slope 0.1 gives E = Vm - 10 mV. A zero slope divides by zero.
                DA(4, K) = Vm - current(K) / DA(2, K)
            Else
                DA(4, K) = E(K)
                ' For GHK currents this gives permeability times dGHK, because Erev = Vm -
                ' GHK/dGHK; for EK currents it gives back the conductance. Vm equal to E divides
                ' by zero.
                DA(2, K) = current(K) / (Vm - E(K))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets Iapl_blk to Samplitude inside either test window and to 0 elsewhere; t is only read.
    ''' </summary>
    Public Sub Iclampsub(ByRef t As Double)
        Iapl_blk = 0
        If t >= ItestOn And t < ItestOff Then
            Iapl_blk = Samplitude
        ElseIf t >= ItestOn + 15000 And t < ItestOff + 15000 Then
            Iapl_blk = Samplitude
        Else : Iapl_blk = 0
        End If
    End Sub
    Public Sub Vclampsub(ByRef t As Double, ByVal dt As Double, ByVal vtest As Double)
        ' Voltage-clamp gain 1/(100 dt), which is 0.2 per ms at dt 0.05.
        Dim tconst As Double = 1 / (dt * 100)
        If t >= VtestOn And t < VtestOff Then   ' t  msec  :  2/3/2016
            ' With this Iapl_blk, MembranePotential's dVmdt = -Itot_cell - Iapl_blk becomes
            ' (target - Vm) * tconst, provided Itot_cell has not changed in between. For example,
            ' Vm -50, target 0 and dt 0.05 give 10 mV/ms, a relaxation with time constant 100 dt.
            Iapl_blk = -Itot_cell - (vtest - Vm) * tconst
        Else
            Iapl_blk = -Itot_cell - (Vhold - Vm) * tconst
        End If

    End Sub

    ''' <summary>
    ''' Computes every membrane current part and the gating derivatives from the present states, in
    ''' the order each routine's inputs require.
    ''' </summary>
    Public Sub MembraneCurrentOrg()

        ' Must come first: every GHK current below reads GHKNa, GHKK or a GHKCa factor, and the K
        ' currents read EK.
        NernstGHK() '/complete
        ' Updates the INa transfer amounts; calculateINamag then reads the open fractions O_TM and
        ' O_LM.
        calculateINarate()
        calculateINamag(GHKNa, GHKK, INaT_Na_cyt, INaT_K_cyt, INaL_Na_cyt, INaL_K_cyt)
        INaT = INaT_Na_cyt + INaT_K_cyt
        INaL = INaL_Na_cyt + INaL_K_cyt
        INa = INaT + INaL
        calculateICaLslowGate()
        ' kcoVm must be set before the Ca-gate rates, which multiply it.
        calculateICaLVmgate(kcoVm, kocVm)
        ' The Eta rates give kccco and kocoo, the Ca-gate recovery for the four-state models and
        ' the CaRU.
        calculateICaLEta(kccco, kocoo)
        ' Closing from the open state uses Ca_loc near the open channel; closing from Yco uses the
        ' compartment's free Ca.
        calculateICaLCagate(Ca_loc_iz, koooc_iz)
        calculateICaLCagate(Cafree_iz, kcocc_iz)
        calculateICaLCagate(Ca_loc_blk, koooc_blk)
        calculateICaLCagate(Cafree_blk, kcocc_blk)
        izblkLCC_dydt()
        ' Only Yoo conducts; the fractions 0.45 and 0.4 weight the iz and bulk LCC populations.
        calculateICaL4stateAmp(FrcCaL_iz, Yoo_iz, GHKCa_iz, GHKNa, GHKK, ICaLCa_iz, ICaLNa_iz, ICaLK_iz)
        calculateICaL4stateAmp(FrcCaL_blk, Yoo_blk, GHKCa_blk, GHKNa, GHKK, ICaLCa_blk, ICaLNa_blk, ICaLK_blk)
        ' The jnc terms here hold the values from the last CaRU_IonFluxes call, which SRCadynamics
        ' runs after this routine.
        ICaL = ICaLCa_LR_jnc + ICaLCa_L0_jnc + ICaLNa_jnc + ICaLK_jnc +
            ICaLCa_iz + ICaLNa_iz + ICaLK_iz +
            ICaLCa_blk + ICaLNa_blk + ICaLK_blk
        ICaL_jnc = ICaLCa_LR_jnc + ICaLCa_L0_jnc + ICaLNa_jnc + ICaLK_jnc
        ICaL_iz = ICaLCa_iz + ICaLNa_iz + ICaLK_iz
        ICaL_blk = ICaLCa_blk + ICaLNa_blk + ICaLK_blk
        ' ICaT is entirely bulk and enters ItotCa_blk.
        calculateICaT(GHKCa_blk, ICaT_blk)
        ICaT = ICaT_blk
        calculateIst(Cafree_blk)
        calculateIha()
        ' EK and Pbspm are passed by value; the spermine-block derivative comes back in dPbspmdt.
        calculateIK1(EK, Pbspm, dPbspmdt)
        IK1 = IK1_K_cyt
        calculateIKur()
        calculateIKr()
        IKr = IKr_K_cyt
        ' Both compartments share one voltage gate, Ov_IKs; only their Ca-dependent states differ.
        VgateIKs(Ov_IKs, dOv_IKsdt)
        calculateIKs(Cafree_iz, Frc_iz, Ov_IKs, C2IKs_iz, OcIKs_iz, dOcIKs_izdt, dC2IKs_izdt, pO_IKs_iz)
        ' calculateIKs writes the shared IKs_K and IKs_Na fields, so each result is copied out
        ' before the next call overwrites them.
        IKs_K_iz = IKs_K
        IKs_Na_iz = IKs_Na
        IKs_iz = IKs_K_iz + IKs_Na_iz
        calculateIKs(Cafree_blk, Frc_blk, Ov_IKs, C2IKs_blk, OcIKs_blk, dOcIKs_blkdt, dC2IKs_blkdt, pO_IKs_blk)
        IKs_K_blk = IKs_K
        IKs_Na_blk = IKs_Na
        IKs_blk = IKs_K_blk + IKs_Na_blk
        IKs = IKs_iz + IKs_blk
        calculateIKtoEndo(IKto_K_cyt, IKto_Na_cyt, y1_IKto, y2_IKto, dy1_IKtodt, dy2_IKtodt)
        IKto = IKto_K_cyt + IKto_Na_cyt
        calculateIKACh()
        calculateIKpl()
        calculateIbNSC(GHKNa, GHKK)
        calculateIbCa(GHKCa_blk, IbCa_blk)
        calculateIbCa(GHKCa_iz, IbCa_iz)
        IbCa = IbCa_blk + IbCa_iz
        calculateIL_Ca(Frc_iz, Cafree_iz, ILCCa_Na_iz, ILCCa_K_iz, ILCCa_iz)
        calculateIL_Ca(Frc_blk, Cafree_blk, ILCCa_Na_blk, ILCCa_K_blk, ILCCa_blk)
        ILCCa = ILCCa_Na_iz + ILCCa_K_iz + ILCCa_Na_blk + ILCCa_K_blk
        ILCCa_iz = ILCCa_Na_iz + ILCCa_K_iz
        ILCCa_blk = ILCCa_Na_blk + ILCCa_K_blk
        calculateIKATP()
        ' The pump state derivatives are written here; calculateSegments calls calculateNaKSimple
        ' with throwaway outputs, so these stay.
        calculateNaK(Nai, Ki, MgATP_cyt, MgADP_cyt, INaK, INaK_Na_cyt, INaK_K_cyt, dATP_NaK, P1_6_NaK, P7_NaK, P8_13_NaK, dP1_6_NaKdt, dP7_NaKdt, dP8_13_NaKdt)
        ' Exchanger with frc 0.1 in iz and 0.9 in bulk, each with its own free Ca and its own
        ' state set.
        calculateNCX(FrcNCX_iz, Nai, Cafree_iz, INCX_iz, INCXNa_iz, INCXCa_iz, E1NCX_iz, I1NCX_iz, I2NCX_iz, dE1NCX_izdt, dI1NCX_izdt, dI2NCX_izdt)
        INCXNa_iz = 3 * INCX_iz
        INCXCa_iz = -2 * INCX_iz
        calculateNCX(FrcNCX_blk, Nai, Cafree_blk, INCX_blk, INCXNa_blk, INCXCa_blk, E1NCX_blk, I1NCX_blk, I2NCX_blk, dE1NCX_blkdt, dI1NCX_blkdt, dI2NCX_blkdt)
        INCXNa_blk = 3 * INCX_blk
        INCXCa_blk = -2 * INCX_blk
        ' 3I - 2I in each compartment, so this equals INCX_iz + INCX_blk.
        INCX = INCXNa_iz + INCXCa_iz + INCXNa_blk + INCXCa_blk

    End Sub

    ''' <summary>
    ''' Sums the current parts by ion and compartment and sets dVmdt; a pA/pF current density gives
    ''' mV/ms.
    ''' </summary>
    Public Sub MembranePotential(ByVal sweepTime As Double)  ''/total currents and also return dVmdt.
        ' Only the CaRU LCC Ca reaches the junction; background Ca, NCX and ICaT are placed in iz
        ' or bulk.
        ItotCa_jnc = (ICaLCa_LR_jnc + ICaLCa_L0_jnc)     ' pA/pF   1/2/2018
        ItotCa_iz = ICaLCa_iz + IbCa_iz +
                    INCXCa_iz   ' pA/pF
        ItotCa_blk = ICaLCa_blk + IbCa_blk + ICaT +
                    INCXCa_blk ' pA/pF
        ' Every Na part, including the Na carried by LCC, IKs, Ito, INaK, NCX and the nonselective
        ' currents, feeds one cytosolic Na pool.
        ItotNa_cyt = ICaLNa_jnc + ICaLNa_iz + ICaLNa_blk +
                    (INCXNa_iz + INCXNa_blk) +
                    (IKs_Na_iz + IKs_Na_blk) +
                     INaT_Na_cyt + INaL_Na_cyt + INaK_Na_cyt +
                     IKto_Na_cyt + IbNSC_Na +
                     ILCCa_Na_iz + ILCCa_Na_blk +
                     Ist_Na + Iha_Na ' pA/pF

        ItotK_cyt = ICaLK_jnc + ICaLK_iz + ICaLK_blk +
                                 IK1 + IKur + IKr +
                                 (IKs_K_iz + IKs_K_blk) +
                                 INaT_K_cyt + INaL_K_cyt +
                                 IKto_K_cyt + IKpl + INaK_K_cyt + IKATP + IbNSC_K +
                                 ILCCa_K_iz + ILCCa_K_blk + IKACh +
                                 Ist_K + Iha_K ' pA/pF
        Itot_Ca = ItotCa_jnc + ItotCa_iz + ItotCa_blk
        Itot_Na = ItotNa_cyt
        Itot_K = ItotK_cyt
        Itot_cell = Itot_Ca + Itot_Na + Itot_K
        ' Inward (negative) currents depolarise; Iapl_blk enters with the same sign as membrane
        ' current.
        dVmdt = -Itot_cell - Iapl_blk
    End Sub
    ''' <summary>
    ''' Converts current densities to concentration rates as pA/pF * Cm / (zF) per volume. For
    ''' example, ItotCa_blk of -1 pA/pF adds 32 / (2 * 96.4867) / 1631.5 = 1.0e-4 mM/ms to bulk Ca.
    ''' </summary>
    Public Sub dIonConcdt()
        ' Each flux appears with opposite signs in its two compartments, each divided by that
        ' compartment's volume, so the Ca amount is conserved: Jrel SRrl to jnc, JCa_jnciz jnc to
        ' iz, JCa_izblk iz to blk, JSERCA blk to SRup, and Jtrans_SR SRup to SRrl.
        dCatot_jncdt = (-ItotCa_jnc * Cm / (2 * Faraday) +
                        Jrel_SR - JCa_jnciz) / Vol_jnc
        dCatot_izdt = (-ItotCa_iz * Cm / (2 * Faraday) + JCa_jnciz - JCa_izblk) / Vol_iz
        dCatot_blkdt = (-ItotCa_blk * Cm / (2 * Faraday) - JSERCA + JCa_izblk) / Vol_blk
        ' One pA/pF of net Na current changes Nai by 32 / (1739.43 * 96.4867), about 1.9e-4 mM/ms.
        dNaidt = -Itot_Na * Cm / (Vol_cyt * Faraday)
        ' Iapl_blk is booked as K current, so a sustained applied current shifts Ki.
        dKidt = -(Itot_K + Iapl_blk) * Cm / (Vol_cyt * Faraday)
        dCa_SRupdt = (JSERCA - Jtrans_SR) / Vol_SRup
        dCato_SRrldt = (Jtrans_SR - Jrel_SR) / Vol_SRrl
    End Sub

    ''' <summary>
    ''' First-order relaxation of each bath value, closing BathDiffusion * dt of the gap per call.
    ''' At dt 0.05, Ko at 5.4 with newKo 10 rises by 4.6 * 2.5e-5 = 0.000115 mM per call. The field
    ''' dt is used, not the step passed to EulerIntegrationStd.
    ''' </summary>
    Public Sub extConcentrations()
        Cao = Cao + BathDiffusion * dt * (newCao - Cao)
        Nao = Nao + BathDiffusion * dt * (newNao - Nao)
        Ko = Ko + BathDiffusion * dt * (newKo - Ko)
        ' CSng because ACh is Single.
        ACh = CSng(ACh + BathDiffusion * dt * (newACh - ACh))
    End Sub


    ''' <summary>
    ''' CaBuffblk, CaBuffiz_Inst and CaBuffjnc_Inst set the free Ca that CaBoundaryDiffusion reads,
    ''' so diffusion comes last; CaBuffSR supplies Ca_SRrl for the nanodomain and the release flux.
    ''' </summary>
    Sub CaHomeostasis()
        CaBuffblk()
        CaBuffiz_Inst()
        CaBuffjnc_Inst()
        CaBuffSR()
        CaBoundaryDiffusion()
    End Sub
    ''' <summary>
    ''' TransferCaSR runs first so Jtrans_SR is current; CaRU_Rate and CaRU_dydt need the LCC rates
    ''' set in MembraneCurrentOrg.
    ''' </summary>
    Sub SRCadynamics()
        TransferCaSR(Ca_SRup, Ca_SRrl, Jtrans_SR)
        CaRU_Rate()  '3/23/2020
        CaRU_dydt()  '3/23/2020
        ' Produces the junction LCC current parts and Jrel_SR from the CaRU state fractions.
        CaRU_IonFluxes(Vm, FrcCaL_jnc, GHKNa, GHKK, ICaLCa_LR_jnc, ICaLCa_L0_jnc, ICaLNa_jnc, ICaLK_jnc, Jrel_SR)
        calculateSERCA(Cafree_blk, Ca_SRup, JSERCA, dATP_SERCA)
    End Sub
    ''' <summary>
    ''' Linear SR transfer: Ptrans times the uptake-to-release concentration difference.
    ''' </summary>
    Private Sub TransferCaSR(ByVal Ca_SRup As Double, ByVal Ca_SRrl As Double, ByRef Jtrans_SR As Double)
        Jtrans_SR = Ptrans * (Ca_SRup - Ca_SRrl) * freezeSR
    End Sub
    ''' <summary>
    ''' Three-state SERCA cycle solved at steady state: the net rate v = (k1 k2 k3 - km1 km2 km3) /
    ''' denom, where denom sums the nine two-rate products of a three-state cycle; JSERCA scales v.
    ''' </summary>
    Public Sub calculateSERCA(ByVal Cai As Double, ByVal Casr As Double, ByRef JSERCA As Double, ByRef dATP_SERCA As Double)
        Dim ksi, KdCai, KdCasr As Double
        Dim k1, k2, k3, km1, km2, km3 As Double
        Dim denom, v As Double
        ksi = 1.7
        KdCai = 0.0027
        KdCasr = 1.378
        k1 = 25900 * MgATP_cyt
        ' Cytosolic Ca activation with Hill coefficient 1.7: at Cai = 0.0027 mM, k2 = 1270, half
        ' its maximum. Cai of 0 makes the ratio infinite and k2 0.
        k2 = 2540 / (1 + (KdCai / Cai) ^ ksi)
        k3 = 5.35 / (1 + (Casr / KdCasr) ^ ksi)
        km1 = 0.1972 / (1 + (Cai / KdCai) ^ ksi)
        ' Luminal Ca drives the reverse step; Casr of 0 makes km2 0.
        km2 = 25435 * MgADP_cyt / (1 + (KdCasr / Casr) ^ ksi)
        km3 = 149 * Pifree_cyt
        denom = k2 * k3 + km1 * k3 + km1 * km2 + k1 * k3 + km2 * k1 + km2 * km3 + k1 * k2 + km3 * km1 + km3 * k2
        v = (k1 * k2 * k3 - km1 * km2 * km3) / denom * 6.86
        JSERCA = SERCAmag * ampISERCA * v / (2 * Faraday) * freezeSR / 1000
        ' One ATP per two Ca moved.
        dATP_SERCA = JSERCA / 2
    End Sub
    ''' <summary>
    ''' Reversal potentials, GHK driving factors and their Vm slopes for every ion and Ca location,
    ''' all at the present Vm.
    ''' </summary>
    Public Sub NernstGHK() ''' combined all nernst and ghk calculations together
        'calculate jnc
        GHKNernst(ECa_jnc, ErevCa_jnc, GHKCa_jnc, dGHKCa_jnc, Cafree_jnc, Cao, 2)
        'the combined conductance for the dyadic space
        GHKNernst(ECa_jnc, ErevCa_LR, GHKCa_LR, dGHKCa_LR, Ca_ndLR, Cao, 2)
        ' Each of the first three calls writes ECa_jnc, so it ends holding the Nernst value for
        ' Ca_ndL0.
        GHKNernst(ECa_jnc, ErevCa_L0, GHKCa_L0, dGHKCa_L0, Ca_ndL0, Cao, 2)
        'calculate iz
        GHKNernst(ECa_iz, ErevCa_iz, GHKCa_iz, dGHKCa_iz, Cafree_iz, Cao, 2)
        'calculate blk
        GHKNernst(ECa_blk, ErevCa_blk, GHKCa_blk, dGHKCa_blk, Cafree_blk, Cao, 2)
        'calculate GHKNa
        GHKNernst(ENa, ErevNa, GHKNa, dGHKNa, Nai, Nao, 1)
        'calculate GHKK
        GHKNernst(EK, ErevK, GHKK, dGHKK, Ki, Ko, 1)
    End Sub

    ''' <summary>
    ''' ES is the Nernst potential, GHKS the GHK driving factor in mM (zero at ES), and dGHKS its Vm
    ''' derivative. Erev is where the tangent to GHKS at Vm crosses zero; calculateSegments uses it.
    ''' For example, Ki 143.9, Ko 5.4 and z 1 give EK = 26.726 * ln(5.4 / 143.9) = -87.7 mV.
    ''' </summary>
    Public Sub GHKNernst(ByRef ES As Double, ByRef Erev As Double, ByRef GHKS As Double, ByRef dGHKS As Double, ByVal Si As Double, ByVal Se As Double, ByVal z As Double) ''/complete
        Dim fvz, expz As Double
        ES = RTF / z * Math.Log(Se / Si)
        ' Vm within 1e-5 of 0 is set to 1e-6 so that 1 - expz is not zero; this writes the shared
        ' Vm field.
        If Vm > -0.00001 And Vm < 0.00001 Then Vm = 0.000001
        fvz = z * Vm / RTF
        expz = Math.Exp(-fvz)
        GHKS = fvz * (Si - Se * expz) / (1 - expz)
        dGHKS = ((Si - Se * expz) / (1 - expz) +
                         (Se - Si) * fvz * expz / (1 - expz) ^ 2) / (RTF / z)

        ' At Vm = ES, GHKS is 0 and Erev equals Vm; elsewhere Erev differs from ES because GHK
        ' currents are not linear in Vm.
        Erev = Vm - GHKS / dGHKS
    End Sub


    ''' <summary>
    ''' The bulk buffers bind with finite on and off rates and are integrated in
    ''' EulerIntegrationStd.
    ''' </summary>
    Private Sub CaBuffblk()
        ' Free bulk Ca is the total minus the bound Ca. The troponin states are in uM and hold
        ' nCaBS (3) Ca each, hence the division by 1000.
        Cafree_blk = Catot_blk - (CaMCa + TnChCa + SRCa) - nCaBS * (TSCa3 + TSCa3W + TSCa3S) / 1000
        ' Mass action: on rate times free Ca times free sites, minus off rate times bound.
        dCaMCadt = KonCaM * Cafree_blk * (BtotCaM - CaMCa) -
                            KoffCaM * CaMCa
        dTnChCadt = KonTnCh * Cafree_blk * (BtotTnCh - TnChCa) -
                                KoffTnCh * TnChCa
        dSRCadt = KonSR * Cafree_blk * (BtotSR - SRCa) -
                            KoffSR * SRCa   ' Keffes et al. (2003)
    End Sub
    ''' <summary>
    ''' Two buffers in rapid equilibrium. Each pass sets free Ca = total / (1 + Lf/KdL + Hf/KdH) and
    ''' then the free sites from the new free Ca; the passes start from the last call's bound
    ''' amounts.
    ''' </summary>
    Private Sub CaBuffiz_Inst()
        Lf_iz = BtotL_iz - LCa_iz
        Hf_iz = BtotH_iz - HCa_iz
        Dim i As Long = 0

        ' Always ten passes, with no convergence test. For example, from empty buffers with Catot
        ' 0.119 the first pass gives 1.54e-4 mM. That leaves 0.144 of 0.2178 H sites free, and the
        ' next estimate rises to 2.26e-4 mM.
        Do
            Cafree_iz = Catot_iz /
                                (1 + Lf_iz / KdL_iz + Hf_iz / KdH_iz)
            Lf_iz = BtotL_iz / (1 + Cafree_iz / KdL_iz)
            Hf_iz = BtotH_iz / (1 + Cafree_iz / KdH_iz)
            i += 1
        Loop Until i >= 10
        ' The bound amounts are stored to start the next call's iteration.
        LCa_iz = BtotL_iz - Lf_iz
        HCa_iz = BtotH_iz - Hf_iz
    End Sub
    ''' <summary>
    ''' Same scheme as iz, with the larger junction totals.
    ''' </summary>
    Private Sub CaBuffjnc_Inst()
        Lf_jnc = BtotL_jnc - LCa_jnc
        Hf_jnc = BtotH_jnc - HCa_jnc
        Dim i As Double = 0

        Do
            ' Uses the iz dissociation constants KdL_iz and KdH_iz.
            Cafree_jnc = Catot_jnc /
                         (1 + Lf_jnc / KdL_iz + Hf_jnc / KdH_iz)
            Lf_jnc = BtotL_jnc / (1 + Cafree_jnc / KdL_iz)
            Hf_jnc = BtotH_jnc / (1 + Cafree_jnc / KdH_iz)
            i += 1
        Loop Until i >= 10
        LCa_jnc = BtotL_jnc - Lf_jnc
        HCa_jnc = BtotH_jnc - Hf_jnc
    End Sub

    ''' <summary>
    ''' Calsequestrin in rapid equilibrium: Catot = Ca + Btot Ca / (Kd + Ca) rearranges to Ca^2 +
    ''' (Btot - Catot + Kd) Ca - Kd Catot = 0, with Kd 0.65 mM, and the positive root is taken.
    ''' </summary>
    Private Sub CaBuffSR()
        Dim ha, a, b, c As Double
        ha = 0.65
        a = 1.0
        b = Btot_Csqn - Catot_SRrl + ha
        c = -ha * Catot_SRrl
        ' For example, Catot_SRrl 3.326 gives b 7.324 and c -2.162, so the root is (-7.324 +
        ' 7.892) / 2 = 0.284 mM free. With a nonnegative total, c is at most 0, so the square
        ' root's argument is at least b^2.
        Ca_SRrl = (-b + Math.Sqrt(b * b - 4 * a * c)) / (2 * a)
    End Sub


    Private Sub CaBoundaryDiffusion()
        ' A positive flux moves Ca from the first compartment into the second; dIonConcdt
        ' subtracts and adds it accordingly.
        JCa_jnciz = GCa_jnciz * (Cafree_jnc - Cafree_iz)
        A = Cafree_jnc - Cafree_iz
        JCa_izblk = GCa_izblk * (Cafree_iz - Cafree_blk)
        B = Cafree_iz - Cafree_blk
    End Sub
    ''' <summary>
    ''' Lumped four-state Na/K pump. Voltage-scaled dissociation constants give binding factors that
    ''' weight the step rates. The state derivatives come back ByRef, and the current is the net
    ''' flux of the P7 to P8_13 step.
    ''' </summary>
    Sub calculateNaK(ByVal Nai As Double, ByVal Ki As Double, ByVal MgATP_cyt As Double, ByVal MgADP_cyt As Double, ByRef INaK As Double, ByRef INaK_Na As Double, ByRef INaK_K As Double, ByRef dNATP_NaK As Double,
                     ByVal P1_6 As Double, ByVal P7 As Double, ByVal P8_13 As Double,
                     ByRef dP1_6dt As Double, ByRef dP7dt As Double, ByRef dP8_13dt As Double)
        Dim a1, a2, b1, b2, a3, b3, a4, b42 As Double
        Dim P14_15 As Double
        Dim f9, f12, re5, re1 As Double
        ' F Vm / (R T), which is Vm / RTF.
        fVm_NaK = Faraday * Vm / (R * tempK)
        KdNao_NaK = KdNae0_NaK * Math.Exp(dV_Nae_NaK * (fVm_NaK))
        KdNai_NaK = KdNai0_NaK * Math.Exp(dV_Nai_NaK * (fVm_NaK))
        KdKo_NaK = KdKe0_NaK * Math.Exp(dV_Ke_NaK * (fVm_NaK))  '20110414
        KdKi_NaK = KdKi0_NaK * Math.Exp(dV_Ki_NaK * (fVm_NaK))
        ' Binding ratios a1 (Na in), b1 (Na out), a2 (K in) and b2 (K out); each rises as its Kd
        ' falls with Vm.
        a1 = Nai / KdNai_NaK
        b1 = Nao / KdNao_NaK
        a2 = Ki / KdKi_NaK
        b2 = Ko / KdKo_NaK
        ' Forward Na step weighted by the occupancy of 3 Na over the combined partition (1+a1)^3 +
        ' (1+a2)^2 - 1, which re1 shares.
        a3 = k1p_NaK * a1 ^ 3 / ((1 + a1) ^ 3 + (1 + a2) ^ 2 - 1)
        b3 = k2p_NaK
        a4 = k3p_NaK * b2 ^ 2 / ((1 + b1) ^ 3 + (1 + b2) ^ 2 - 1)
        ' MgATP saturation with KdMgATP_NaK 0.6 mM; at 6.64 mM the factor is 0.917.
        b42 = k4p_NaK * MgATP_cyt / KdMgATP_NaK / (1 + MgATP_cyt / KdMgATP_NaK)

        f9 = k1m_NaK * MgADP_cyt
        f12 = k2m_NaK * b1 ^ 3 / ((1 + b1) ^ 3 + (1 + b2) ^ 2 - 1)
        re5 = k3m_NaK * Pifree_cyt * H_cyt / (1 + MgATP_cyt / KdMgATP_NaK)
        re1 = k4m_NaK * a2 ^ 2 / ((1 + a1) ^ 3 + (1 + a2) ^ 2 - 1)
        ' Fourth state as the remainder, so the four occupancies sum to 1.
        P14_15 = 1 - P1_6 - P7 - P8_13
        Dim re3 As Double
        ' Net flux through the P7 - P8_13 step; at steady state every step of the cycle carries
        ' this flux, so it serves as the cycle rate.
        re3 = b3 * P7 - f12 * P8_13
        dP1_6dt = -a3 * P1_6 + f9 * P7 + b42 * P14_15 - re1 * P1_6
        dP7dt = -b3 * P7 + f12 * P8_13 + a3 * P1_6 - f9 * P7
        dP8_13dt = -a4 * P8_13 + re5 * P14_15 + b3 * P7 - f12 * P8_13

        ' J is assigned as output value
        Dim J As Double = re3
        INaK = maxINaK * J * INaKmag * crf_NaK
        INaK_Na = stoiNa_NaK * INaK
        INaK_K = stoiK_NaK * INaK
        ' ATP use rate at one ATP per cycle: current times Cm over F.
        dNATP_NaK = INaK * Cm / Faraday
    End Sub
    ''' <summary>
    ''' Same pump model as calculateNaK but with the voltage passed as v, so calculateSegments can
    ''' evaluate it at Vm + dV; it also writes fVm_NaK and the Kd fields.
    ''' </summary>
    Sub calculateNaKSimple(ByVal v As Double, ByVal Nai As Double, ByVal Ki As Double, ByVal MgATP_cyt As Double, ByVal MgADP_cyt As Double, ByRef INaK As Double, ByRef INaK_Na As Double, ByRef INaK_K As Double, ByRef dNATP_NaK As Double,
                     ByVal P1_6 As Double, ByVal P7 As Double, ByVal P8_13 As Double,
                     ByRef dP1_6dt As Double, ByRef dP7dt As Double, ByRef dP8_13dt As Double)
        Dim a1, a2, b1, b2, a3, b3, a4, b42 As Double
        Dim P14_15 As Double
        Dim f9, f12, re5, re1 As Double
        fVm_NaK = Faraday * v / (R * tempK)
        KdNao_NaK = KdNae0_NaK * Math.Exp(dV_Nae_NaK * (fVm_NaK))
        KdNai_NaK = KdNai0_NaK * Math.Exp(dV_Nai_NaK * (fVm_NaK))
        KdKo_NaK = KdKe0_NaK * Math.Exp(dV_Ke_NaK * (fVm_NaK))  '20110414
        KdKi_NaK = KdKi0_NaK * Math.Exp(dV_Ki_NaK * (fVm_NaK))
        a1 = Nai / KdNai_NaK
        b1 = Nao / KdNao_NaK
        a2 = Ki / KdKi_NaK
        b2 = Ko / KdKo_NaK
        a3 = k1p_NaK * a1 ^ 3 / ((1 + a1) ^ 3 + (1 + a2) ^ 2 - 1)
        b3 = k2p_NaK
        a4 = k3p_NaK * b2 ^ 2 / ((1 + b1) ^ 3 + (1 + b2) ^ 2 - 1)
        b42 = k4p_NaK * MgATP_cyt / KdMgATP_NaK / (1 + MgATP_cyt / KdMgATP_NaK)

        f9 = k1m_NaK * MgADP_cyt
        f12 = k2m_NaK * b1 ^ 3 / ((1 + b1) ^ 3 + (1 + b2) ^ 2 - 1)
        re5 = k3m_NaK * Pifree_cyt * H_cyt / (1 + MgATP_cyt / KdMgATP_NaK)
        re1 = k4m_NaK * a2 ^ 2 / ((1 + a1) ^ 3 + (1 + a2) ^ 2 - 1)
        P14_15 = 1 - P1_6 - P7 - P8_13
        Dim re3 As Double
        re3 = b3 * P7 - f12 * P8_13
        dP1_6dt = -a3 * P1_6 + f9 * P7 + b42 * P14_15 - re1 * P1_6
        dP7dt = -b3 * P7 + f12 * P8_13 + a3 * P1_6 - f9 * P7
        dP8_13dt = -a4 * P8_13 + re5 * P14_15 + b3 * P7 - f12 * P8_13

        ' J is assigned as output value
        Dim J As Double = re3
        INaK = maxINaK * J * INaKmag * crf_NaK
        INaK_Na = stoiNa_NaK * INaK
        INaK_K = stoiK_NaK * INaK
        dNATP_NaK = INaK * Cm / Faraday
    End Sub
    ''' <summary>
    ''' Feedback on the pump scale: Nai above stdNai 6.1 raises crf_NaK; for example, Nai 6.2 adds
    ''' 0.03 per call.
    ''' </summary>
    Public Sub RegulatemaxINaK()
        crf_NaK -= (stdNai - Nai) * 0.3
    End Sub

    ''' <summary>
    ''' Feedback on the exchanger scale: totalCai below 79 lowers crf_NCX by 0.008 per unit of
    ''' deficit on each call; for example, 78 gives -0.008.
    ''' </summary>
    Public Sub RegulateCaitotal()
        crf_NCX -= (stdtotCai - totalCai) * 0.008 'note the correspondence between totalCai and crf_NCX, it is very sensitive
    End Sub
    ''' <summary>
    ''' Four-state exchanger (E1, I1, I2 and E3 as remainder). Na and Ca binding fractions on each
    ''' side, allosteric Ca activation of the inactivation rates and voltage-dependent transport
    ''' rates give the state derivatives and a current equal to the net E1-to-E3 transport.
    ''' </summary>
    Sub calculateNCX(ByVal frc As Double, ByVal Nai As Double, ByVal Cai As Double, ByRef INCX As Double,
                     ByRef INCX_Na As Double, ByRef INCX_Ca As Double, ByVal E1_NCX As Double, ByVal I1_NCX As Double,
                     ByVal I2_NCX As Double, ByRef dE1_NCXdt As Double, ByRef dI1_NCXdt As Double, ByRef dI2_NCXdt As Double)
        Dim E3 As Double
        ' E3 is the remainder, so the four fractions sum to 1.
        E3 = 1 - E1_NCX - I1_NCX - I2_NCX
        '20160718
        E2Na = 1 / (1 + ((KmNao_NCX / Nao) ^ nHNa_NCX) * (1 + Cao / KmCao_NCX))
        ' Outside binding fractions, with Na and Ca competing for the same carrier. For example,
        ' Nao 145 and Cao 1.8 give E2Na = 1 / (1 + 0.2197 * 2.304) = 0.664.
        E2Ca = 1 / (1 + (KmCao_NCX / Cao) * (1 + (Nao / KmNao_NCX) ^ nHNa_NCX))
        ' Inside fractions; Nai or Cai of 0 drives the matching ratio to infinity and that binding
        ' fraction to 0 without raising an error.
        E1Na = 1 / (1 + ((KmNai_NCX / Nai) ^ nHNa_NCX) * (1 + Cai / KmCai_NCX))
        E1Ca = 1 / (1 + (KmCai_NCX / Cai) * (1 + (Nai / KmNai_NCX) ^ nHNa_NCX))
        fCaina = Cai / (Cai + Kmact_NCX)
        ' Each inactivation rate blends its Ca-activated and Ca-free value by fCaina; alpha1 also
        ' requires Na bound inside.
        alpha1 = E1Na * (fCaina * a1on_NCX + (1 - fCaina) * a1off_NCX)
        beta1 = fCaina * b1on_NCX + (1 - fCaina) * b1off_NCX
        alpha2 = fCaina * a2on_NCX + (1 - fCaina) * a2off_NCX
        beta2 = fCaina * b2on_NCX + (1 - fCaina) * b2off_NCX
        ' Voltage enters only through k1 and k2; k3 and k4 are fixed.
        k1_NCX = Math.Exp(partition_NCX * Vm / RTF)
        k2_NCX = Math.Exp((partition_NCX - 1) * Vm / RTF)
        ' alphaE returns carrier from E3 to E1 and betaE moves E1 to E3; both sum over the Na- and
        ' Ca-loaded forms.
        alphaE = (k2_NCX * E2Na + k4_NCX * E2Ca)
        betaE = (k1_NCX * E1Na + k3_NCX * E1Ca)

        ' E1 gains from E3 and from recovery of I1 and I2, and it loses by transport and by both
        ' inactivations.
        dE1_NCXdt = E3 * alphaE + I1_NCX * beta1 + I2_NCX * beta2 - E1_NCX * (betaE + alpha1 + alpha2)
        dI1_NCXdt = E1_NCX * alpha1 - I1_NCX * beta1
        dI2_NCXdt = E1_NCX * alpha2 - I2_NCX * beta2
        ' Net current: Na-loaded forward transport minus its reverse, times frc, maxINCX, INCXmag
        ' and crf_NCX.
        INCX = frc * maxINCX * INCXmag * (k1_NCX * E1Na * E1_NCX - k2_NCX * E2Na * E3) * crf_NCX
        ' 3 Na for 2 Ca: the parts are 3I and -2I, which sum to I.
        INCX_Na = 3 * INCX
        INCX_Ca = -2 * INCX

    End Sub


    ''' <summary>
    ''' Plateau K current: the GHK K factor times (Vm + 38) / (1 - exp(-(Vm + 38) / 30)), a weight
    ''' that grows with depolarisation.
    ''' </summary>
    Public Sub calculateIKpl()
        Dim plateauVshift As Double = 38
        Dim plateauFcriticalV As Double = 30
        P_Kpl = orgP_Kpl * IKplmag * ((Ko / 5.4) ^ 0.16) / Cm   '20110522
        ' At exactly -38 mV the weight is 0/0, so a fixed factor replaces it; nearby values still
        ' use the formula.
        If Vm = -plateauVshift Then
            IKpl = P_Kpl * GHKK * 13.0077
        Else : IKpl = P_Kpl * GHKK * (Vm + plateauVshift) / (1 - Math.Exp(-(Vm + plateauVshift) / plateauFcriticalV))
        End If
    End Sub

    ''' <summary>
    ''' Background nonselective current: the Na and K parts are each permeability times GHK factor,
    ''' with K at 0.4 of Na.
    ''' </summary>
    Public Sub calculateIbNSC(ByVal NaCF As Double, ByVal KCF As Double)
        IbNSC_Na = P_bnscNa * IbNSCmag * NaCF * IbNSCsf
        IbNSC_K = P_bnscK * IbNSCmag * KCF * IbNSCsf
        IbNSC = IbNSC_Na + IbNSC_K
    End Sub
    Public Sub calculateIbCa(ByVal CaCF As Double, ByRef IbCa As Double)
        ' Factor 2 for divalent Ca.
        IbCa = 2 * P_bCa * CaCF
    End Sub

    ' I_L Ca2+ current, an empirical curve; Na and K driving forces are included.
    Public Sub calculateIL_Ca(ByVal frc As Double, ByVal ca As Double, ByRef ILCCa_Na As Double, ByRef ILCCa_K As Double, ByRef ILCCa As Double)
        ' Ca activation Hill factor 1 / (1 + (0.0012 / ca)^3): 0.5 at 0.0012 mM and 0 at ca = 0.
        ILCCa_Na = frc * PLCCa * GHKNa / (1 + (0.0012 / ca) ^ 3)
        ILCCa_K = frc * PLCCa * GHKK / (1 + (0.0012 / ca) ^ 3)
        ILCCa = ILCCa_Na + ILCCa_K
    End Sub

    'I_CaT (expanded)
    Public Sub calculateICaT(ByVal CaCF As Double, ByRef ICaT As Double)
        ' Activation d and inactivation f rates, each a double exponential in Vm.
        dalfa_CaT = 1 / (0.019 * Math.Exp(Vm / -5.6) + 0.82 * Math.Exp(Vm / -250))
        dbeta_CaT = 1 / (40 * Math.Exp(Vm / 6.3) + 1.5 * Math.Exp(Vm / 10000))
        falfa_CaT = 1 / (62000 * Math.Exp(Vm / 10.1) + 30 * Math.Exp(Vm / 3000))
        fbeta_CaT = 1 / (0.0006 * Math.Exp(Vm / -6.7) + 1.2 * Math.Exp(Vm / -25))
        ' First-order gate kinetics: opening rate times the closed fraction minus closing rate
        ' times the open fraction.
        dd_CaTdt = dalfa_CaT * (1 - d_CaT) - dbeta_CaT * d_CaT
        df_CaTdt = falfa_CaT * (1 - f_CaT) - fbeta_CaT * f_CaT
        pO_CaT = d_CaT * f_CaT
        ' With ICaTsf at its default 0 this is 0, so ICaT is zero although the gates still evolve.
        ICaTInf = 2 * PCaT * CaCF * ICaTmag * ICaTsf
        ICaT = ICaTInf * pO_CaT
    End Sub
    ''' <summary>
    ''' Gates frozen: the derivatives are set to 0 and the stored pO_CaT is reused; ICaTsf is not
    ''' applied here.
    ''' </summary>
    Public Sub calculateICaTSimple()
        dd_CaTdt = 0
        df_CaTdt = 0
        ICaTInf = 2 * PCaT * GHKCa_blk * ICaTmag
        ICaT = ICaTInf * pO_CaT
    End Sub

    ' I_st (sustained K current + sustained Na current: instantaneous I-V relationship of Ist is used here.)
    Public Sub calculateIst(ByVal Caf_cyt As Double)
        ' Ist activation d, inactivation f and ultraslow us gates, each first order; vShift_st
        ' shifts the d and f rates.
        alfad_st = 1 / (0.15 * Math.Exp((Vm - vShift_st) / -11) + 0.2 * Math.Exp((Vm - vShift_st) / -700))
        betad_st = 1 / (16 * Math.Exp((Vm - vShift_st) / 8) + 15 * Math.Exp((Vm - vShift_st) / 50))
        dd_stdt = alfad_st * (1 - d_st) - betad_st * d_st

        'G.Jordan et al. 1999 (Model 3)
        alfaf_st = 1 / (3100 * Math.Exp((Vm - vShift_st) / 13) + 700 * Math.Exp((Vm - vShift_st) / 70))
        ' Inactivation speeds up with bulk free Ca; the added term 2.5 Caf / (1 + exp(-Vm / 5)) is
        ' half of 2.5 Caf at 0 mV.
        betaf_st = 1 / (95 * Math.Exp((Vm - vShift_st) / -10) + 50 * Math.Exp((Vm - vShift_st) / -700)) +
                    Caf_cyt * 2.5 / (1 + Math.Exp(Vm / -5))  'edited on 09/30/2016.  was (Vm/(-8.0)))
        df_stdt = alfaf_st * (1 - f_st) - betaf_st * f_st
        'Updated on 2006.05.22
        alfaus_st = 1 / (400000 * Math.Exp(Vm / 9) + 60 * Math.Exp(Vm / 65))
        betaus_st = 1 / (700 * Math.Exp(Vm / -14) + 60 * Math.Exp(Vm / -65.0))
        dus_stdt = alfaus_st * (1 - us_st) - betaus_st * us_st

        ' The Na and K parts share the gating product; K uses RstK 0.585 times the Na
        ' permeability.
        IstNainf = originalPstNa * GHKNa * Pstmag * Istsf
        IstKinf = RstK * originalPstNa * GHKK * Pstmag * Istsf

        pO_Ist = d_st * f_st * us_st
        Ist_Na = IstNainf * pO_Ist
        Ist_K = IstKinf * pO_Ist
        Ist = Ist_Na + Ist_K
    End Sub
    ''' <summary>
    ''' Variant that evaluates the f-gate rates at tgVm (the argument, not the field) and the d gate
    ''' at Vm, and holds us_st fixed.
    ''' </summary>
    Public Sub calculateIstSimple(ByVal tgVm As Double)
        alfad_st = 1 / (0.15 * Math.Exp((Vm - vShift_st) / -11) + 0.2 * Math.Exp((Vm - vShift_st) / -700))
        betad_st = 1 / (16 * Math.Exp((Vm - vShift_st) / 8) + 15 * Math.Exp((Vm - vShift_st) / 50))
        dd_stdt = alfad_st * (1 - d_st) - betad_st * d_st

        'G.Jordan et al. 1999 (Model 3)
        alfaf_st = 1 / (3100 * Math.Exp((tgVm - vShift_st) / 13) + 700 * Math.Exp((tgVm - vShift_st) / 70))
        betaf_st = 1 / (95 * Math.Exp((tgVm - vShift_st) / -10) + 50 * Math.Exp((tgVm - vShift_st) / -700)) +
                    Cafree_blk * 2.5 / (1 + Math.Exp(tgVm / -5))
        df_stdt = alfaf_st * (1 - f_st) - betaf_st * f_st
        dus_stdt = 0

        IstNainf = originalPstNa * GHKNa * Pstmag * Istsf
        IstKinf = RstK * originalPstNa * GHKK * Pstmag * Istsf

        pO_Ist = us_st * d_st * f_st
        Ist_Na = IstNainf * pO_Ist
        Ist_K = IstKinf * pO_Ist
        Ist = Ist_Na + Ist_K
    End Sub
    ' I_ha
    ' H.Zhang et al. Biophys.J.2005 (Updated)
    Public Sub calculateIha()
        ' With the default shift, every Iha rate is evaluated at Vm + 10.
        Dim dum As Double = (Vm - vshift_ha)
        alfaf_ha = 1 / (3500 * Math.Exp(dum / 16.8) + 0.3 * Math.Exp(dum / 400))
        betaf_ha = 1 / (4 * Math.Exp(dum / -14) + 2 * Math.Exp(dum / -400))
        myuf_ha = 1 / (45000000 * Math.Exp(dum / 8.7) + 500 * Math.Exp(dum / 200))
        Lamdaf_ha = CSng(1 / (10.5 * Math.Exp(dum / -16.4) + 0.4 * Math.Exp(dum / -400)))
        ' Chain C1 - C2 - O1 - O2 - fifth state, where the fifth state is 1 minus the four stored
        ' ones.
        dC1_hadt = Lamdaf_ha * C2_ha - myuf_ha * C1_ha
        dC2_hadt = myuf_ha * C1_ha + betaf_ha * O1_ha - (Lamdaf_ha + alfaf_ha) * C2_ha
        dO1_hadt = alfaf_ha * C2_ha + betaf_ha * O2_ha - (betaf_ha + alfaf_ha) * O1_ha
        dO2_hadt = alfaf_ha * O1_ha + betaf_ha * (1 - C1_ha - C2_ha - O1_ha - O2_ha) - (alfaf_ha + betaf_ha) * O2_ha
        ' The open probability counts O1, O2 and the fifth state.
        pO_ha = 1 - C1_ha - C2_ha
        Iha_K = originalPKha * Ihamag * GHKK * pO_ha * Ihasf
        Iha_Na = originalPNaha * Ihamag * GHKNa * pO_ha * Ihasf
        Iha = Iha_Na + Iha_K
    End Sub
    ''' <summary>
    ''' IKur: three activation gates ua and one inactivation gate ui, with both rates run at 3 times
    ''' their base expressions.
    ''' </summary>
    Public Sub calculateIKur()
        ' Wagner and Irvine et al. 1994 (Updated)
        aua = 1 / (0.65 * (Math.Exp(-(Vm + 19) / 8.5) + Math.Exp(-(Vm - 21) / 59)))
        bua = 1 / (0.65 * (2.5 + Math.Exp((Vm + 91) / 17)))   ' Wagner and Irvine et al. 1994
        aui = 1 / (21 + Math.Exp(-(Vm - 185) / 28))
        bui = Math.Exp((Vm - 158) / 16)
        duadt = 3.0 * aua * (1 - ua) - 3.0 * bua * ua   ' 20150103
        duidt = 3.0 * aui * (1 - ui) - 3.0 * bui * ui           ' 20150103
        pO_IKur = ua ^ 3 * ui
        GKur = orgGKur * IKurmag * IKursf
        ' The extra factor 1 + 1/(1 + exp(-(Vm - 30)/59)) runs from 1 to 2 and is 1.5 at 30 mV; it
        ' multiplies the linear driving force Vm - EK.
        IKur = GKur * (1.0 + 1.0 / (1.0 + Math.Exp(-(Vm - 30.0) / 59))) * pO_IKur * (Vm - EK)
    End Sub
    ''' <summary>
    ''' Gates frozen; reuses the stored ua and ui through pO_IKur.
    ''' </summary>
    Public Sub calculateIKurSimple()
        duadt = 0
        duidt = 0
        GKur = orgGKur * IKurmag * IKursf
        IKur = GKur * (1.0 + 1.0 / (1.0 + Math.Exp(-(Vm - 30.0) / 59))) * pO_IKur * (Vm - EK)
    End Sub
    ' I_K1
    Public Sub calculateIK1(ByVal EK As Double, ByVal Pbspm As Double, ByRef dPbspmdt As Double)
        ' Mg block per site: alphaMg unblocks and betaMg blocks in proportion to Mg_cyt; both
        ' depend on Vm - EK.
        alphaMg = 12 * Math.Exp(-0.025 * (Vm - EK))
        betaMg = 28 * Mg_cyt * Math.Exp(0.025 * (Vm - EK))
        ' Equilibrium free and blocked probabilities p and q for each of three independent sites.
        Dim single_mgbdisso As Double = alphaMg / (alphaMg + betaMg)
        Dim single_mgudisso As Double = betaMg / (alphaMg + betaMg)
        poMg2 = 3 * single_mgbdisso * single_mgudisso * single_mgudisso
        poMg1 = 3 * single_mgbdisso * single_mgbdisso * single_mgudisso
        ' All three sites free gives p^3; poMg1 and poMg2 have one and two sites blocked.
        po_Mggate = single_mgbdisso * single_mgbdisso * single_mgbdisso
        ' The sublevels are weighted 2/3 and 1/3, and p^3 + 2p^2q + pq^2 = p(p + q)^2 = p, so this
        ' equals the single-site free probability. At Vm = EK with Mg 0.8, p = 12 / 34.4 = 0.349.
        pOpen_Mggate = po_Mggate + 2 / 3 * poMg1 + 1 / 3 * poMg2  ' not (poMg1+poMg2 ), see Yamashita 2006
        ' Spermine unblock (alphaSPM) and block (betaSPM) rates; block proceeds only from the
        ' fully Mg-free state, hence po_Mggate in dPbspmdt.
        alphaSPM = 0.17 * Math.Exp(-0.07 * (Vm - EK + 8 * Mg_cyt)) /
                (1 + 0.01 * Math.Exp(0.12 * (Vm - EK + 8 * Mg_cyt)))
        betaSPM = 0.28 * SPM * Math.Exp(0.15 * (Vm - EK + 8 * Mg_cyt)) /
                (1 + 0.01 * Math.Exp(0.13 * (Vm - EK + 8 * Mg_cyt)))
        dPbspmdt = betaSPM * po_Mggate * (1 - Pbspm) - alphaSPM * Pbspm
        ' Steady-state block at this Vm; the current below uses the integrated Pbspm instead.
        ssPbspm = betaSPM * po_Mggate / (alphaSPM + betaSPM * po_Mggate)
        ' Ko dependence: (Ko/5.4)^0.4 times a sigmoid centred at 2.2 mM; at 5.4 mM it is 0.995.
        fK_IK1 = (Ko / 5.4) ^ 0.4 / (1 + Math.Exp(-(Ko - 2.2) / 0.6))
        LimitGK1 = GK1 * fK_IK1 * IK1mag * IK1sf    ' 20110406
        ' Mode 2 (10 percent by default) has instantaneous spermine block; at Vm = EK it is 0.1 /
        ' (1 + 5/40) = 0.089.
        pO_mode2 = (1 - frac_mode1) / (1 + SPM / (40 * Math.Exp(-(Vm - EK) / 9.1)))
        ' Mode 1 (90 percent) carries the slow spermine block and the Mg sublevels.
        pO_mode1 = frac_mode1 * (1 - Pbspm) * pOpen_Mggate
        pO_IK1 = pO_mode1 + pO_mode2
        IK1_K_cyt = LimitGK1 * (Vm - EK) * pO_IK1

    End Sub
    ''' <summary>
    ''' Gating frozen: reuses the stored pO_IK1 and puts a factor 1.07565 on fK_IK1.
    ''' </summary>
    Public Sub calculateIK1Simple()
        dPbspmdt = 0
        fK_IK1 = 1.07565 * (Ko / 5.4) ^ 0.4 / (1 + Math.Exp(-(Ko - 2.2) / 0.6))
        LimitGK1 = GK1 * fK_IK1 * IK1mag * IK1sf    ' 20110406
        IK1_K_cyt = LimitGK1 * (Vm - EK) * pO_IK1

    End Sub
    ' Note: the fraction of Bepridil inaccessible current is 0.9
    Public Sub calculateIK1ss(ByVal v As Double, ByVal EK As Double, ByVal Pbspm As Double)  ' 20110406
        ' Holds the mode-1 fraction 0.9, in place of frac_mode1.
        Dim plateauVshift = 0.9  ' 20110305
        alphaMg = 12 * Math.Exp(-0.025 * (v - EK))
        betaMg = 28 * Mg_cyt * Math.Exp(0.025 * (v - EK))
        Dim single_mgbdisso As Double = alphaMg / (alphaMg + betaMg)
        Dim single_mgudisso As Double = betaMg / (alphaMg + betaMg)
        poMg2 = 3 * single_mgbdisso * single_mgudisso * single_mgudisso
        poMg1 = 3 * single_mgbdisso * single_mgbdisso * single_mgudisso
        po_Mggate = single_mgbdisso * single_mgbdisso * single_mgbdisso
        alphaSPM = 0.17 * Math.Exp(-0.07 * (v - EK + 8 * Mg_cyt)) /
                        (1 + 0.01 * Math.Exp(0.12 * (v - EK + 8 * Mg_cyt)))
        betaSPM = 0.28 * SPM * Math.Exp(0.15 * (v - EK + 8 * Mg_cyt)) /
                        (1 + 0.01 * Math.Exp(0.13 * (v - EK + 8 * Mg_cyt)))
        dPbspmdt = betaSPM * po_Mggate * (1 - Pbspm) - alphaSPM * Pbspm
        ' This steady-state version uses ssPbspm, not the passed Pbspm, for the current.
        ssPbspm = betaSPM * po_Mggate / (alphaSPM + betaSPM * po_Mggate)
        pO_mode1 = plateauVshift * (1 - ssPbspm) * (po_Mggate + 2 / 3 * poMg1 + 1 / 3 * poMg2)
        pO_mode2 = (1 - plateauVshift) / (1 + SPM / (40 * Math.Exp(-(v - EK) / 9.1)))
        pO_IK1 = pO_mode1 + pO_mode2
        fK_IK1 = 1.07565375693257 * ((Ko / 5.4) ^ 0.4) / (1 + Math.Exp(-(Ko - 2.2) / 0.6))
        ' IK1sf is not applied here.
        IK1_K_cyt = GK1 * IK1mag * (v - EK) * fK_IK1 * pO_IK1
    End Sub

    ' I_Ks
    Public Sub VgateIKs(ByVal Ov As Double, ByRef dOvdt As Double)
        ' Voltage gate of IKs, shared by iz and bulk; with the default shift the rates are
        ' evaluated at Vm + 10.
        a1_IKs = 1 / (150 * Math.Exp(-(Vm - vsift_IKs) / 25) + 900 * Math.Exp(-(Vm - vsift_IKs) / 200))
        b1_IKs = 1 / (1000 * Math.Exp((Vm - vsift_IKs) / 13) + 220 * Math.Exp((Vm - vsift_IKs) / 50))
        dOvdt = a1_IKs * (1 - Ov) - b1_IKs * Ov
    End Sub
    ''' <summary>
    ''' Ca-dependent part for one compartment: Cs (remainder) - C2 - Oc, with Ca moving C2 to Oc at
    ''' rate 2.25 ca. The currents go to the shared IKs_K and IKs_Na fields, and pO_IKs returns
    ''' ByRef.
    ''' </summary>
    Private Sub calculateIKs(ByVal ca As Double, ByVal fraction As Double, ByVal Ov_IKs As Double, ByVal C2_IKs As Double, ByVal Oc_IKs As Double, ByRef dOc_IKsdt As Double, ByRef dC2_IKsdt As Double, ByRef pO_IKs As Double)
        Dim Cs_IKs As Double
        Dim rateca As Double
        Cs_IKs = 1 - C2_IKs - Oc_IKs
        rateca = ca * 2.25
        dOc_IKsdt = rateca * C2_IKs - b2_IKs * Oc_IKs
        dC2_IKsdt = a3_IKs * Cs_IKs - b3_IKs * C2_IKs - rateca * C2_IKs + b2_IKs * Oc_IKs
        ' For example, Ov 0.3 and Oc 0.014 give 0.09 * (0.01386 + 0.01) = 0.00215.
        pO_IKs = Ov_IKs ^ 2 * (0.99 * Oc_IKs + 0.01)  ' there is a constant channel assumed
        ' fraction (0.1 for iz, 0.9 for bulk) apportions the current.
        IKs_Na = fraction * perNa_IKs * GHKNa * pO_IKs * IKsmag * IKssf
        IKs_K = fraction * PKs * GHKK * pO_IKs * IKsmag * IKssf
    End Sub

    ''' <summary>
    ''' Ito: activation y1 and inactivation y2, both first order; both current parts share the
    ''' product y1 y2.
    ''' </summary>
    Public Sub calculateIKtoEndo(ByRef IKto_K As Double, ByRef IKto_Na As Double, ByRef y1_IKto As Double, ByRef y2_IKto As Double, ByRef dy1_IKtodt As Double, ByRef dy2_IKtodt As Double)
        a1_IKto = 1 / (13 * Math.Exp(-(Vm) / 22))
        b1_IKto = 1 / (2.1 * Math.Exp(Vm / 90))
        a2_IKto = 0.5 / (950 * Math.Exp(Vm / 500)) ' Fig 1.B in Dodge et al.
        b2_IKto = 0.5 / (40 * Math.Exp(-Vm / 9.0) + 13 * Math.Exp(-Vm / 1000))
        dy1_IKtodt = a1_IKto * (1 - y1_IKto) - b1_IKto * y1_IKto
        dy2_IKtodt = a2_IKto * (1 - y2_IKto) - b2_IKto * y2_IKto
        pO_IKto = y1_IKto * y2_IKto
        IKto_Na = pNa_IKto * GHKNa * IKtomag * pO_IKto * IKtosf
        IKto_K = PKtoEndo * GHKK * IKtomag * pO_IKto * IKtosf   ' 20110511
    End Sub
    ''''Modified 20110819
    Public Sub calculateIKACh()
        ' ACh of exactly 0 uses a fixed opening rate instead of the concentration formula.
        If ACh = 0.0F Then
            alfa_ACh = 0.0002475
        Else
            alfa_ACh = 0.01232 / (1.0 + 0.003 / ACh) + 0.0002
        End If

        ' The closing rate grows with depolarisation and is 0.01 at -40 mV.
        beta_ACh = 0.01 * Math.Exp(0.0133 * (Vm + 40))
        dO_AChdt = alfa_ACh * (1 - O_ACh) - beta_ACh * O_ACh
        ' Inward-rectifying weight 1 / (1 + exp((Vm + 20) / 20)), which is 0.5 at -20 mV.
        IKACh = GKACh * (Vm - EK) / (1 + Math.Exp((Vm + 20) / 20)) * O_ACh 'modified to adapt to HL-A model, not in original NG2005 paper
    End Sub
    'I_Kr
    Public Sub calculateIKr()
        ' Fast (y1) and slow (y2) activation and inactivation y3, all evaluated at Vm +
        ' vsift_IKr1.
        a1_IKr = 1 / (20.0 * Math.Exp(-(Vm + vsift_IKr1) / 6) + 5 * Math.Exp(-(Vm + vsift_IKr1) / 150))
        b1_IKr = 1 / (160 * Math.Exp((Vm + vsift_IKr1) / 28) + 200 * Math.Exp((Vm + vsift_IKr1) / 1000)) +
                   1 / (2500 * Math.Exp((Vm + vsift_IKr1) / 20))
        a2_IKr = 1 / (200 * Math.Exp(-(Vm + vsift_IKr1) / 6.5) + 20 * Math.Exp(-(Vm + vsift_IKr1) / 150))
        b2_IKr = 1 / (1600 * Math.Exp((Vm + vsift_IKr1) / 28) + 2000 * Math.Exp((Vm + vsift_IKr1) / 1000)) +
                   1 / (10000 * Math.Exp((Vm + vsift_IKr1) / 20))
        a3_IKr = 1 / (10 * Math.Exp((Vm + vsift_IKr1) / 17) + 2.5 * Math.Exp((Vm + vsift_IKr1) / 300))
        b3_IKr = 1 / (0.35 * Math.Exp(-(Vm + vsift_IKr1) / 17) + 1 * Math.Exp(-(Vm + vsift_IKr1) / 75))
        dy1_IKrdt = a1_IKr * (1 - y1_IKr) - b1_IKr * y1_IKr
        dy2_IKrdt = a2_IKr * (1 - y2_IKr) - b2_IKr * y2_IKr
        dy3_IKrdt = a3_IKr * (1 - y3_IKr) - b3_IKr * y3_IKr
        ' A 60/40 mix of the two activation gates times inactivation.
        pO_IKr = (0.6 * y1_IKr + 0.4 * y2_IKr) * y3_IKr
        limitGIKr = GIKr * (Ko / 5.4) ^ 0.2 * IKrmag * IKrsf '20171019
        IKr_K_cyt = limitGIKr * (Vm - EK) * pO_IKr
    End Sub


    ' 9/5/2019
    ' I_KATP (code modified for HL-A model)
    Public Sub calculateIKATP()
        ' Unit conductance grows with Ko^0.24; at Ko 5.4, rKATP = 0.0354 and GKATP = 18.75 *
        ' 0.0354 = 0.663.
        rKATP = 23.6 * Ko ^ 0.24 / 1000
        GKATP = rKATP * N_KATP
        IKATP = GKATP * (Vm - EK) / (1 + (MgATP_cyt / 0.1) ^ 2)
    End Sub
    Public Sub calculateINarate()
        VshiftNa = orgVshiftNa * VshiftNasf
        Dim dum As Double = Vm - VshiftNa
        kC2O_INa = 1 / (0.0025 * Math.Exp(-(dum) / 8) + 0.15 * Math.Exp(-(dum) / 100))
        kOC_INa = 1 / (30 * Math.Exp((dum) / 12) + 0.53 * Math.Exp((dum) / 50))
        fC_INa = 1 / (1 + Math.Exp(-(dum + 48) / 7))
        dum = Vm
        kOI2_TM = 1 / (0.0433 * Math.Exp(-(dum) / 27) + 0.34 * Math.Exp(-(dum) / 2000))
        ' adding in new steps to connect with M and L channels
        kI2O_TM = 0.0001312
        kC2I2_TM = 0.5 / (1.0 + kI2O_TM * kOC_INa / kOI2_TM / kC2O_INa)
        kI2C_TM = 0.5 - kC2I2_TM
        'need new kIs b and f
        kIsb_TM = 1 / (300000 * Math.Exp((dum) / 10) + 50000 * Math.Exp((dum) / 16))
        kIsf_TM = 1 / (0.016 * Math.Exp(-(dum) / 9.9) + 8 * Math.Exp(-(dum) / 45))

        C_TM = 1 - Is_TM - O_TM - I2_TM

        deltaprobability(d12_TM, C_TM, O_TM, fC_INa * kC2O_INa, kOC_INa, dt)
        deltaprobability(d23_TM, O_TM, I2_TM, kOI2_TM, kI2O_TM, dt)
        deltaprobability(d31_TM, I2_TM, C_TM, kI2C_TM, fC_INa * kC2I2_TM, dt)
        deltaprobability(d34_TM, I2_TM, Is_TM, kIsf_TM, kIsb_TM, dt)
        deltaprobability(d41_TM, Is_TM, C_TM, kIsb_TM, kIsf_TM, dt)


        'rate constants for INaL 10/22/2011
        kI1I2_LM = 0.00534 * sclI1I2 * fixzero_INaLslowgate
        kI2I1_LM = kI1I2_LM / 1000.0
        kOI1_LM = kOI2_TM
        kI1O_LM = 0.01
        kI1C_LM = kI2C_TM
        kC2I1_LM = kC2I2_TM
        kC2I2_LM = kC2I2_TM * fixzero_INaLslowgate
        kI2C_LM = kI2C_TM * fixzero_INaLslowgate
        kIsb_LM = (1 / (300000 * Math.Exp((dum) / 10) + 50000 * Math.Exp((dum) / 16))) * fixzero_INaLslowgate
        kIsf_LM = (1 / (0.016 * Math.Exp(-(dum) / 9.9) + 8 * Math.Exp(-(dum) / 45))) * fixzero_INaLslowgate

        C_LM = 1 - Is_LM - O_LM - I1_LM - I2_LM

        deltaprobability(d12_LM, C_LM, O_LM, fC_INa * kC2O_INa, kOC_INa, dt)
        deltaprobability(d23_LM, O_LM, I1_LM, kOI1_LM, kI1O_LM, dt)
        deltaprobability(d31_LM, I1_LM, C_LM, kI1C_LM, fC_INa * kC2I1_LM, dt)
        deltaprobability(d34_LM, I1_LM, I2_LM, kI1I2_LM, kI2I1_LM, dt)
        deltaprobability(d41_LM, I2_LM, C_LM, kI2C_LM, fC_INa * kC2I2_LM, dt)
        deltaprobability(d45_LM, I2_LM, Is_LM, kIsf_LM, kIsb_LM, dt)
        deltaprobability(d51_LM, Is_LM, C_LM, kIsb_LM, kIsf_LM, dt)


    End Sub

    Private Sub calculateINamag(ByVal GHKNa As Double, ByVal GHKK As Double, ByRef INa_TM_Na_cyt As Double, ByRef INa_TM_K_cyt As Double, ByRef INaL_Na_cyt As Double, ByRef INaL_K_cyt As Double)
        INaT_Na_cyt = PNa * INamag * (1 - INaLratio) *
                      GHKNa * O_TM * INasf
        INaT_K_cyt = PNa * relativePK_INa * INamag * (1 - INaLratio) *
                      GHKK * O_TM * INasf
        INaL_Na_cyt = PNa * INamag * INaLratio *
                      GHKNa * O_LM * INasf
        INaL_K_cyt = PNa * relativePK_INa * INamag * INaLratio *
                      GHKK * O_LM * INasf
    End Sub
    Sub calculateICaLslowGate()
        kslowf_CaL = kusCaL * FusCaLmag * FusCaLsf / (5000000 * Math.Exp(Vm / 6) + 100 * Math.Exp(Vm / 65))
        kslowb_CaL = kusCaL * FusCaLmag * FusCaLsf / (1000 * Math.Exp(Vm / -14) + 66 * Math.Exp(Vm / -65.0))
        dus_CaLdt = kslowf_CaL * (1 - us_CaL) - kslowb_CaL * us_CaL
    End Sub
    Public Sub calculateICaLVmgate(ByRef kcoVm As Double, ByRef kocVm As Double)
        VshiftCaL = orgVshiftCaL * VshiftCaLsf
        Dim dum As Double = Vm - VshiftCaL
        kcoVm = 1 / (0.763 * Math.Exp(-(dum) / 8.5) + 0.348 * Math.Exp(-(dum) / 3500))
        kocVm = 1 * cfkocVm_CaL / (4.65 * Math.Exp(dum / 15) + 1.363 * Math.Exp((dum) / 100))
        kcooo_blk = kcoVm
        kooco_blk = kocVm
        kccoc_blk = kcoVm
        koccc_blk = kocVm
        kcooo_iz = kcoVm
        kooco_iz = kocVm
        kccoc_iz = kcoVm
        koccc_iz = kocVm
        kYcooYooo = kcoVm
        kYoooYcoo = kocVm
        kYcocYooc = kcoVm
        kYoocYcoc = kocVm
        kYccoYoco = kcoVm
        kYocoYcco = kocVm
        kYcccYocc = kcoVm
        kYoccYccc = kocVm

    End Sub
    Public Sub calculateICaLCagate(ByVal ca As Double, ByRef kocCa As Double)
        KL = orgKL * KLmag * KLsf
        kocCa = ca / KL / TL * 0.35 * kcoVm
    End Sub
    ' added 3/02/2018
    Public Sub izblkLCC_dydt()

        Ycc_iz = 1 - (Yco_iz + Yoo_iz + Yoc_iz)
        dYco_izdt = kccco * Ycc_iz + kooco_iz * Yoo_iz - (kcocc_iz + kcooo_iz) * Yco_iz
        dYoo_izdt = kcooo_iz * Yco_iz + kocoo * Yoc_iz - (kooco_iz + koooc_iz) * Yoo_iz
        dYoc_izdt = koooc_iz * Yoo_iz + kccoc_iz * Ycc_iz - (kocoo + koccc_iz) * Yoc_iz

        Ycc_blk = 1 - (Yco_blk + Yoo_blk + Yoc_blk)
        dYco_blkdt = kccco * Ycc_blk + kooco_blk * Yoo_blk - (kcocc_blk + kcooo_blk) * Yco_blk
        dYoo_blkdt = kcooo_blk * Yco_blk + kocoo * Yoc_blk - (kooco_blk + koooc_blk) * Yoo_blk
        dYoc_blkdt = koooc_blk * Yoo_blk + kccoc_blk * Ycc_blk - (kocoo + koccc_blk) * Yoc_blk
    End Sub

    Public Sub calculateICaLEta(ByRef kccco As Double, ByRef kocoo As Double)
        mEtan1 = 1 / (8084 * Math.Exp(Vm / 10) + 158 * Math.Exp(Vm / 1000))
        mEtan2 = 1 / (134736 * Math.Exp(Vm / -5) + 337 * Math.Exp(Vm / -2000))
        kccco = (mEtan1 + mEtan2)
        kocoo = (mEtan1 + mEtan2)
        kYccoYcoo = kccco
        kYcccYcoc = kccco
        kYocoYooo = kocoo
        kYoccYooc = kocoo
    End Sub

    Public Sub calculateICaL4stateAmp(ByVal fraction As Double, ByVal pOpen As Double, ByVal ghkCa As Double, ByVal ghkNa As Double,
                                      ByVal ghkK As Double, ByRef ICaLCa As Double, ByRef ICaLNa As Double, ByRef ICaLK As Double)
        '/permeability /20110529
        PCaL = orgPCaL * ICaLmag * ICaLsf
        perNa_ICaL = 0.0000185 * PCaL
        perK_ICaL = 0.000367 * PCaL
        ATPfactor = 1 / (1 + (1.4 / ATPCaL) ^ 3)
        '20150105 added fraction variable for mulit-LCC compartments
        product_CaL = pOpen * us_CaL * ATPfactor
        ICaLCa = fraction * PCaL * ghkCa * product_CaL
        ICaLNa = fraction * perNa_ICaL * ghkNa * product_CaL
        ICaLK = fraction * perK_ICaL * ghkK * product_CaL
    End Sub

    Public Sub CaRU_Rate()  ' 8/4/2018
        RyRkineticsStern2013(Ca_ndL0, Ca_ndLR, kRoc, kRco)
        kYoooYooc = kRoc
        kYoocYooo = kRco

        RyRkineticsStern2013(Ca_nd00, Ca_nd0R, kRoc, kRco)
        kYcooYcoc = kRoc
        kYcocYcoo = kRco
        kYccoYccc = kRoc
        kYcccYcco = kRco

        kYocoYocc = kRoc
        kYoccYoco = kRco

        Dim kocCa As Double
        calculateICaLCagate(Ca_ndLR, kocCa) '  K coefficient for LCC close to open state transfer, only dependent on Ca not Vm.  Brunello, Fill Biophys J. 2007
        kYoooYoco = kocCa

        calculateICaLCagate(Ca_ndL0, kocCa)
        kYoocYocc = kocCa

        calculateICaLCagate(Ca_nd0R, kocCa)
        kYcooYcco = kocCa

        calculateICaLCagate(Ca_nd00, kocCa)
        kYcocYccc = kocCa

    End Sub

    Public Sub CaRU_RateSimple()  ' 8/4/2018
        CaNanoDomain()
        RyRkineticsStern2013(Ca_ndL0, Ca_ndLR, kRoc, kRco)
        kYoooYooc = kRoc
        kYoocYooo = kRco

        RyRkineticsStern2013(Ca_nd00, Ca_nd0R, kRoc, kRco)
        kYcooYcoc = kRoc
        kYcocYcoo = kRco
        kYccoYccc = kRoc
        kYcccYcco = kRco

        kYocoYocc = kRoc
        kYoccYoco = kRco

        Dim kocCa As Double
        calculateICaLCagate(Ca_ndLR, kocCa) '  K coefficient for LCC close to open state transfer, only dependent on Ca not Vm.  Brunello, Fill Biophys J. 2007
        kYoooYoco = kocCa
        kYocoYooo = kocoo

        calculateICaLCagate(Ca_ndL0, kocCa)
        kYoocYocc = kocCa
        kYoccYooc = kocoo

        calculateICaLCagate(Ca_nd0R, kocCa)
        kYcooYcco = kocCa
        kYccoYcoo = kccco

        calculateICaLCagate(Ca_nd00, kocCa)
        kYcocYccc = kocCa
        kYcccYcoc = kccco

    End Sub

    Public Sub CaRU_IonFluxes(ByVal vm As Double, ByVal Fraction As Double, ByVal ghkNa As Double, ByVal ghkK As Double, ByRef ICaLCa_LR As Double, ByRef ICaLCa_L0 As Double,
                           ByRef ICaLNa As Double, ByRef ICaLK As Double, ByRef Jrel_SR As Double)
        po_LCC = Yooo + Yooc
        po_RyR = Yooo + Ycoo + Ycco + Yoco
        '/permeability
        PCaL = orgPCaL * ICaLmag
        perNa_ICaL = 0.0000185 * PCaL
        perK_ICaL = 0.000367 * PCaL
        ' ATPfactor =~ 1/10 + 0.9/[1+(1.4/[ATP])^3]
        ATPfactor = 1 / (1 + (1.4 / ATPCaL) ^ 3)
        ICaLCa_LR = Fraction * PCaL * GHKCa_LR * Yooo * us_CaL * ATPfactor
        ICaLCa_L0 = Fraction * PCaL * GHKCa_L0 * Yooc * us_CaL * ATPfactor
        ICaLNa = Fraction * perNa_ICaL * ghkNa * po_LCC * us_CaL * ATPfactor
        ICaLK = Fraction * perK_ICaL * ghkK * po_LCC * us_CaL * ATPfactor
        pot_RyR = po_RyR + po_baseRyR
        Jrel_SR = PRyR * pot_RyR * (Ca_SRrl - Cafree_jnc) * freezeSR

    End Sub


    Public Sub renewIxmag()   ' 5/29/2018
        '20171018 initialize all ionic currents
        ExtraVerror = orgExtraVshift * extraVshiftsf
        IKrmag *= IKrsf
        IbNSCmag *= IbNSCsf
        IKurmag *= IKursf
        ICaLmag *= ICaLsf
        KLmag *= KLsf
        VshiftCaL = orgVshiftCaL * VshiftCaLsf 'also putting in the new shift
        Pstmag *= Istsf
        INamag *= INasf
        VshiftNa = orgVshiftNa * VshiftNasf
        IK1mag *= IK1sf
        Ihamag *= Ihasf
        IKsmag *= IKssf
        IKtomag *= IKtosf
        ICaTmag *= ICaTsf
        extraVshiftsf = 1
        IKrsf = 1
        IbNSCsf = 1
        IKursf = 1
        ICaLsf = 1
        KLsf = 1
        VshiftCaLsf = 1
        IK1sf = 1
        IKssf = 1
        IKtosf = 1
        INasf = 1
        VshiftNasf = 1
        Ihasf = 1
        Istsf = 1
        ICaTsf = 1
    End Sub

    Private Sub CaNanoDomain()
        If (Vm > -0.00001 And Vm < 0.00001) Then
            Vm = 0.00001
        End If
        DVm = Vm / RTF2
        expF = Math.Exp(-DVm)
        gD_bs = gD_nd * ratioBS

        fR = JRyR / gD_nd
        fL = JLCC / gD_nd
        fbs = JRyR / gD_bs  ' Not used

        Ca_loc_iz = (Cafree_iz + fL * Cao * (DVm * expF) / (1 - expF)) / (1 + fL * DVm / (1 - expF))
        Ca_loc_blk = (Cafree_blk + fL * Cao * (DVm * expF) / (1 - expF)) / (1 + fL * DVm / (1 - expF))

        Ca_ndLR = (Cafree_jnc + Ca_SRrl * fR + expF * Cao * fL * DVm / (1 - expF)) / (1 + fR + fL * DVm / (1 - expF))            'eq C6
        Ca_nd0R = (Cafree_jnc + Ca_SRrl * fR) / (1 + fR)                                                                           'eq C1
        Ca_ndL0 = (Cafree_jnc + expF * Cao * fL * DVm / (1 - expF)) / (1 + fL * DVm / (1 - expF))                                 'eq C4
        Ca_nd00 = Cafree_jnc                                                                                                'eq C1
    End Sub

    Public Sub CaRU_dydt()                    ' 8/4/2018
        ' closed (Yccc) state is the remainder, since the sum of all states equals 1
        Yccc = 1 - (Yooo + Yooc + Ycoo + Ycoc + Ycco + Yoco + Yocc)

        dYooodt = kYoocYooo * Yooc + kYcooYooo * Ycoo + kYocoYooo * Yoco -
                  (kYoooYooc + kYoooYcoo + kYoooYoco) * Yooo
        dYoocdt = kYcocYooc * Ycoc + kYoooYooc * Yooo + kYoccYooc * Yocc -
                  (kYoocYcoc + kYoocYooo + kYoocYocc) * Yooc
        dYcoodt = kYcocYcoo * Ycoc + kYoooYcoo * Yooo + kYccoYcoo * Ycco -
                  (kYcooYcoc + kYcooYooo + kYcooYcco) * Ycoo
        dYcocdt = kYcooYcoc * Ycoo + kYoocYcoc * Yooc + kYcccYcoc * Yccc -
                  (kYcocYcoo + kYcocYooc + kYcocYccc) * Ycoc
        dYccodt = kYcccYcco * Yccc + kYocoYcco * Yoco + kYcooYcco * Ycoo -
                  (kYccoYccc + kYccoYoco + kYccoYcoo) * Ycco
        dYocodt = kYoccYoco * Yocc + kYccoYoco * Ycco + kYoooYoco * Yooo -
                  (kYocoYocc + kYocoYcco + kYocoYooo) * Yoco
        dYoccdt = kYcccYocc * Yccc + kYocoYocc * Yoco + kYoocYocc * Yooc -
                  (kYoccYccc + kYoccYoco + kYoccYooc) * Yocc
    End Sub

    Sub RyRkineticsStern2013(ByVal caT As Double, ByVal caA As Double, ByRef kroc As Double, ByRef krco As Double)
        'Following kinetic model of Stern et al (2013)
        RyRkco = Qten * kon_RyR / (1 + ((khalf_RyR / caT) ^ hry))
        RyRkoc = Qten * kom_RyR
        ft = RyRkco / (RyRkco + RyRkoc)
        Akrco = Qten * kon_RyR * (sloc0 + Ca_SRrl) / (1 + ((khalf_RyR / caA) ^ hry)) ' estimated EC50_RyR of the order of 25 microMolar Ca from Blayney and Lai, Pflugers Arch - Eur J Physiol, 1979
        krco = fn * ft * Akrco
        Ckcop = Qten * kon_RyR / (1 + ((khalf_RyR / Ca_nd00) ^ hry))
        ftpC = Ckcop / (Ckcop + RyRkoc)
        pC = RyRkoc / (ftpC * Akrco + RyRkoc)
        kroc = RyRkoc * pC ^ ((Nc - 1) * 0.74)
    End Sub

    '2020 5/12
    Private Sub calculateIPMCA(ByVal frc, ByVal Ca, ByRef IPMCA, ByRef dNATP_PMCA)
        IPMCA = frc * maxIPMCA * Ca ^ (1.6) / (KmPMCA ^ (1.6) + Ca ^ (1.6))
        dNATP_PMCA = IPMCA * Cm / 2 / Faraday
    End Sub
    ' Updated NL_06.2008
    ' A relatively simple NL cross-bridge model is used here; it is a mix up of Negroni and Lascano's model,
    ' Rice et al.'s model and Hunter et al. 1998's model.

    Public Sub ContractionNL2008(ByVal mMCa As Double)

        Dim Ca As Double = mMCa * 1000
        crsBrLnX = halfSL - hp

        TS = TSt - TSCa3 - TSCa3W - TSCa3S - TSS - TSW

        Dim kStrain As Double = 28000

        '''''''''''''''''''''''''''''Modified time-dependent Ca activation'''''''
        rateg = Za + Yv * (1 - Math.Exp(-kStrain * (hw - hwr) ^ 2)) 'rateg = backward rate constant
        rategd = Yd + Yc * (halfSL - Lc) ^ 2 + Yvd * (1 - Math.Exp(-kStrain * (hw - hwr) ^ 2))

        deltaprobability(d12, TS, TSCa3, Yb * Ca ^ nCaBS, Zb, dt) ' Tn-Ca2 form

        deltaprobability(d23, TSCa3, TSCa3W, ratef * Math.Exp(-convertF * (halfSL - eqvhalfSL) ^ 2), rateg, dt)

        deltaprobability(d34, TSCa3W, TSCa3S, Yp, Zp, dt)
        deltaprobability(d45, TSCa3S, TSS, Yr, Zr * Ca ^ nCaBS, dt)
        deltaprobability(d56, TSS, TSW, Yq, Zq, dt)
        deltaprobability(d61, TSW, TS, rategd, rategd * 0.01, dt)

        'rateB
        dhwdt = -rateB * (hw - hwr)
        dhpdt = -rateB * (hp - hpr)

        dATP_contraction = RatioATP_contraction * (Yp * TSCa3W + Zq * TSW) * Vol_cyt

        If IsoMetric = True Then
            halfSL = isometricL
        End If

        FbFp(halfSL, hp, hw, Fb, Fp) '5/12/2020
    End Sub
    Public Sub FbFp(ByVal hsl As Double, ByVal thp As Double, ByVal thw As Double, ByRef Fb As Double, ByRef Fp As Double)
        Fbw = nCaBS * Aw * (TSCa3W + TSW) * thw
        Fbp = nCaBS * Ap * (TSCa3S + TSS) * thp
        Fb = Fbw + Fbp

        Fp = Le * (hsl - L0) + Ke * (hsl - L0) ^ 5

    End Sub

    Public Sub deltaprobability(ByRef dab As Double, ByVal statePre As Double, ByVal statePost As Double, ByVal Fward As Double, ByVal Bward As Double, ByVal dt As Double)
        Dim a, b, c, d As Double
        a = statePre + statePost
        b = statePost / a
        c = 1 / (Fward + Bward)
        d = Fward * c
        dab = (a) * (d - b) * (1 - Math.Exp(-dt / (c)))
    End Sub


    Public Sub adjustDT(ByRef dt As Double)
        Dim inxt As Double = Math.Abs(optVm / dVmdt)  '   Do adjustments to dt for improved agreement
        dt = Int(1000 * inxt) / 1000
        If dt >= upperLimitDt Then
            dt = upperLimitDt
        End If
        If dt <= lowerLimitDt Then
            dt = lowerLimitDt
        End If
    End Sub

    Public Sub substrateConcentrations()
        ' fixed cytosolic substrate levels
        pH_cyt = 7.0
        HBuff_cyt = 108695.65217391304
        Pifree_cyt = 0.17149891579359286
        AMP_cyt = 0.00017449886446918583
        ADPfr_cyt = 0.0018220494350193984
        MgADP_cyt = 0.0210034517005118
        ATPfr_cyt = 0.03982306163021869
        MgATP_cyt = 6.637176938369781
        Cr_cyt = 11.1879765283269
    End Sub

    Public Sub InitialValuesCell38()
        'CELL38 Initial Values,03/07/2018
        Vm = -20.05196424984273
        Nai = 6.100014384285112
        Ki = 143.8925698827937

        Catot_blk = 0.015115796212935604
        CaMCa = 0.0010916823069858032
        TnChCa = 0.006455723748104714
        SRCa = 0.006279554554988233
        Catot_iz = 0.1315764070831009
        Catot_jnc = 0.2405034357738871
        Ca_SRup = 1.226182349956301
        Catot_SRrl = 2.7058087083253852

        Yooo = 0.013714433652059644
        Yooc = 0.026348717464784104
        Ycoo = 0.0013883571188226494
        Ycoc = 0.03888423075131683

        Ycco = 8.772861320646244E-06
        Yoco = 3.3157080830614874E-05
        Yocc = 0.46045135744776444
        us_CaL = 0.6088116653475479

        Yco_iz = 0.0926774070692049
        Yoc_iz = 0.4082309151514186
        Yoo_iz = 0.09231675049402017

        Yco_blk = 0.09320107776590073
        Yoc_blk = 0.40770934565671946
        Yoo_blk = 0.09283831998871932

        O_TM = 6.831258545632334E-06
        I2_TM = 0.00025462651284768905
        Is_TM = 0.9997338241826773
        O_LM = 0.00016083383510359889
        I1_LM = 0.036493035036205074
        I2_LM = 0.0024349914935781246
        Is_LM = 0.960899872715378
        '  --------------------------------------------------------------------------
        d_CaT = 0.6797751503788226
        f_CaT = 0.00028163386638480005
        '   ---------------------------------------------------------------------------
        d_st = 0.911976645120246
        f_st = 0.05937548570802282
        us_st = 0.2964772143934955
        ' --------------------------------------------------------------------------------
        C1_ha = 0.9999992549941722
        C2_ha = 7.427169245869256E-07
        O1_ha = 2.282783338746808E-09
        O2_ha = 6.105383052074484E-12
        '--------------------------------------------------------------------------------------
        Pbspm = 0.9594326804360791
        '-------------------------------------------------------------------------------------
        y1_IKr = 0.8479555755263983
        y2_IKr = 0.9610364150390692
        y3_IKr = 0.2226924477040881
        '---------------------------------------------------------------
        ua = 0.9565159389911542
        ui = 0.9471429294932766
        ' ---------------------------------------------------------
        Ov_IKs = 0.29189552672097785
        C2IKs_iz = 0.009631260659604547
        OcIKs_iz = 0.012772217641117434
        C2IKs_blk = 0.009665343637083008
        OcIKs_blk = 0.011582040758377108
        ' ---------------------------------------------------
        y1_IKto = 0.0508124627899777
        y2_IKto = 0.05655902442832556
        O_ACh = 0.015463362624230061
        ' ----------------------------------------------------
        E1NCX_iz = 0.382461561903937
        I1NCX_iz = 0.1586579285188021
        I2NCX_iz = 0.44789932633727353
        E1NCX_blk = 0.35361659258783745
        I1NCX_blk = 0.16360600376017614
        I2NCX_blk = 0.473263345649443
        ' -----------------------------------------------------
        P1_6_NaK = 0.5672727461313622
        P7_NaK = 0.09754745525592072
        P8_13_NaK = 0.029804702539668
        TSCa3 = 0.13106641936491945
        TSCa3W = 0.12173784154243034
        TSCa3S = 0.07886324782896276
        TSS = 0.05446402802011697
        TSW = 0.03328247249323378
        hw = 0.0001  ' initialized hb
        hp = 0.006   ' initialized hb

        halfSL = 1

        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl

        Vm = -20.069562921151526  '' transferred from model 1008 on 08/10/2019
        Nai = 6.100000372228846  '' transferred from model 1008 on 08/10/2019
        Ki = 143.89259005797783  '' transferred from model 1008 on 08/10/2019

        Catot_blk = 0.014451654482692117
        CaMCa = 0.0009595943888938321
        TnChCa = 0.00653624347995555
        SRCa = 0.005941591451462831
        Catot_iz = 0.11904428786838589
        Catot_jnc = 0.2175906734919392
        Ca_SRup = 1.2633420840382916
        Catot_SRrl = 3.326207621353139

        Yooo = 0.008305849897854644
        Yooc = 0.0128393464734082
        Ycoo = 0.000892469971593947
        Ycoc = 0.020541056359994515
        Ycco = 7.589270406732176E-06
        Yoco = 2.689367760884145E-05
        Yocc = 0.47776809622812144
        us_CaL = 0.5777537844608034

        Yco_iz = 0.05876022094781096
        Yoc_iz = 0.44083700091681344
        Yoo_iz = 0.05810318536017967
        Yco_blk = 0.059064098766264124
        Yoc_blk = 0.4405365928089881
        Yoo_blk = 0.05840359346800492

        O_TM = 6.818146427623441E-06
        I2_TM = 0.00023441954274681465
        Is_TM = 0.9997543132062073
        O_LM = 0.00016006543497500592
        I1_LM = 0.036226731538150765
        I2_LM = 0.002349355586398091
        Is_LM = 0.9612539979696587

        d_CaT = 0.6804184200219612
        f_CaT = 0.00027755752071340523
        d_st = 0.9121103190552473
        f_st = 0.04720574398257382
        us_st = 0.259737234453675
        C1_ha = 0.9999993143887456
        C2_ha = 6.836588194814785E-07
        O1_ha = 1.9476590322478347E-09
        O2_ha = 4.765688297834947E-12
        Pbspm = 0.9584305901081658

        y1_IKr = 0.8632084637467519
        y2_IKr = 0.9650093995926684
        y3_IKr = 0.22206059042927057

        ua = 0.95647705016792
        ui = 0.9462413061979196

        Ov_IKs = 0.3141108781640413
        C2IKs_iz = 0.009672830983387044
        OcIKs_iz = 0.014839177259332823
        C2IKs_blk = 0.009694876408396863
        OcIKs_blk = 0.013690952661489566

        y1_IKto = 0.05098189076705
        y2_IKto = 0.05234862700054478
        O_ACh = 0.015158920568915357

        E1NCX_iz = 0.3498073033048314
        I1NCX_iz = 0.15712326705700985
        I2NCX_iz = 0.4838032895613254
        E1NCX_blk = 0.3286736150190542
        I1NCX_blk = 0.16097340640347682
        I2NCX_blk = 0.5020353577798198

        P1_6_NaK = 0.566986546502447
        P7_NaK = 0.09791402466896346
        P8_13_NaK = 0.02981778104960927

        TSCa3 = 0.08617425938898253
        TSCa3W = 0.10276009214128276
        TSCa3S = 0.06521536924809891
        TSS = 0.06642674468538601
        TSW = 0.03968308561244206
        hw = 0.0001
        hp = 0.006   ' initialized hb

        halfSL = 1

        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl

    End Sub

    Public Sub InitialValuesCell91()
        Vm = -20.064487801839494 '' transferred from model 1008 on 08/10/2019
        Nai = 6.099987643722422  '' transferred from model 1008 on 08/10/2019
        Ki = 143.89259621008597  '' transferred from model 1008 on 08/10/2019

        Catot_blk = 0.014454562860791156
        CaMCa = 0.0009598955697563972
        TnChCa = 0.006536236567697109
        SRCa = 0.005942331879882943
        Catot_iz = 0.1190623177426339
        Catot_jnc = 0.21762782757758764
        Ca_SRup = 1.263343503652874
        Catot_SRrl = 3.326008746095949

        Yooo = 0.008362528659138184
        Yooc = 0.013083662116647396
        Ycoo = 0.0008429873865588039
        Ycoc = 0.020219205327111408
        Ycco = 7.4397759791158365E-06
        Yoco = 2.791207927528469E-05
        Yocc = 0.4853897418852144
        us_CaL = 0.5777610741751917

        Yco_iz = 0.05780638905381435
        Yoc_iz = 0.4478654596350485
        Yoo_iz = 0.05899838510522672
        Yco_blk = 0.0581055304550902
        Yoc_blk = 0.4475602170459572
        Yoo_blk = 0.05930362769431792

        O_TM = 6.8683346028343E-06
        I2_TM = 0.00023358086703806103
        Is_TM = 0.9997551993044631
        O_LM = 0.00016047938522051954
        I1_LM = 0.03623585303792183
        I2_LM = 0.0023478673479486287
        Is_LM = 0.9612464312468699

        d_CaT = 0.6818071016112857
        f_CaT = 0.00027610886602758163
        d_st = 0.9124411509482528
        f_st = 0.04713179807910266
        us_st = 0.25974412812479414
        C1_ha = 0.9999993180213658
        C2_ha = 6.800427415645417E-07
        O1_ha = 1.931171284232779E-09
        O2_ha = 4.711326731067826E-12
        Pbspm = 0.9584173539751759

        y1_IKr = 0.8635081343140222
        y2_IKr = 0.9650597361010735
        y3_IKr = 0.2215833518216672

        ua = 0.9566563969435659
        ui = 0.946234978219953

        Ov_IKs = 0.314101298872809
        C2IKs_iz = 0.009672762237540941
        OcIKs_iz = 0.014838999644748017
        C2IKs_blk = 0.009694809441126311
        OcIKs_blk = 0.013690805625535497

        y1_IKto = 0.051090135192698075
        y2_IKto = 0.05230349807685594
        O_ACh = 0.015154301034485194

        E1NCX_iz = 0.3498623380821859
        I1NCX_iz = 0.15712321246879937
        I2NCX_iz = 0.4837349085787649
        E1NCX_blk = 0.32873244906698973
        I1NCX_blk = 0.1609733341619282
        I2NCX_blk = 0.5019642177330722

        P1_6_NaK = 0.5669744097875777
        P7_NaK = 0.09793227290733603
        P8_13_NaK = 0.029796283464695927

        TSCa3 = 0.08625991015040504
        TSCa3W = 0.10279914477959942
        TSCa3S = 0.06524506647617889
        TSS = 0.06639647260214908
        TSW = 0.0396674143482549
        hw = 0.0001
        hp = 0.006   ' initialized hb

        halfSL = 1

        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl

    End Sub

    Public Sub InitialValuesCell86()
        Vm = -20.05196424984273
        Nai = 6.100014384285112
        Ki = 143.8925698827937

        Catot_blk = 0.015115796212935604
        CaMCa = 0.0010916823069858032
        TnChCa = 0.006455723748104714
        SRCa = 0.006279554554988233
        Catot_iz = 0.1315764070831009
        Catot_jnc = 0.2405034357738871
        Ca_SRup = 1.226182349956301
        Catot_SRrl = 2.7058087083253852

        Yooo = 0.013714433652059644
        Yooc = 0.026348717464784104
        Ycoo = 0.0013883571188226494
        Ycoc = 0.03888423075131683
        Ycco = 8.772861320646244E-06
        Yoco = 3.3157080830614874E-05
        Yocc = 0.46045135744776444
        us_CaL = 0.6088116653475479

        Yco_iz = 0.0926774070692049
        Yoc_iz = 0.4082309151514186
        Yoo_iz = 0.09231675049402017
        Yco_blk = 0.09320107776590073
        Yoc_blk = 0.40770934565671946
        Yoo_blk = 0.09283831998871932

        O_TM = 6.831258545632334E-06
        I2_TM = 0.00025462651284768905
        Is_TM = 0.9997338241826773
        O_LM = 0.00016083383510359889
        I1_LM = 0.036493035036205074
        I2_LM = 0.0024349914935781246
        Is_LM = 0.960899872715378

        d_CaT = 0.6797751503788226
        f_CaT = 0.00028163386638480005

        d_st = 0.911976645120246
        f_st = 0.05937548570802282
        us_st = 0.2964772143934955
        C1_ha = 0.9999992549941722
        C2_ha = 7.427169245869256E-07
        O1_ha = 2.282783338746808E-09
        O2_ha = 6.105383052074484E-12

        Pbspm = 0.9594326804360791

        y1_IKr = 0.8479555755263983
        y2_IKr = 0.9610364150390692
        y3_IKr = 0.2226924477040881

        ua = 0.9565159389911542
        ui = 0.9471429294932766

        Ov_IKs = 0.29189552672097785
        C2IKs_iz = 0.009631260659604547
        OcIKs_iz = 0.012772217641117434
        C2IKs_blk = 0.009665343637083008
        OcIKs_blk = 0.011582040758377108

        y1_IKto = 0.0508124627899777
        y2_IKto = 0.05655902442832556
        O_ACh = 0.015463362624230061

        E1NCX_iz = 0.382461561903937
        I1NCX_iz = 0.1586579285188021
        I2NCX_iz = 0.44789932633727353
        E1NCX_blk = 0.35361659258783745
        I1NCX_blk = 0.16360600376017614
        I2NCX_blk = 0.473263345649443

        P1_6_NaK = 0.5672727461313622
        P7_NaK = 0.09754745525592072
        P8_13_NaK = 0.029804702539668

        TSCa3 = 0.13106641936491945
        TSCa3W = 0.12173784154243034
        TSCa3S = 0.07886324782896276
        TSS = 0.05446402802011697
        TSW = 0.03328247249323378
        hw = 0.0001
        hp = 0.006   ' initialized hb

        halfSL = 1

        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl
    End Sub

    Public Sub defaultSTARTV()
        Vm = -20.030330894887673
        Nai = 6.402488558988102
        Ki = 141.96409377483937
        '//
        Catot_blk = 0.025109626322079606
        CaMCa = 0.0024237600092523
        TnChCa = 0.006803870501175841
        SRCa = 0.00979912862197902
        Catot_iz = 0.18885329391255573
        Catot_jnc = 0.3445858250172055
        Ca_SRup = 1.864675937905042
        Catot_SRrl = 4.010313027211942
        Yooo = 0.005337180807533869
        Yooc = 0.010349687915133405
        Ycoo = 0.0012314488345703803
        Ycoc = 0.0337557969949814
        Ycco = 6.276195417291839E-05
        Yoco = 3.9822950258941887E-05
        Yocc = 0.29499084955978244
        us_CaL = 0.42393063866500386
        Yco_iz = 0.12266708169028295
        Yoc_iz = 0.25562950871841933
        Yoo_iz = 0.05508803251428943
        Yco_blk = 0.12364662993090736
        Yoc_blk = 0.2551896336572498
        Yoo_blk = 0.055527907575459036

        O_TM = 1.5897087741892657E-05
        I2_TM = 0.0006983041465924455
        Is_TM = 0.9992729135343934
        O_LM = 0.0001935061388938792
        I1_LM = 0.039726747129604355
        I2_LM = 0.0035120053785012103
        Is_LM = 0.956542947167315
        '  --------------------------------------------------------------------------
        d_CaT = 0.689398936891797
        f_CaT = 0.00026118126970431377
        '   ---------------------------------------------------------------------------
        d_st = 0.9141846278131025
        f_st = 0.04794303960434132
        us_st = 0.31343471408662626
        ' --------------------------------------------------------------------------------
        C1_ha = 0.999999415100073
        C2_ha = 5.834359024655724E-07
        O1_ha = 1.460899062770176E-09
        O2_ha = 3.119784167138919E-12
        '--------------------------------------------------------------------------------------
        Pbspm = 0.950400149339782
        '-------------------------------------------------------------------------------------
        y1_IKr = 0.8776292054815156
        y2_IKr = 0.9660912099941368
        y3_IKr = 0.21796742686687348
        '---------------------------------------------------------------
        ua = 0.957326766249491
        ui = 0.9478442990283981
        ' ---------------------------------------------------------
        Ov_IKs = 0.2930519163208013
        C2IKs_iz = 0.009329233468792305
        OcIKs_iz = 0.03236870757282868
        C2IKs_blk = 0.009358102232328627
        OcIKs_blk = 0.030688615589083295
        ' ---------------------------------------------------
        y1_IKto = 0.052006397553420576
        y2_IKto = 0.07178933045569695
        O_ACh = 0.015072747160145094
        ' ----------------------------------------------------
        E1NCX_iz = 0.5396118705490063
        I1NCX_iz = 0.14046881743788464
        I2NCX_iz = 0.2948128830550591
        E1NCX_blk = 0.5282081737672769
        I1NCX_blk = 0.14368580992508298
        I2NCX_blk = 0.3043127251958565
        ' -----------------------------------------------------
        P1_6_NaK = 0.5555333681076794
        P7_NaK = 0.11274656925482612
        P8_13_NaK = 0.03244231787451117
        TSCa3 = 0.9691750375861407
        TSCa3W = 0.49435538748682106
        TSCa3S = 0.32929719156603476
        TSS = 0.01819058617150831
        TSW = 0.012512085587589913
        hw = 0.0001  ' initialized hb
        hp = 0.006   ' initialized hb
        halfSL = 1
    End Sub
    Public Sub defaultSTARTA()
        Vm = -73.26196240525493
        Nai = 6.354417092172827
        Ki = 141.8509985596961
        '//

        Catot_blk = 0.011217965556457833
        CaMCa = 0.0004521006907321577
        TnChCa = 0.006645845447123036
        SRCa = 0.0032993814869566483
        Catot_iz = 0.0745020930812615
        Catot_jnc = 0.1366610862501265
        Ca_SRup = 1.485124250319698
        Catot_SRrl = 8.143073160440553
        us_CaL = 0.9997200724003967

        Yco_iz = 0.9938349600950371
        Yoc_iz = 1.9371856741299545E-06
        Yoo_iz = 0.0003285859720177452

        Yco_blk = 0.9938423245484785
        Yoc_blk = 1.9347508070066086E-06
        Yoo_blk = 0.0003285884068848685

        O_TM = 5.409268138235363E-07
        I2_TM = 0.016654931481386005
        Is_TM = 0.8301649606644177
        O_LM = 2.3747125465770216E-06
        I1_LM = 0.001370043404471766
        I2_LM = 0.01674678291405632
        Is_LM = 0.8291565261147958

        d_CaT = 0.0001626132222828986
        f_CaT = 0.4490024848529003

        d_st = 0.028583444490459756
        f_st = 0.9603147442916544
        us_st = 0.9986271009338438

        C1_ha = 0.9748822614400183
        C2_ha = 0.002820907457687366
        O1_ha = 0.0031484666642099626
        O2_ha = 0.004779390817481497


        O_IK1 = 0.4651698
        Pbspm = 0.8696299861479806

        y1_IKr = 0.004526498110140301
        y2_IKr = 0.09091112579532537
        y3_IKr = 0.9938018090199191

        ua = 0.008845147585021678
        ui = 0.9709175881346818

        Ov_IKs = 0.0210874638535362
        C2IKs_iz = 0.009797980495198956
        OcIKs_iz = 0.019854801182127756
        C2IKs_blk = 0.009801033587159457
        OcIKs_blk = 0.018859196820498303

        y1_IKto = 0.0025535181237643628
        y2_IKto = 0.6540319901008316
        O_ACh = 0.037606368462374695

        E1NCX_iz = 0.20432606394387906
        I1NCX_iz = 0.1584577127394789
        I2NCX_iz = 0.6363625696437293
        E1NCX_blk = 0.19907097176889385
        I1NCX_blk = 0.16198650607989243
        I2NCX_blk = 0.6381199677824533

        P1_6_NaK = 0.5529658905878838
        P7_NaK = 0.08119993261668286
        P8_13_NaK = 0.09867985645475139


        TSCa3 = 0.0391776006630368
        TSCa3W = 0.0016262362338393967
        TSCa3S = 0.0007810270626532673
        TSS = 0.001831992180293652
        TSW = 0.0009610017480485511
        hw = 0.0001  ' initialized hb
        hp = 0.006  ' initialized hb
        halfSL = 1
    End Sub
    Public Sub defaultSTARTN()
        Vm = -73.26196240525493
        Nai = 6.354417092172827
        Ki = 141.8509985596961
        '//

        Catot_blk = 0.011217965556457833
        CaMCa = 0.0004521006907321577
        TnChCa = 0.006645845447123036
        SRCa = 0.0032993814869566483
        Catot_iz = 0.0745020930812615
        Catot_jnc = 0.1366610862501265
        Ca_SRup = 1.485124250319698
        Catot_SRrl = 8.143073160440553
        us_CaL = 0.9997200724003967

        Yco_iz = 0.9938349600950371
        Yoc_iz = 1.9371856741299545E-06
        Yoo_iz = 0.0003285859720177452

        Yco_blk = 0.9938423245484785
        Yoc_blk = 1.9347508070066086E-06
        Yoo_blk = 0.0003285884068848685
        O_TM = 5.409268138235363E-07
        I2_TM = 0.016654931481386005
        Is_TM = 0.8301649606644177
        O_LM = 2.3747125465770216E-06
        I1_LM = 0.001370043404471766
        I2_LM = 0.01674678291405632
        Is_LM = 0.8291565261147958

        d_CaT = 0.0001626132222828986
        f_CaT = 0.4490024848529003


        d_st = 0.028583444490459756
        f_st = 0.9603147442916544
        us_st = 0.9986271009338438

        C1_ha = 0.9748822614400183
        C2_ha = 0.002820907457687366
        O1_ha = 0.0031484666642099626
        O2_ha = 0.004779390817481497


        O_IK1 = 0.4651698
        Pbspm = 0.8696299861479806

        y1_IKr = 0.004526498110140301
        y2_IKr = 0.09091112579532537
        y3_IKr = 0.9938018090199191

        ua = 0.008845147585021678
        ui = 0.9709175881346818

        Ov_IKs = 0.0210874638535362
        C2IKs_iz = 0.009797980495198956
        OcIKs_iz = 0.019854801182127756
        C2IKs_blk = 0.009801033587159457
        OcIKs_blk = 0.018859196820498303

        y1_IKto = 0.0025535181237643628
        y2_IKto = 0.6540319901008316
        O_ACh = 0.037606368462374695

        E1NCX_iz = 0.20432606394387906
        I1NCX_iz = 0.1584577127394789
        I2NCX_iz = 0.6363625696437293
        E1NCX_blk = 0.19907097176889385
        I1NCX_blk = 0.16198650607989243
        I2NCX_blk = 0.6381199677824533

        P1_6_NaK = 0.5529658905878838
        P7_NaK = 0.08119993261668286
        P8_13_NaK = 0.09867985645475139

        TSCa3 = 0.0391776006630368
        TSCa3W = 0.0016262362338393967
        TSCa3S = 0.0007810270626532673
        TSS = 0.001831992180293652
        TSW = 0.0009610017480485511
        hw = 0.0001  ' initialized hb
        hp = 0.006  ' initialized hb
        halfSL = 1
    End Sub

End Class
