''' <summary>
''' Simulates one cell's membrane potential, ionic currents, Na, K and Ca concentrations, SR Ca
''' release and uptake, Ca buffering and crossbridge force, with all state held in public fields.
''' ModelCell evaluates the sub-models in a fixed order, each reading what earlier ones just wrote,
''' and leaves derivatives plus per-step increments from deltaprobability; EulerIntegrationStd then
''' applies them. Iapl_blk, set by Iclampsub or Vclampsub, must be current before ModelCell runs.
''' The InitialValues and defaultSTART methods load whole state sets, renewIxmag folds scale factors
''' into magnitudes, and several methods read the class field dt, which must match the integrated
''' step.
''' </summary>
Public Class IPSmodel0217


    Public constraints As Boolean = False

    'Unchanged physical constants
    Public Const R As Double = 8.3143 ' Gas constant     '[J*K^-1*mol^-1]
    ''' <summary>
    ''' Faraday is in C per mmol, which keeps concentrations in mM. With R and tempK it gives RTF of
    ''' about 26.73, the scale that every exponent such as Vm/RTF in this class is written against,
    ''' so Vm and the computed reversal potentials are on that mV scale.
    ''' </summary>
    Public Const Faraday As Double = 96.4867 ' Faraday constant [C*mmol^-1]
    Public Const tempK As Double = 310.15
    Public Const RTF As Double = (R * tempK) / Faraday
    ''' <summary>
    ''' RTF2 is about 13.37. CaNanoDomain uses it for the doubly charged Ca ion.
    ''' </summary>
    Public Const RTF2 As Double = RTF / 2 ' Double charge
    ''' <summary>
    ''' Cm converts pA/pF current densities into amounts in dIonConcdt, calculateNaK and the ATP
    ''' terms. Several permeabilities below divide by Cm in their field initializers, which run once
    ''' at construction, so changing Cm afterwards leaves those permeabilities at their 32-based
    ''' values.
    ''' </summary>
    Public Cm As Double = 32.0




    'Unchanged ExternalConcentration
    Public Ko As Double = 5.4     ' Extracellular K+ concentration [mmol/(L of H2O)]
    Public Nao As Double = 145.0 ' Extracellular Na+ concentration [mmol/(L of H2O)]
    Public Cao As Double = 1.8   ' Extracellular Ca2+ concentration [mmol/(L of H2O)]

    Public newKo As Double = 5.4     ' Extracellular K+ concentration [mmol/(L of H2O)]
    Public newNao As Double = 145.0 ' Extracellular Na+ concentration [mmol/(L of H2O)]
    Public newCao As Double = 1.8   ' Extracellular Ca2+ concentration [mmol/(L of H2O)]

    'Unchanged Cellular tetramed compartment model
    Public HR As Double 'heart rate[beat/min.]

    'Unchanged VolumeCell
    'Volume of functional space [L]
    Public Const Vol_cell As Double = 2510.0 'L = :m^2/106
    Public Vol_blk As Double = 1631.5 'L
    Public Vol_iz As Double = 87.850000000000008 'L
    Public Vol_jnc As Double = 20.080000000000002 'L
    ''' <summary>
    ''' Vol_cyt is fixed at construction as 20.08 + 87.85 + 1631.5 = 1739.43. Later changes to the
    ''' three compartment volumes do not update it, and dNaidt and dKidt divide by this stored sum.
    ''' </summary>
    Public Vol_cyt As Double = Vol_jnc + Vol_iz + Vol_blk
    Public Vol_SRt As Double = 27.61 'L = :m^2/106
    ''' <summary>
    ''' The SR volume is split 10:90, giving Vol_SRrl = 2.761 and Vol_SRup = 24.849. These divide
    ''' the SR fluxes in dIonConcdt and weight the SR concentrations in totalCai.
    ''' </summary>
    Public Vol_SRrl As Double = 0.1 * Vol_SRt
    Public Vol_SRup As Double = 0.9 * Vol_SRt
    'Unchanged 
    Public Frc_iz As Double = 0.1
    Public Frc_blk As Double = 0.9

    ''' <summary>
    ''' The three L-type fractions sum to 1. The junctional 0.15 goes through the eight-state unit
    ''' in CaRU_IonFluxes, and the iz and blk shares use the four-state schemes in izblkLCC_dydt.
    ''' </summary>
    Public FrcCaL_jnc As Double = 0.15
    Public FrcCaL_iz As Double = 0.45
    Public FrcCaL_blk As Double = 0.4

    ''' <summary>
    ''' These three are declared without a type, so they are Object. No exchanger call is made for
    ''' the junction, and 0.1 and 0.9 weight the iz and blk exchanger currents.
    ''' </summary>
    Public FrcNCX_jnc = 0
    Public FrcNCX_iz = 0.1
    Public FrcNCX_blk = 0.9

    Private maxIPMCA As Double = 0.1615 'mM/ms

    ''' <summary>
    ''' ampISERCA scales the cycle rate from calculateSERCA into JSERCA. SERCAmag and freezeSR
    ''' multiply it further.
    ''' </summary>
    Public ampISERCA As Double = 1058.3999999999999 'mM/ms

    ''' <summary>
    ''' Ptrans gives the SR transfer flux per mM of free-Ca difference between the uptake and
    ''' release compartments in TransferCaSR.
    ''' </summary>
    Public Ptrans As Double = 0.01705875 'ms-1'

    ''' <summary>
    ''' PRyR multiplies the RyR open probability in CaRU_IonFluxes. po_baseRyR is added to that
    ''' probability, so release keeps a floor of PRyR × 7.5e-5 × gradient even when no RyR state is
    ''' open.
    ''' </summary>
    Public PRyR As Double = 4.24 'ms-1
    Public po_baseRyR As Double = 7.5E-05

    ''' <summary>
    ''' Vm is pushed off exact zero by GHKNernst, CaNanoDomain and EulerIntegrationStd, each with
    ''' its own window. The GHK expressions divide by 1 - exp(-zVm/RTF), which is 0/0 at zero.
    ''' </summary>
    Public Vm As Double
    Public tgVm As Double
    Public baseVshift As Double
    Public ExtraVshift As Double
    Public dVmdt As Double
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

    ' Ca homeostasis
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


    Public ATPt_cyt As Double = 6.0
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
    Public EmNAD0_mit As Double = -320.0
    Public EmUQ0_mit As Double = 40.0
    Public EmctC0_mit As Double = 250.0
    Public EmctA0_mit As Double = 540.0
    Public nA As Double = 2.5
    Public NADbuf_mit As Double = 5.0
    Public AXPSUM_cyt As Double = 6.7
    Public CrSUM_cyt As Double = 25.0
    Public Mg_cyt As Double = 0.8
    Public KdATP_cyt As Double = 0.024
    Public KdADP_cyt As Double = 0.347

    Public fixzero As Double = 1.0
    ''' <summary>
    ''' fixzero0 multiplies the Nai and Ki updates in EulerIntegrationStd. Setting it to 0 holds
    ''' both concentrations fixed while the rest of the model keeps running.
    ''' </summary>
    Public fixzero0 As Double = 1.0

    ''' <summary>
    ''' Nvar is a Double converted with CInt, so Mery and dydt each get indices 0 to 71.
    ''' </summary>
    Public Nvar As Double = 71
    Public Mery(CInt(Nvar)) As Double
    Public dydt(CInt(Nvar)) As Double
    Public Carry(100) As Double
    Public EndAddress As Long


    Public isIVcurve As Boolean
    Public fixCa As Boolean = False

    Public Denominator As Double

    ''' <summary>
    ''' dt is read directly by extConcentrations, calculateINarate, ContractionNL2008 (through
    ''' deltaprobability) and calculateLeadP. It must therefore equal the step later passed to
    ''' EulerIntegrationStd. adjustDT can rewrite it when the field is passed by reference.
    ''' </summary>
    Public dt As Double = 0.05 'ms


    Public NP(20) As Double 'Actio-potential, Lead fields
    Public BP1 As Double 'Force or tension (Sarcomere force)
    Public BP2 As Double 'Ca transient
    Public BP3 As Double ' stability
    Public BP4 As Double 'natural frequency
    Public BP5 As Double
    Public BP6 As Double
    Public Eval As Double
    Public PScycle As Double
    Public LogSQS As Double = 3
    ''' <summary>
    ''' In calculateLeadP, row 2 holds each element's weight (summed into sumGx) and row 4 its
    ''' potential. Rows 3 and 5 receive copies of rows 2 and 4, row 7 holds each weighted share of
    ''' VL, and row 6 holds the per-element rate terms. Rows 11 and 12 group those by current, and
    ''' rows 14 and 15 hold their absolute values; columns 1 to 42 are the elements.
    ''' </summary>
    Public DA(20, 43) As Double '0: Cell ID, 1: membrane conductance, 2: membrane capacitance etc.
    Public VL As Double, oldVL As Double, dVLdt As Double
    Private Gtot As Double
    Private dV As Double = 0.2
    Public sumGx As Double
    Public SCtbdVLdt As Double
    Public SCtbVL As Double
    Private Ctb As Double
    Private CtbEx As Double
    Public absVL As Double
    Public absdVLdt As Double
    ''' <summary>
    ''' numX is the number of DA columns that calculateLeadP loops over. The grouping code there
    ''' hard-codes the same 42 columns.
    ''' </summary>
    Private numX As Double = 42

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

    Public clampMode As String = "Iclamp"
    Public Iapl_blk As Double = 0.0
    Public Samplitude As Double = 0


    ''' <summary>
    ''' With these defaults, Iclampsub applies Samplitude from 25000 to 25500 ms and again from
    ''' 40000 to 40500 ms.
    ''' </summary>
    Public ItestOn As Double = 25000
    Public ItestOff As Double = 25500.0
    Public SInterval As Double
    ''' <summary>
    ''' VtestOn and VtestOff bound the test window in Vclampsub, 50 to 450 ms with these defaults.
    ''' Outside that window the cell is driven towards Vhold.
    ''' </summary>
    Public VtestInterval As Double = 5
    Public Vhold As Double = -50
    Public Vtest As Double
    Public VtestOn As Double = +50
    Public VtestOff As Double = 450

    Public IsMClamp As Boolean

    ''' <summary>
    ''' BathDiffusion takes the value of KmPMCA, 0.0005 per ms, so bath concentrations relax towards
    ''' their targets with a 2000 ms time constant.
    ''' </summary>
    Private BathDiffusion As Double = KmPMCA
    Private pipetteDiffusion As Double = 0.0002

    'Ca transfer
    Public Jrel_SR As Double

    'Unchanged SERCA
    Public JSERCA As Double
    Public JSERCA_TC As Double
    Public Jleak_SR As Double
    Public Jtrans_SR As Double
    ''' <summary>
    ''' freezeSR multiplies JSERCA, Jtrans_SR and Jrel_SR, so setting it to 0 stops every SR flux at
    ''' once.
    ''' </summary>
    Public freezeSR As Double = 1
    Public E1_ISERCA As Double
    Public dE1_ISERCAdt As Double

    Public dATP_SERCA As Double
    Public dATP_SERCA_TC As Double
    Public SERCAmag As Double = 1

    'Caicum Buffers: Exogeneous Ca2+ buffers
    Public JCaB_blk As Double

    Public newBAPTA As Double = 0.0
    Public BtotBAPTA_blk As Double = 0.0
    Private Const konBAPTA As Double = 94
    Private Const koffBAPTA As Double = 0.011938
    Private Const KdBAPTA As Double = 0.000127
    Public BAPTACa_blk As Double
    Public BAPTAf_blk As Double


    'Ca buffer in the Cytosol
    'Ca buffer for Calmodulin
    Public CaMCa As Double
    Public dCaMCadt As Double
    Public P1_dCaMCadt As Double
    ''' <summary>
    ''' KdCaM equals KoffCaM/KonCaM, 0.0238/3.4 = 0.007. CaBuffblk itself uses only the on and off
    ''' rates.
    ''' </summary>
    Private Const BtotCaM As Double = 0.024
    Private Const KoffCaM As Double = 0.023799999999999998
    Private Const KonCaM As Double = 3.4
    Private Const KdCaM As Double = 0.006999999999999999

    'Ca buffer for Trponin-C 
    Public TnChCa As Double
    Public dTnChCadt As Double
    Public P1_dTnChCadt As Double
    ''' <summary>
    ''' KdTnCh is KoffTnCh/KonTnCh, 0.000032/2.37.
    ''' </summary>
    Private Const BtotTnCh As Double = 0.007
    Private Const KonTnCh As Double = 2.37
    Private Const KoffTnCh As Double = 0.000032
    Private Const KdTnCh As Double = 1.3502109704641349E-05


    'Ca buffer for SR
    Public SRCa As Double
    Public dSRCadt As Double
    Public P1_dSRCadt As Double
    ''' <summary>
    ''' KdSR is KoffSR/KonSR, 0.006/10.
    ''' </summary>
    Private Const BtotSR As Double = 0.0171
    Private Const KonSR As Double = 10.0 'mmol-1ms-1
    Private Const KoffSR As Double = 0.006  'ms-1
    Private Const KdSR As Double = 0.0006000000000000001

    'Ca buffer at the LCC
    Public JCaB_iz As Double


    'Ca buffer in the junctional cleft
    Private dLCa_izdt As Double
    Private P1_dLCa_izdt As Double
    Private dHCa_izdt As Double
    Private P1_dHCa_izdt As Double
    Private Const KonL As Double = 10 ' mmol-1ms-1
    ''' <summary>
    ''' koffL's value 0.13 also serves as the exponential coefficient in the spermine term betaSPM
    ''' of calculateIK1 and calculateIK1ss.
    ''' </summary>
    Private Const koffL As Double = 0.13 'ms-1
    Private Const KonH As Double = 10 ' mmol-1ms-1
    ''' <summary>
    ''' KoffH's value 0.003 is the ACh concentration that half-saturates alfa_ACh in calculateIKACh.
    ''' </summary>
    Private Const KoffH As Double = 0.003 'ms-1

    'Ca buffer in L0-control volume
    Public JCaB_jnc As Double
    ''' <summary>
    ''' These are the total junctional buffer capacities. CaBuffjnc_Inst pairs them with the iz
    ''' dissociation constants KdL_iz and KdH_iz.
    ''' </summary>
    Private Const BtotL_jnc As Double = 1.1095
    Public LCa_jnc As Double
    Private dLCa_jncdt As Double
    Private P1_dLCa_jncdt As Double

    Private Const BtotH_jnc As Double = 0.398
    Public HCa_jnc As Double
    Private dHCa_jncdt As Double
    Private P1_dHCa_jncdt As Double
    Private Lf_jnc As Double
    Private Hf_jnc As Double
    Public CaMf As Double
    Public TnChf As Double
    Public SRf As Double

    'Ca buffer in iz-control volume
    Private Const BtotL_iz As Double = 0.6078
    Private Const koffL_iz As Double = 1.3
    Private Const KonL_iz As Double = 100.0
    ''' <summary>
    ''' KdL_iz and KdH_iz equal the off/on ratios declared here, 1.3/100 and 0.03/100. The
    ''' instantaneous buffer solvers use only these ratios.
    ''' </summary>
    Private KdL_iz As Double = 0.013000000000000001 'mmol/L
    Private Const BtotH_iz As Double = 0.2178
    Private Const KoffH_iz As Double = 0.03
    Private Const KonH_iz As Double = 100.0
    Private KdH_iz As Double = 0.0003 'mmol/L
    Public LCa_iz As Double
    Public HCa_iz As Double
    Public Lf_iz As Double
    Public Hf_iz As Double

    'Ca buffer in dyadic-SR
    Private Const Btot_Csqn As Double = 10
    Private Const KoffCsqn As Double = 65.0
    Private Const KonCsqn As Double = 100.0

    'Unchanged BoundaryDiffusionCaHomeo
    Public Const GCa_jnciz As Double = 32158.0 '[mL*ms^-1]
    Public Const GCa_izblk As Double = 2076.1


    Public JCa_jnciz As Double
    Public JCa_izblk As Double
    Public A As Double
    Public B As Double

    ' Unchanged Na-K pump.
    Public maxINaK As Double = 82.41600000000001
    Public INaKmag As Double = 2.0 ' A*F^-1
    Public INaK As Double

    Public INaK_Na_cyt As Double
    Public INaK_K_cyt As Double
    Public P1_6_NaK As Double
    Public P7_NaK As Double
    Public P8_13_NaK As Double
    Public P14_15_NaK As Double
    Public dP1_6_NaKdt As Double
    Public dP7_NaKdt As Double
    Public dP8_13_NaKdt As Double
    Public dATP_NaK As Double
    Public k1p_NaK As Double = 0.72 'ms_1
    ''' <summary>
    ''' k1m_NaK and k2p_NaK take RatioATP_contraction's value, 0.08, at construction.
    ''' </summary>
    Public k1m_NaK As Double = RatioATP_contraction '0.08
    Public k2p_NaK As Double = RatioATP_contraction ' 0.08 'ms-1
    Public k2m_NaK As Double = 0.008 'ms-1
    Public k3p_NaK As Double = 4.0  'ms-1
    Public k3m_NaK As Double = 8000 'mM^-2ms_1
    Public k4p_NaK As Double = 0.3 'mM^-2ms-1
    Public k4m_NaK As Double = 0.2 'ms-1
    Public KdKe0_NaK As Double = 0.8
    Public KdKi0_NaK As Double = 18.8 ' mmol/L
    Public KdNae0_NaK As Double = 26.8
    Public KdNai0_NaK As Double = 5.0 ' mmol/L
    Public KdMgATP_NaK As Double = 0.6 ' mmol/L
    ''' <summary>
    ''' These coefficients turn the cycle current into 3 Na+ outward and 2 K+ inward parts, so
    ''' INaK_Na + INaK_K = INaK.
    ''' </summary>
    Public stoiNa_NaK As Double = 3
    Public stoiK_NaK As Double = -2

    ''' <summary>
    ''' These are the fractions of the membrane voltage felt by each binding step. calculateNaK
    ''' multiplies each base Kd by exp(fraction × Vm/RTF); at Vm = 26.73 the external Na Kd grows by
    ''' e^0.44 ≈ 1.55.
    ''' </summary>
    Public dV_Nae_NaK As Double = 0.44
    Public dV_Nai_NaK As Double = -0.14
    Public dV_Ke_NaK As Double = 0.23
    Public dV_Ki_NaK As Double = -0.14

    Public fVm_NaK As Double
    Public KdNao_NaK As Double
    Public KdNai_NaK As Double
    Public KdKo_NaK As Double
    Public KdKi_NaK As Double

    Public orgcrf_NaK As Double = 0.24
    ''' <summary>
    ''' crf_NaK and crf_NCX have no initializer, so they start at 0, and INaK and INCX stay zero
    ''' until something assigns them. RegulatemaxINaK and RegulateCaitotal adjust them against
    ''' stdNai and stdtotCai.
    ''' </summary>
    Public crf_NaK As Double
    Public stdNai As Double = 6.1
    Public slope As Double = 1.2   '@setInter[0,0,1000,0];
    Public orgcrf_NCX As Double = 1
    Public crf_NCX As Double
    ''' <summary>
    ''' 79 is close to the totalCai of the InitialValuesCell38 and Cell91 states, about 78.98: 4.37
    ''' from jnc, 10.46 from iz, 23.58 from blk, 31.39 from SRup and 9.18 from SRrl.
    ''' </summary>
    Public stdtotCai As Double = 79.0
    Public totalCai As Double
    ' 0:[7] fct.2012-02-10_09.fct
    'Unchanged
    Public maxINCX As Double = 34.8 'A*F^-1'
    ''' <summary>
    ''' Each exchanger inactivation rate has an 'on' value, used fully when fCaina is 1, and an
    ''' 'off' value, used fully when fCaina is 0. calculateNCX mixes the two linearly.
    ''' </summary>
    Private a1off_NCX As Double = 0.0015
    Private a1on_NCX As Double = 0.002
    Private b1off_NCX As Double = 0.0000005



    Private b1on_NCX As Double = 0.0012
    Private a2off_NCX As Double = 0.02
    Private a2on_NCX As Double = 0.00006
    Private b2off_NCX As Double = 0.0002
    Private b2on_NCX As Double = 0.18
    'Unchanged
    Private KmNao_NCX As Double = 87.5
    Private KmNai_NCX As Double = 20.74854 ' mmol/L
    Private KmCao_NCX As Double = 1.38
    Private KmCai_NCX As Double = 0.0184 ' mmol/L
    Private Kmact_NCX As Double = 0.004
    Private nHNa_NCX As Double = 3.0
    ''' <summary>
    ''' partition_NCX splits the voltage dependence between the two directions: k1_NCX = exp(0.32
    ''' Vm/RTF) and k2_NCX = exp(-0.68 Vm/RTF).
    ''' </summary>
    Private partition_NCX As Double = 0.32

    Public INCX As Double
    Public INCX_iz As Double
    Public INCXNa_iz As Double
    Public INCXCa_iz As Double

    Public I1NCX_iz As Double
    Public I2NCX_iz As Double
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

    Public INCXmag As Double = 2.0 'A*F^-1'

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
    Public k3_NCX As Double = 1 'M3Ca*S
    Public k4_NCX As Double = 1 'S*M3Ca
    Public alphaE As Double
    Public betaE As Double

    'Unchanged
    Public orgP_Kpl As Double = 0.00028000000000000003
    Public P_Kpl As Double
    Public IKpl As Double
    Public IKplmag As Double = 1.0
    Public IbNSC As Double
    Public IbNSC_Na As Double
    Public IbNSC_K As Double
    ''' <summary>
    ''' P_bnscK is fixed at construction to 0.4 × P_bnscNa.
    ''' </summary>
    Public P_bnscNa As Double = 0.005852 / Cm
    Public P_bnscK As Double = P_bnscNa * 0.4
    Public IbNSCmag As Double = 1.3
    Public IbCa As Double
    Public IbCa_iz As Double
    Public IbCa_blk As Double
    ''' <summary>
    ''' P_bCa evaluates to 0.004 / 32 × 10 = 0.00125.
    ''' </summary>
    Public P_bCa As Double = 0.004 / Cm * 10

    'L-type Ca2+ channel
    Public ILCCa As Double
    Public ILCCa_iz As Double
    Public ILCCa_blk As Double
    Public ILCCa_Na_iz As Double
    Public ILCCa_K_iz As Double
    Public ILCCa_Na_blk As Double
    Public ILCCa_K_blk As Double
    ' 0:[6] fct.2010-02-21_16.fct
    Public PLCCa As Double = 0.44 / Cm
    Public ICaTInf As Double
    Public ICaT As Single
    Public ICaT_blk As Double
    Public ICaT_iz As Double
    Public ICaTmag As Double = 1.0
    ' 0:[30] fct.2009-10-14_14.fct
    Public PCaT As Double = 306.0 / Cm
    Public dalfa_CaT As Double
    Public dbeta_CaT As Double
    Public falfa_CaT As Double
    Public fbeta_CaT As Double
    Public d_CaT As Double
    Public dd_CaTdt As Double
    Public f_CaT As Double
    Public df_CaTdt As Double
    Public pO_CaT As Double

    'Unchanged
    Public Ist As Double
    Public Ist_Na As Double
    Public Ist_K As Double
    Public IstNainf As Double
    Public PstNa As Double
    Public Pstmag As Double = 1.0
    Public IstKinf As Single
    Public RstK As Double = 0.585
    Public RstKmag As Double = 1.0
    Public originalPstNa As Double = 0.00236
    Public vShift_st As Double = 0.0
    'Unchanged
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

    'Unchanged
    Public Iha As Double
    Public Iha_K As Double
    Public Iha_Na As Double
    ' 0:[10] fct.2010-02-21_17.fct
    Public originalPNaha As Double = 0.03642
    ''' <summary>
    ''' originalPKha is 4.244 × originalPNaha, about 0.1546, fixed at construction.
    ''' </summary>
    Public originalPKha As Double = originalPNaha * 4.244
    Public PKha As Double
    Public PNaha As Double
    Public alfaf_ha As Double
    Public betaf_ha As Double
    Public myuf_ha As Double
    Public Lamdaf_ha As Single
    Public vshift_ha As Double = -10.0
    Public Ihamag As Double = 0.45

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
    Public SSIK1kinetics As Boolean = False ' if true, then O_IK1=oinf

    Public IK1mag As Double = 1.0929600000000002
    Public IKrmag As Double = 1.1193600000000001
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
    Public IKurmag As Double = 1.0
    Public ua_sift As Double = 9.0 'mV
    Public pO_IKur As Double
    Public oGK1 As Double = 0.42

    ''' <summary>
    ''' GK1 copies oGK1 only at construction.
    ''' </summary>
    Public GK1 As Double = oGK1
    Public IK1_K_cyt As Double
    Public Pbspm As Double
    Public ssPbspm As Double
    Public dPbspmdt As Double
    Public pO_IK1 As Double
    Public pO_mode1 As Double
    Public pO_mode2 As Double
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

    Public SPM As Double = 5.0
    Public frac_mode1 As Double = 0.9

    Public IKs As Double

    Private b2_IKs As Double = 0.000296

    Private a3_IKs As Double = 0.0003
    ''' <summary>
    ''' b3_IKs takes KoffH_iz's value, 0.03 per ms, as the C2→C1 rate in calculateIKs.
    ''' </summary>
    Private b3_IKs As Double = KoffH_iz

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

    Public PKs As Double = 0.4
    ''' <summary>
    ''' perNa_IKs is fixed at construction to 0.04 × 0.4 = 0.016, so changing PKs later leaves the
    ''' Na part unchanged.
    ''' </summary>
    Public perNa_IKs As Double = 0.04 * PKs
    Public a1_IKs As Double
    Public b1_IKs As Double
    Public a1_IKso As Double
    Public b1_IKso As Double
    Public vsift_IKs As Double = -10.0

    Public IKs_K As Double
    Public IKs_Na As Double
    Public IKsmag As Double = 1.0229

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
    Public PKtoEndo As Double = 0.01729
    ''' <summary>
    ''' pNa_IKto is 0.09 × PKtoEndo at construction.
    ''' </summary>
    Public pNa_IKto As Double = PKtoEndo * 0.09

    Public IKtomag As Double = 1.0

    ' 0:[5] fct.2012-02-10_13.fct
    Public IKACh As Double
    Public ACh As Single = 0
    Public newACh As Single = 0
    Public GKACh As Double = 0.2025
    Public O_ACh As Double
    Public dO_AChdt As Double
    Public alfa_ACh As Double
    Public beta_ACh As Double

    ' 0:[4] fct.2010-02-21_12.fct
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
    Public oGIKr As Double = 0.049643999999999994
    Public GIKr As Double = oGIKr
    Public vsift_IKr2 As Double = 5
    Public vsift_IKr1 As Double = 6

    Public limitGIKr As Double

    Public IKATP As Double
    ''' <summary>
    ''' N_KATP evaluates to 600/32 = 18.75.
    ''' </summary>
    Public N_KATP As Double = 600 / Cm
    Public rKATP As Double
    Public PoK_ATP As Double = 0.8
    Public GKATP As Double

    Public INa As Double
    Public sclI1I2 As Double = 1.0
    Public INaT As Double
    Public INaL As Double
    ''' <summary>
    ''' INaLratio takes RatioATP_contraction's value, 0.08. In calculateINamag, 8% of PNa goes to
    ''' the late-mode model and 92% to the transient model.
    ''' </summary>
    Public INaLratio As Double = RatioATP_contraction '0.08
    'Unchanged 
    Public PNa As Double = 73.77825 'cm/s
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
    ''' This factor multiplies the slow late-mode transitions (I1⇄I2, I2→C, I2⇄Is, Is→C) both in
    ''' their rate constants and in the EulerIntegrationStd updates, so 0 freezes them.
    ''' </summary>
    Public fixzero_INaLslowgate As Double = 1.0
    Public orgVshiftNa As Double = 6.0 'on07Jul2020
    Public VshiftNa As Double
    Public VshiftNasf As Double = 1.0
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
    Public INamag As Double = 1.0

    ' 0:[11] fct.2010-02-26_14.fct
    Public Ycc_iz As Double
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
    Public Ca_loc_iz As Double
    Public Ca_loc_blk As Double

    Public product_CaL As Double
    Public fixCaconc As Boolean
    Public orgVshiftCaL As Double = -3
    Public VshiftCaL As Double = orgVshiftCaL
    Public VshiftCaLsf As Double = 1
    Public kslowf_CaL As Double
    Public kslowb_CaL As Double
    Public us_CaL As Double
    Public dus_CaLdt As Double
    Public kusCaL As Double = 0.55
    Public FusCaLmag As Double = 1
    Public FusCaLsf As Double = 1
    Public cfkocVm_CaL As Double = 0.5
    Public orgKL As Double = 0.00396
    Public KL As Double
    Public KLmag As Double = 2.505
    Public fVmAct As Double
    Private mEtan1 As Double
    Private mEtan2 As Double

    ''' <summary>
    ''' TL divides the Ca-dependent L-type closing rate in calculateICaLCagate.
    ''' </summary>
    Private TL As Double = 147.51
    Public orgPCaL As Double = 5.0680000000000005
    Public PCaL As Double
    Public ICaLmag As Double = 1.221

    Public perNa_ICaL As Double
    Public perK_ICaL As Double

    ''' <summary>
    ''' ATPCaL feeds ATPfactor = 1/(1 + (1.4/ATPCaL)^3), which is about 0.987 at 6.
    ''' </summary>
    Public ATPCaL As Double = 6 '6~8
    Public ATPfactor As Double

    Public ICaL As Double
    Public ICaL_jnc As Double
    Public ICaL_iz As Double
    Public ICaL_blk As Double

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
    Public kYoooYooc As Double
    Public kYoocYooo As Double
    Public kYocoYocc As Double
    Public kYoccYoco As Double
    Public kYcooYcoc As Double
    Public kYcocYcoo As Double
    Public kYccoYccc As Double
    Public kYcccYcco As Double
    Public kYoooYcoo As Double
    Public kYcooYooo As Double
    Public kYoocYcoc As Double
    Public kYcocYooc As Double
    Public kYocoYcco As Double
    Public kYccoYoco As Double
    Public kYoccYccc As Double
    Public kYcccYocc As Double
    Public kYoooYoco As Double
    Public kYocoYooo As Double
    Public kYoocYocc As Double
    Public kYoccYooc As Double
    Public kYcooYcco As Double
    Public kYccoYcoo As Double
    Public kYcocYccc As Double
    Public kYcccYcoc As Double
    Public Ca_clamp As Double = 0.00001
    Public Ca_ndLR As Double
    Public Ca_nd0R As Double
    Public Ca_ndL0 As Double
    Public Ca_nd00 As Double
    Public minCa_ndLR As Double

    Public kRoc As Double
    Public kRco As Double
    Public kcoVm As Double
    Public kocVm As Double

    ''' <summary>
    ''' CaNanoDomain divides JLCC and JRyR by gD_nd, giving fL ≈ 0.014 and fR ≈ 0.308. These weight
    ''' channel influx against diffusion in the local Ca balances.
    ''' </summary>
    Public JLCC As Double = 0.000913
    Public JRyR As Double = 0.02 'mM//ms
    Public gD_nd As Double = 0.065 'mM//ms
    Public gD_free As Double = 0.065 'mM//ms
    Public po_LCC As Double
    Public po_RyR As Double
    Public pot_RyR As Double
    Public Vshift_base As Double = -5.0
    Public orgExtraVshift As Double = -2.0
    Public extraVshiftsf As Double = 1.0

    'set scale factors of currents
    Public IK1sf As Double = 1
    Public IKrsf As Double = 1
    Public IKssf As Double = 1
    Public IKursf As Double = 1
    Public IKtosf As Double = 1
    Public INasf As Double = 1
    Public ICaLsf As Double = 1
    Public KLsf As Double = 1
    ''' <summary>
    ''' ICaTsf starts at 0. renewIxmag multiplies ICaTmag by it and then resets it to 1, which
    ''' leaves ICaTmag at 0, so T-type current stays zero either way.
    ''' </summary>
    Public ICaTsf As Double = 0.0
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
    Public initialICaTsf As Double = 0.0
    Public initialIhasf As Double = 1
    Public initialIstsf As Double = 1
    Public initialIbNSCsf As Double = 1
    Public initialVshiftCaLsf As Double = 1
    Public initialVshiftNasf As Double = 1

    Private DVm As Double
    Private expF As Double
    Public ratioBS As Double = 1 'Js_bs=JRyR/gD_bs [mL/min]
    Private gD_bs As Double
    Private fbs As Double
    Private fR As Double
    Private fL As Double

    'CaRU model complex variables
    Public BlinkS As Boolean = False

    Public Cabs_0R As Double
    Public Cabs_LR As Double
    Public factive As Double
    Private microMCaT As Double
    Private microMCaA As Double
    Public ft As Double
    ''' <summary>
    ''' fn multiplies the RyR opening rate krco in RyRkineticsStern2013.
    ''' </summary>
    Private fn As Double = 7
    ' 0:[18] fct.2013-04-02_13.fct
    Public Km_RyR As Double
    Private RyRkco As Double
    Private RyRkoc As Double

    ' 0:[18] fct.2013-04-02_13.fct
    Public fixedkco As Double
    ''' <summary>
    ''' Qten multiplies both RyR rates. kom_RyR gives the constant closing rate 3 × 0.5664 = 1.6992
    ''' per ms, and khalf_RyR with exponent hry = 2.7 sets the Ca sensitivity of the opening terms.
    ''' </summary>
    Private Qten As Double = 3
    Private sloc0 As Double = 0.1
    Private hry As Double = 2.7
    Private kom_RyR As Double = 0.5664
    Private kon_RyR As Double = 0.4
    Private khalf_RyR As Double = 0.025
    Private pC As Double
    ''' <summary>
    ''' Nc enters only through the exponent (Nc - 1) × 0.74 = 6.66 applied to pC in
    ''' RyRkineticsStern2013.
    ''' </summary>
    Private Nc As Double = 10
    Private Akrco As Double
    Private Ckcop As Double
    Private ftpC As Double
    'Plasmalemeal Ca pump
    Private Const KmPMCA As Double = 0.0005 'mM

    Public IPMCA As Double
    Public IPMCA_Ca_iz As Double
    Public IPMCA_Ca_blk As Double
    Public dATP_PMCA_iz As Double
    Public dATP_PMCA_blk As Double

    'TnC model for Isometric  
    Public IsoMetric As Boolean = True

    Public Ca As Double
    Public halfSL As Double = 1.0
    Public crsBrLnX As Double = 0.994 '[µm]
    ''' <summary>
    ''' TSt is the total of the six troponin/crossbridge states. ContractionNL2008 computes TS as
    ''' TSt minus the other five, so only five states are integrated.
    ''' </summary>
    Public TSt As Double = 11.5 / 3
    ''' <summary>
    ''' nCaBS is both the Ca count per unit subtracted in CaBuffblk and the exponent on µM Ca in the
    ''' binding and release rates of ContractionNL2008.
    ''' </summary>
    Public nCaBS As Double = 3 'for TnC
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
    ''' <summary>
    ''' These are the rate constants of the crossbridge cycle. Yb and Zr are multiplied by Mca³, so
    ''' they act per µM³.
    ''' </summary>
    Public Yb As Double = 0.1816
    Public Zb As Double = 0.1397
    Public ratef As Double = 0.0023
    Public eqvhalfSL As Double = 1.15
    Public convertF As Double = 15.0
    Public Yp As Double = 0.1397
    Public Zp As Double = 0.2095
    Public Yr As Double = 0.1397
    Public Zr As Double = 7.2626
    Public Yq As Double = 0.2328
    Public Zq As Double = 0.3724
    Public Za As Double = 0.0023
    Public Yv As Double = 1.5
    Public Yvd As Double = Yv
    Public rateg As Double
    Public rategd As Double
    Public Yd As Double = 0.0333
    Public Yc As Double = 1.0
    Public Lc As Double = 1.2
    Public Fb As Double
    Public Fbw As Double
    Public Fbp As Double
    Public hw As Double
    Public dhwdt As Double
    Public hwr As Double = 0.0001
    Public hp As Double
    Public dhpdt As Double
    ''' <summary>
    ''' hpr takes KoffSR's value, 0.006. hp relaxes towards hpr, and hw towards hwr, at rateB.
    ''' </summary>
    Public hpr As Double = KoffSR
    Public rateB As Double = 0.5
    Public Ap As Double = 2700
    Public Aw As Double = 540
    Public Fp As Double
    ''' <summary>
    ''' Ke and Le are the fifth-power and linear coefficients of the passive force in FbFp, measured
    ''' from L0.
    ''' </summary>
    Public Ke As Double = 105000
    Public L0 As Double = 0.97
    Public Le As Double = 10
    Public Fext As Double
    Public isometricL As Double = 1
    Public dATP_contraction As Double
    ''' <summary>
    ''' RatioATP_contraction also supplies the initial values of k1m_NaK, k2p_NaK and INaLratio.
    ''' </summary>
    Private Const RatioATP_contraction As Double = 0.08
    Public JCaTnC_3Ca As Double
    Private d12 As Double
    Private d23 As Double
    Private d34 As Double
    Private d45 As Double
    Private d56 As Double
    Private d61 As Double
    Public dab As Double
    ''' <summary>
    ''' adjustDT picks the step that would move Vm by optVm at the current dVmdt, then clamps it to
    ''' the two limits below.
    ''' </summary>
    Public optVm As Double = 0.06 'mV
    Public upperLimitDt As Double = 0.15 'msec
    Public lowerLimitDt As Double = 0.002 'msec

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


    ''' <summary>
    ''' Evaluates every sub-model once for the current state, in an order the step depends on.
    ''' External and substrate values come first, then CaHomeostasis solves free Ca and Ca_SRrl, and
    ''' CaNanoDomain uses Ca_SRrl for local Ca. MembraneCurrentOrg then produces the voltage rates
    ''' that SRCadynamics reuses for the junctional unit, and MembranePotential follows once the
    ''' junctional currents exist. dIonConcdt comes last because it needs Jrel_SR, JSERCA and the
    ''' boundary fluxes.
    ''' </summary>
    Public Sub ModelCell(sweepTime As Double)
        extConcentrations()
        substrateConcentrations()
        CaHomeostasis()
        CaNanoDomain()
        MembraneCurrentOrg()
        SRCadynamics()
        MembranePotential(sweepTime)
        ' Force uses the bulk free Ca that CaBuffblk computed in this same step.
        ContractionNL2008(Cafree_blk)

        dIonConcdt()
        ' totalCai is the Ca amount in all five compartments, concentration times volume, and
        ' RegulateCaitotal compares it with stdtotCai. The three cytosolic totals include
        ' buffer-bound Ca, while Ca_SRup is a free value.
        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl


    End Sub

    ''' <summary>
    ''' Advances every integrated state by one forward-Euler step. Most states use derivative × dt.
    ''' The INa Markov states and troponin states instead use increments that deltaprobability
    ''' computed with the class field dt, so the dt argument must equal that field or the two groups
    ''' fall out of step. Complement states (C_TM, C_LM, Ycc_iz, Yccc, E2_NCX, TS and others) are
    ''' recomputed by the rate code as 1 or TSt minus the rest, keeping each group at its total.
    ''' </summary>
    Public Sub EulerIntegrationStd(dt As Double)
        ' This ±1e-7 window keeps Vm off exact zero, where the GHK terms become 0/0. GHKNernst and
        ' CaNanoDomain apply wider windows of their own.
        Vm = Vm + dVmdt * dt
        'avoid the critical depolarization
        If Vm > -0.0000001 And Vm < 0.0000001 Then Vm = 0.0000001

        Nai = Nai + dNaidt * dt * fixzero0
        Ki = Ki + dKidt * dt * fixzero0

        ' CaMCa, TnChCa and SRCa are contained in Catot_blk. Only their share is integrated here,
        ' and CaBuffblk subtracts them to recover free Ca.
        Catot_blk = Catot_blk + dCatot_blkdt * dt
        CaMCa = CaMCa + dCaMCadt * dt
        TnChCa = TnChCa + dTnChCadt * dt
        SRCa = SRCa + dSRCadt * dt
        Catot_iz = Catot_iz + dCatot_izdt * dt
        Catot_jnc = Catot_jnc + dCatot_jncdt * dt
        Ca_SRup = Ca_SRup + dCa_SRupdt * dt
        Catot_SRrl = Catot_SRrl + dCato_SRrldt * dt

        ' Seven of the eight junctional LCC–RyR states are integrated here. CaRU_dydt recomputes
        ' Yccc from conservation.
        Yooo = Yooo + dYooodt * dt
        Yooc = Yooc + dYoocdt * dt
        Ycoo = Ycoo + dYcoodt * dt
        Ycoc = Ycoc + dYcocdt * dt
        Ycco = Ycco + dYccodt * dt
        Yoco = Yoco + dYocodt * dt
        Yocc = Yocc + dYoccdt * dt
        us_CaL = us_CaL + dus_CaLdt * dt
        Yco_iz = Yco_iz + dYco_izdt * dt
        Yoc_iz = Yoc_iz + dYoc_izdt * dt
        Yoo_iz = Yoo_iz + dYoo_izdt * dt
        Yco_blk = Yco_blk + dYco_blkdt * dt
        Yoc_blk = Yoc_blk + dYoc_blkdt * dt
        Yoo_blk = Yoo_blk + dYoo_blkdt * dt

        ' Each increment moves probability from the first state of a pair to the second, so adding
        ' it to one state and subtracting it from the other keeps each mode's total constant.
        O_TM = O_TM + d12_TM - d23_TM
        I2_TM = I2_TM + d23_TM - d31_TM - d34_TM
        Is_TM = Is_TM + d34_TM - d41_TM
        O_LM = O_LM + d12_LM - d23_LM
        ' With fixzero_INaLslowgate at 0, these lines drop the slow-gate terms, matching the rate
        ' constants that calculateINarate also multiplies by it.
        I1_LM = I1_LM + d23_LM - d31_LM - d34_LM * fixzero_INaLslowgate
        I2_LM = I2_LM + d34_LM - d41_LM * fixzero_INaLslowgate - d45_LM
        Is_LM = Is_LM + d45_LM - d51_LM * fixzero_INaLslowgate

        d_CaT = d_CaT + dd_CaTdt * dt
        f_CaT = f_CaT + df_CaTdt * dt
        d_st = d_st + dd_stdt * dt
        f_st = f_st + df_stdt * dt
        us_st = us_st + dus_stdt * dt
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

        ' The fourth pump state, P9_14, is not stored; calculateNaK recomputes it as 1 minus these
        ' three.
        P1_6_NaK = P1_6_NaK + dP1_6_NaKdt * dt
        P7_NaK = P7_NaK + dP7_NaKdt * dt
        P8_13_NaK = P8_13_NaK + dP8_13_NaKdt * dt

        ' The five chained increments cover TS→TSCa3→TSCa3W→TSCa3S→TSS→TSW→TS. TS is recomputed
        ' from TSt, so the cycle total stays fixed.
        TSCa3 = TSCa3 + d12 - d23
        TSCa3W = TSCa3W + d23 - d34
        TSCa3S = TSCa3S + d34 - d45
        TSS = TSS + d45 - d56
        TSW = TSW + d56 - d61

        hw = hw + dhwdt * dt
        hp = hp + dhpdt * dt

    End Sub

    ''' <summary>
    ''' Builds a weighted-mean potential VL from 42 elements held in DA: each share is weight ×
    ''' potential / total weight, and VL is their sum. For example, two weight-2 elements at -80 and
    ''' 0 give VL = -40. The shares are grouped by current type, their absolute values are summed
    ''' into absVL and absdVLdt, and weights and products are copied into the s and c fields. If
    ''' sumGx is 0, every share divides by zero and VL becomes NaN or infinite.
    ''' </summary>
    Public Sub calculateLeadP()
        Dim h As Integer
        Dim sumCtb As Double
        ' Rows 3 and 5 receive the current contents of rows 2 and 4 before anything else is
        ' computed.
        For h = 1 To numX ' prepare data to display shift of lead fields
            DA(3, h) = DA(2, h)
            DA(5, h) = DA(4, h)
        Next h
        ' oldVL keeps the VL from the previous call for dVLdt. On the first call it holds whatever
        ' VL held before.
        oldVL = VL
        sumGx = 0
        sumCtb = 0
        For h = 1 To numX
            sumGx += DA(2, h) ' calculate total conductance
        Next h

        For h = 1 To numX
            DA(7, h) = DA(2, h) * DA(4, h) / sumGx
            sumCtb = sumCtb + DA(7, h)
        Next h
        VL = sumCtb

        SCtbdVLdt = 0.0
        For h = 1 To numX
            ' The row 6 term has the product-rule form of d(weighted mean)/dt, built from the
            ' differences between rows 2 and 3 and between rows 4 and 5, and divided by the field
            ' dt.
            DA(6, h) = ((DA(2, h) - DA(3, h)) * (DA(4, h) - VL) + DA(2, h) * (DA(4, h) - DA(5, h))) / sumGx / dt
            SCtbdVLdt += DA(6, h)
        Next h
        ' dVLdt uses the field dt, so this method is meant to run once per step of that length.
        dVLdt = (VL - oldVL) / dt


        ' The column groups 1–4, 5–6, 7–8, 9, 10–19, 20–21, 22, 23, 24–27, 28, 29, 30–31, 32–33,
        ' 34–37, 38, 39–40, 41 and 42 cover all 42 elements exactly once, so the row 11 slots sum
        ' to VL.
        DA(11, 2) = DA(7, 1) + DA(7, 2) + DA(7, 3) + DA(7, 4)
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
        DA(11, 40) = DA(7, 42)

        ' Row 12 groups the row 6 rate terms with the same column-to-slot mapping.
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
        DA(12, 40) = DA(6, 42)


        ' absVL sums the magnitudes of the grouped shares, so groups of opposite sign add rather
        ' than cancel: shares of +10 and -10 give VL = 0 but absVL = 20.
        DA(14, 2) = Math.Abs(DA(11, 2))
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


        ' Each grouped slot is published under the current name assigned here.
        INa1 = DA(11, 2) 'Electrodes from the leftArea to rightArea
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

        ' s1..s42 are plain copies of each element's weight, and sall is their total.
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

        ' c1..c42 are weight × potential products. csall is set to sumCtb, which equals VL,
        ' whereas the c fields sum to VL × sumGx.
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
        csall = sumCtb

    End Sub


    'Clamp Sub

    Public Sub Iclampsub(ByRef t As Double)
        ' Current clamp: Iapl_blk is Samplitude inside [ItestOn, ItestOff) and inside a second
        ' window 15000 ms later, and 0 otherwise. With the defaults, t = 25200 and t = 40200 both
        ' get Samplitude, while t = 25500 gets 0 because the upper bound is exclusive. Since dVmdt
        ' = -Itot_cell - Iapl_blk, a negative Samplitude depolarizes.
        Iapl_blk = 0
        If (t >= ItestOn And t < ItestOff) Then
            Iapl_blk = Samplitude
        ElseIf (t >= ItestOn + 15000.0 And t < ItestOff + 15000.0) Then
            Iapl_blk = Samplitude
        Else
            Iapl_blk = 0
        End If
    End Sub


    ''' <summary>
    ''' Voltage clamp: Iapl_blk cancels the ionic current and adds a restoring term, so
    ''' MembranePotential yields dVmdt = (target - Vm) × R. With R = 1/(100 dt), each Euler step
    ''' closes 1% of the gap; at dt = 0.05, R = 0.2 per ms and a 10 mV gap shrinks by 0.1 mV.
    ''' Itot_cell is whatever the last MembranePotential left. The local R hides the gas-constant
    ''' field R here.
    ''' </summary>
    Public Sub Vclampsub(ByRef t As Double, dt As Double, vtest As Double)
        Dim R As Double = 1 / (100 * dt)
        ' The test window is [VtestOn, VtestOff), and the target level inside it is the vtest
        ' argument rather than the Vtest field.
        If (t >= VtestOn And t < VtestOff) Then
            Iapl_blk = -Itot_cell - (vtest - Vm) * R
        Else
            Iapl_blk = -Itot_cell - (Vhold - Vm) * R
        End If

    End Sub

    ''' <summary>
    ''' Computes every membrane current for the present Vm and concentrations, together with the
    ''' gate derivatives and INa increments that EulerIntegrationStd will apply. NernstGHK must run
    ''' first because nearly every current scales a GHK flux term or uses a reversal potential. The
    ''' voltage-dependent L-type rates are also written into the kY... fields, which CaRU_Rate and
    ''' CaRU_dydt read later in SRCadynamics.
    ''' </summary>
    Public Sub MembraneCurrentOrg()
        NernstGHK()
        calculateINarate()
        ' The transient and late Na currents share PNa. The late share is INaLratio and is gated
        ' by O_LM; the transient share is gated by O_TM.
        calculateINamag(GHKNa, GHKK, INaT_Na_cyt, INaT_K_cyt, INaL_Na_cyt, INaL_K_cyt)
        INaT = INaT_Na_cyt + INaT_K_cyt
        INaL = INaL_Na_cyt + INaL_K_cyt
        INa = INaT + INaL


        ' Order matters here: calculateICaLCagate multiplies by kcoVm, so calculateICaLVmgate must
        ' already have run in this step.
        calculateICaLslowGate()
        calculateICaLVmgate(kcoVm, kocVm)
        calculateICaLEta(kccco, kocoo)
        ' CaLreaction
        calculateICaLCagate(Ca_loc_iz, koooc_iz)
        calculateICaLCagate(Cafree_iz, kcocc_iz)
        calculateICaLCagate(Ca_loc_blk, koooc_blk)
        calculateICaLCagate(Cafree_blk, kcocc_blk)
        izblkLCC_dydt()
        calculateICaL4stateAmp(FrcCaL_iz, Yoo_iz, GHKCa_iz, GHKNa, GHKK, ICaLCa_iz, ICaLNa_iz, ICaLK_iz)
        calculateICaL4stateAmp(FrcCaL_blk, Yoo_blk, GHKCa_blk, GHKNa, GHKK, ICaLCa_blk, ICaLNa_blk, ICaLK_blk)
        ' The four junctional terms are written by CaRU_IonFluxes, which runs later in
        ' SRCadynamics, so this total carries the previous step's junctional values.
        ' MembranePotential reads the updated ones.
        ICaL = ICaLCa_LR_jnc + ICaLCa_L0_jnc + ICaLNa_jnc + ICaLK_jnc + ICaLCa_iz + ICaLNa_iz + ICaLK_iz + ICaLCa_blk + ICaLNa_blk + ICaLK_blk
        ICaL_jnc = ICaLCa_LR_jnc + ICaLCa_L0_jnc + ICaLNa_jnc + ICaLK_jnc
        ICaL_iz = ICaLCa_iz + ICaLNa_iz + ICaLK_iz
        ICaL_blk = ICaLCa_blk + ICaLNa_blk + ICaLK_blk
        ' Only the bulk compartment carries T-type current.
        calculateICaT(GHKCa_blk, ICaT_blk)
        ICaT = ICaT_blk

        calculateIst(Cafree_blk)
        calculateIha()
        ' The Pbspm and dPbspmdt fields are passed here, so the ByRef derivative lands directly in
        ' the field that EulerIntegrationStd integrates.
        calculateIK1(EK, Pbspm, dPbspmdt)
        IK1 = IK1_K_cyt
        calculateIKur()
        calculateIKr()
        IKr = IKr_K_cyt
        VgateIKs(Ov_IKs, dOv_IKsdt)
        ' calculateIKs writes its results to the shared IKs_K and IKs_Na fields, so each
        ' compartment's values must be copied out before the next call overwrites them. Both calls
        ' use the same voltage gate Ov_IKs.
        calculateIKs(Cafree_iz, Frc_iz, Ov_IKs, C2IKs_iz, OcIKs_iz, dOcIKs_izdt, dC2IKs_izdt, pO_IKs_iz)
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
        ' Each compartment gets the full P_bCa, so IbCa is the sum of two equal-permeability terms
        ' driven by different local GHK fluxes.
        calculateIbCa(GHKCa_blk, IbCa_blk)
        calculateIbCa(GHKCa_iz, IbCa_iz)
        IbCa = IbCa_blk + IbCa_iz
        calculateIL_Ca(Frc_iz, Cafree_iz, ILCCa_Na_iz, ILCCa_K_iz, ILCCa_iz)
        calculateIL_Ca(Frc_blk, Cafree_blk, ILCCa_Na_blk, ILCCa_K_blk, ILCCa_blk)
        ILCCa = ILCCa_Na_iz + ILCCa_K_iz + ILCCa_Na_blk + ILCCa_K_blk
        ILCCa_iz = ILCCa_Na_iz + ILCCa_K_iz
        ILCCa_blk = ILCCa_Na_blk + ILCCa_K_blk

        calculateIKATP()
        ' The ByRef arguments bind to the pump fields, so INaK, its Na and K parts and the
        ' pump-state derivatives are written straight into those fields.
        calculateNaK(Nai, Ki, MgATP_cyt, MgADP_cyt, INaK, INaK_Na_cyt, INaK_K_cyt, dATP_NaK, P1_6_NaK, P7_NaK, P8_13_NaK, dP1_6_NaKdt, dP7_NaKdt, dP8_13_NaKdt)

        ' The exchanger runs only in iz and blk, weighted by FrcNCX_iz and FrcNCX_blk. Its Na and
        ' Ca parts are 3 and -2 times each exchanger current, so INCX sums to the net charge
        ' INCX_iz + INCX_blk.
        calculateNCX(FrcNCX_iz, Nai, Cafree_iz, INCX_iz, INCXNa_iz, INCXCa_iz, E1NCX_iz, I1NCX_iz, I2NCX_iz, dE1NCX_izdt, dI1NCX_izdt, dI2NCX_izdt)
        INCXNa_iz = 3 * INCX_iz
        INCXCa_iz = -2 * INCX_iz
        calculateNCX(FrcNCX_blk, Nai, Cafree_blk, INCX_blk, INCXNa_blk, INCXCa_blk, E1NCX_blk, I1NCX_blk, I2NCX_blk, dE1NCX_blkdt, dI1NCX_blkdt, dI2NCX_blkdt)
        INCXNa_blk = 3 * INCX_blk
        INCXCa_blk = -2 * INCX_blk
        INCX = INCXNa_iz + INCXCa_iz + INCXNa_blk + INCXCa_blk

    End Sub

    ''' <summary>
    ''' Computes currents as MembraneCurrentOrg does but holds most gates still. The INa increments,
    ''' the slow CaL gate, and the gates of ICaT, Ist recovery, IKr, IK1, IKur, Ito and IKs voltage
    ''' are zeroed; Iha's derivatives are not recomputed and keep their last values. The
    ''' Ca-dependent LCC rates, iz/blk LCC states, IKs Ca gate, IKACh, pump and exchanger still
    ''' produce derivatives. calculateICaLCagate uses the last stored kcoVm, since no voltage-rate
    ''' routine runs here.
    ''' </summary>
    Public Sub MembraneCurrentSimple()
        NernstGHK()

        d12_TM = 0.0
        d23_TM = 0.0
        d31_TM = 0.0
        d34_TM = 0.0
        d41_TM = 0.0
        d12_LM = 0.0
        d23_LM = 0.0
        d31_LM = 0.0
        d34_LM = 0.0
        d41_LM = 0.0
        d45_LM = 0.0
        d51_LM = 0.0
        calculateINamag(GHKNa, GHKK, INaT_Na_cyt, INaT_K_cyt, INaL_Na_cyt, INaL_K_cyt)
        INaT = INaT_Na_cyt + INaT_K_cyt
        INaL = INaL_Na_cyt + INaL_K_cyt
        INa = INaT + INaL

        ' This freezes us_CaL, the slow gate that scales every L-type current.
        dus_CaLdt = 0.0

        calculateICaLCagate(Ca_loc_iz, koooc_iz)
        calculateICaLCagate(Cafree_iz, kcocc_iz)
        calculateICaLCagate(Ca_loc_blk, koooc_blk)
        calculateICaLCagate(Cafree_blk, kcocc_blk)
        izblkLCC_dydt()
        calculateICaL4stateAmp(FrcCaL_iz, Yoo_iz, GHKCa_iz, GHKNa, GHKK, ICaLCa_iz, ICaLNa_iz, ICaLK_iz)
        calculateICaL4stateAmp(FrcCaL_blk, Yoo_blk, GHKCa_blk, GHKNa, GHKK, ICaLCa_blk, ICaLNa_blk, ICaLK_blk)
        ICaL_jnc = ICaLCa_LR_jnc + ICaLCa_L0_jnc + ICaLNa_jnc + ICaLK_jnc
        ICaL_iz = ICaLCa_iz + ICaLNa_iz + ICaLK_iz
        ICaL_blk = ICaLCa_blk + ICaLNa_blk + ICaLK_blk
        ICaL = ICaLCa_LR_jnc + ICaLCa_L0_jnc + ICaLNa_jnc + ICaLK_jnc + ICaLCa_iz + ICaLNa_iz + ICaLK_iz + ICaLCa_blk + ICaLNa_blk + ICaLK_blk

        calculateICaTSimple()
        ICaT = ICaT_blk

        ' Ist activation follows Vm, but its inactivation follows the separate tgVm field.
        calculateIstSimple(tgVm)
        calculateIhaSimple()
        calculateIKrSimple()
        IKr = IKr_K_cyt
        calculateIK1Simple()
        IK1 = IK1_K_cyt
        calculateIKurSimple()
        calculateIKtoSimple()
        IKto = IKto_K_cyt + IKto_Na_cyt
        calculateIKsSimple(Cafree_iz, Frc_iz, Ov_IKs, C2IKs_iz, OcIKs_iz, dOcIKs_izdt, dC2IKs_izdt, pO_IKs_iz)
        IKs_K_iz = IKs_K
        IKs_Na_iz = IKs_Na
        IKs_iz = IKs_K_iz + IKs_Na_iz
        calculateIKsSimple(Cafree_blk, Frc_blk, Ov_IKs, C2IKs_blk, OcIKs_blk, dOcIKs_blkdt, dC2IKs_blkdt, pO_IKs_blk)
        IKs_K_blk = IKs_K
        IKs_Na_blk = IKs_Na
        IKs_blk = IKs_K_blk + IKs_Na_blk
        IKs = IKs_iz + IKs_blk


        calculateIbNSC(GHKNa, GHKK)
        calculateIKACh()
        calculateIKpl()
        calculateIbCa(GHKCa_blk, IbCa_blk)
        calculateIbCa(GHKCa_iz, IbCa_iz)
        IbCa = IbCa_blk + IbCa_iz
        calculateIL_Ca(Frc_iz, Cafree_iz, ILCCa_Na_iz, ILCCa_K_iz, ILCCa_iz)
        calculateIL_Ca(Frc_blk, Cafree_blk, ILCCa_Na_blk, ILCCa_K_blk, ILCCa_blk)
        ILCCa = ILCCa_Na_iz + ILCCa_K_iz + ILCCa_Na_blk + ILCCa_K_blk
        ILCCa_iz = ILCCa_Na_iz + ILCCa_K_iz
        ILCCa_blk = ILCCa_Na_blk + ILCCa_K_blk

        calculateIKATP()
        calculateNaK(Nai, Ki, MgATP_cyt, MgADP_cyt, INaK, INaK_Na_cyt, INaK_K_cyt, dATP_NaK, P1_6_NaK, P7_NaK, P8_13_NaK, dP1_6_NaKdt, dP7_NaKdt, dP8_13_NaKdt)
        calculateNCX(FrcNCX_iz, Nai, Cafree_iz, INCX_iz, INCXNa_iz, INCXCa_iz, E1NCX_iz, I1NCX_iz, I2NCX_iz, dE1NCX_izdt, dI1NCX_izdt, dI2NCX_izdt)
        INCXNa_iz = 3 * INCX_iz
        INCXCa_iz = -2 * INCX_iz
        calculateNCX(FrcNCX_blk, Nai, Cafree_blk, INCX_blk, INCXNa_blk, INCXCa_blk, E1NCX_blk, I1NCX_blk, I2NCX_blk, dE1NCX_blkdt, dI1NCX_blkdt, dI2NCX_blkdt)
        INCXNa_blk = 3 * INCX_blk
        INCXCa_blk = -2 * INCX_blk
        INCX = INCXNa_iz + INCXCa_iz + INCXNa_blk + INCXCa_blk

    End Sub

    ''' <summary>
    ''' Sums the currents into per-compartment Ca, Na and K totals and sets dVmdt = -(Itot_cell +
    ''' Iapl_blk). Currents are in pA/pF, which equals mV/ms, so no capacitance factor appears;
    ''' Itot_cell = -2 with no applied current gives +2 mV/ms. dIonConcdt reuses the per-ion totals.
    ''' </summary>
    Public Sub MembranePotential(sweeptime As Double)


        ' { ionic currents in the cytoplasmic space }
        ItotCa_jnc = ICaLCa_LR_jnc + ICaLCa_L0_jnc
        ' Ca carried by the L-type, background and exchanger currents is booked to the compartment
        ' where each sits. ICaT is counted only in blk.
        ItotCa_iz = ICaLCa_iz + IbCa_iz + INCXCa_iz
        ItotCa_blk = ICaLCa_blk + IbCa_blk + ICaT + INCXCa_blk
        ' Every current that carries Na or K contributes here, including the Na and K parts of
        ' ICaL, IKs, Ist, Iha and the Ca-activated current, so each ion's balance is tracked even
        ' for mixed channels.
        ItotNa_cyt = ICaLNa_jnc + ICaLNa_iz + ICaLNa_blk + (INCXNa_iz + INCXNa_blk) + (IKs_Na_iz + IKs_Na_blk) + INaT_Na_cyt + INaL_Na_cyt + INaK_Na_cyt + IKto_Na_cyt + IbNSC_Na + ILCCa_Na_iz + ILCCa_Na_blk + Ist_Na + Iha_Na
        ItotK_cyt = ICaLK_jnc + ICaLK_iz + ICaLK_blk + IK1 + IKur + IKr + (IKs_K_iz + IKs_K_blk) + INaT_K_cyt + INaL_K_cyt + IKto_K_cyt + IKpl + INaK_K_cyt + IKATP + IbNSC_K + ILCCa_K_iz + ILCCa_K_blk + IKACh + Ist_K + Iha_K

        Itot_Ca = ItotCa_jnc + ItotCa_iz + ItotCa_blk
        Itot_Na = ItotNa_cyt
        Itot_K = ItotK_cyt
        Itot_cell = Itot_Ca + Itot_Na + Itot_K

        dVmdt = -Itot_cell - Iapl_blk
    End Sub

    ''' <summary>
    ''' Converts ion currents and Ca fluxes into concentration derivatives. A pA/pF current times
    ''' Cm/(zF) gives an amount per ms, which is divided by the compartment volume. For example,
    ''' ItotCa_blk = -1 gives 32/(2 × 96.4867)/1631.5 ≈ 1.0e-4 mM/ms of Ca gain. Inward currents are
    ''' negative, hence the leading minus signs.
    ''' </summary>
    Public Sub dIonConcdt()

        ' The junction gains SR release and loses Ca to iz, iz passes Ca on to blk, and blk loses
        ' Ca to SERCA. Because the same flux leaves one compartment and enters the next, only
        ' membrane currents change the cell's Ca content.
        dCatot_jncdt = (-ItotCa_jnc * Cm / (2 * Faraday) + Jrel_SR - JCa_jnciz) / Vol_jnc
        dCatot_izdt = (-ItotCa_iz * Cm / (2 * Faraday) + JCa_jnciz - JCa_izblk) / Vol_iz
        dCatot_blkdt = (-ItotCa_blk * Cm / (2 * Faraday) - JSERCA + JCa_izblk) / Vol_blk
        dNaidt = (-Itot_Na * Cm) / (Vol_cyt * Faraday)
        ' The applied current is booked as K+ movement, so a long current-clamp pulse changes Ki.
        dKidt = (-(Itot_K + Iapl_blk) * Cm) / (Vol_cyt * Faraday)
        ' SR Ca moves from blk via SERCA into SRup, via transfer into SRrl, and via release into
        ' the junction.
        dCa_SRupdt = (JSERCA - Jtrans_SR) / Vol_SRup
        dCato_SRrldt = (Jtrans_SR - Jrel_SR) / Vol_SRrl

    End Sub
    ''' <summary>
    ''' Relaxes each bath concentration exponentially towards its new* target at BathDiffusion per
    ''' ms, using the field dt. With the defaults each step moves 2.5e-5 of the gap. Raising newKo
    ''' from 5.4 to 10 first changes Ko by about 1.15e-4 mM and covers 63% of the change after 2000
    ''' ms.
    ''' </summary>
    Public Sub extConcentrations()
        Cao = Cao + BathDiffusion * dt * (newCao - Cao)
        Nao = Nao + BathDiffusion * dt * (newNao - Nao)
        Ko = Ko + BathDiffusion * dt * (newKo - Ko)
        ACh = ACh + BathDiffusion * dt * (newACh - ACh)
    End Sub

    ''' <summary>
    ''' Recovers free Ca in every compartment from the integrated totals, then computes the boundary
    ''' fluxes. Diffusion comes last because it reads the freshly solved free Ca values.
    ''' </summary>
    Public Sub CaHomeostasis()
        CaBuffblk()
        CaBuffiz_Inst()
        CaBuffjnc_Inst()
        CaBuffSR()
        CaBoundaryDiffusion()
    End Sub

    ''' <summary>
    ''' Computes the SR Ca fluxes: transfer between SR compartments, the junctional LCC–RyR rates
    ''' and derivatives, the junctional currents with Jrel_SR, and SERCA uptake. CaRU_Rate relies on
    ''' the voltage and eta rates from MembraneCurrentOrg and on the local Ca from CaNanoDomain, so
    ''' it must follow both.
    ''' </summary>
    Public Sub SRCadynamics()

        TransferCaSR(Ca_SRup, Ca_SRrl, Jtrans_SR)
        CaRU_Rate()
        CaRU_dydt()
        CaRU_IonFluxes(Vm, FrcCaL_jnc, GHKNa, GHKK, ICaLCa_LR_jnc, ICaLCa_L0_jnc, ICaLNa_jnc, ICaLK_jnc, Jrel_SR)

        calculateSERCA(Cafree_blk, Ca_SRup, JSERCA, dATP_SERCA)

    End Sub


    ''' <summary>
    ''' The transfer flux is proportional to the free-Ca gap; 1.263 and 0.284 mM give 0.01706 ×
    ''' 0.979 ≈ 0.0167. The parameters hide the fields of the same names, and only the ByRef output
    ''' is written back.
    ''' </summary>
    Private Sub TransferCaSR(Ca_SRup As Double, Ca_SRrl As Double, ByRef Jtrans_SR As Double)
        Jtrans_SR = Ptrans * (Ca_SRup - Ca_SRrl) * freezeSR
    End Sub


    ''' <summary>
    ''' Computes the net SERCA rate as a three-state cycle. The forward terms rise with cytosolic Ca
    ''' (Hill 1.7, constant KC), MgATP and low luminal Ca; the backward terms rise with low
    ''' cytosolic Ca, MgADP and Pi. The rate is forward product minus backward product over the sum
    ''' of the nine pairwise products, so it changes sign when the backward product wins. At Cai =
    ''' KC, term_XE1 is 1270, half its maximum.
    ''' </summary>
    Public Sub calculateSERCA(Cai As Double, Casr As Double, ByRef JSERCA As Double, ByRef dATP_SERCA As Double)

        Dim nH As Double = 1.7
        Dim KC As Double = 0.0027
        Dim KE As Double = 1.378
        Dim term_XE2 As Double = 25900 * MgATP_cyt
        ' At Cai = 0 the ratio KC/Cai is infinite and term_XE1 is 0, so forward uptake stops
        ' without an exception. Similarly, Casr = 0 makes term_E2X zero.
        Dim term_XE1 As Double = 2540 / (1.0 + Math.Pow(KC / Cai, nH))
        Dim term_XE3 As Double = 5.35 / (1.0 + Math.Pow(Casr / KE, nH))
        Dim term_E3X As Double = 0.1972 / (1.0 + Math.Pow(Cai / KC, nH))
        Dim term_E2X As Double = 25435 * MgADP_cyt / (1.0 + Math.Pow(KE / Casr, nH))
        Dim term_E1X As Double = 149.0 * Pifree_cyt

        Dim denom As Double = term_XE1 * term_XE3 + term_E3X * term_XE3 + term_E3X * term_E2X + term_XE2 * term_XE3 + term_E2X * term_XE2 + term_E2X * term_E1X + term_XE2 * term_XE1 + term_E1X * term_E3X + term_E1X * term_XE1
        Dim vmaxCa As Double = (term_XE2 * term_XE1 * term_XE3 - term_E3X * term_E2X * term_E1X) / denom * 6.86
        ' Dividing by 2F turns the cycle rate into a Ca flux, which is then divided by 1000. With
        ' freezeSR = 0 uptake is zero.
        JSERCA = SERCAmag * ampISERCA * vmaxCa / (2 * Faraday) * freezeSR / 1000.0 'mM.ms^-1

        ' Two Ca are moved per ATP, so ATP use is half the Ca flux.
        dATP_SERCA = JSERCA / 2.0

    End Sub


    ''' <summary>
    ''' Refreshes Nernst potentials, GHK flux terms and their slopes for every ion and Ca pool. The
    ''' three junctional pools (free junctional Ca and the two LCC nanodomains) all write ECa_jnc,
    ''' so it ends with the L0 nanodomain value, while each pool keeps its own GHK and Erev.
    ''' </summary>
    Public Sub NernstGHK()
        '  {unit of voltages are in volt} 'unit of current is pA/pF
        GHKNernst(ECa_jnc, ErevCa_jnc, GHKCa_jnc, dGHKCa_jnc, Cafree_jnc, Cao, 2.0)
        GHKNernst(ECa_jnc, ErevCa_LR, GHKCa_LR, dGHKCa_LR, Ca_ndLR, Cao, 2.0)
        GHKNernst(ECa_jnc, ErevCa_L0, GHKCa_L0, dGHKCa_L0, Ca_ndL0, Cao, 2.0)
        GHKNernst(ECa_iz, ErevCa_iz, GHKCa_iz, dGHKCa_iz, Cafree_iz, Cao, 2.0)
        GHKNernst(ECa_blk, ErevCa_blk, GHKCa_blk, dGHKCa_blk, Cafree_blk, Cao, 2.0)
        GHKNernst(ENa, ErevNa, GHKNa, dGHKNa, Nai, Nao, 1.0)
        GHKNernst(EK, ErevK, GHKK, dGHKK, Ki, Ko, 1.0)
    End Sub


    ''' <summary>
    ''' For one ion, ES is (RTF/z) ln(Se/Si). GHKS = zV/RTF × (Si - Se e^(-zV/RTF))/(1 -
    ''' e^(-zV/RTF)) is the flux term currents multiply by a permeability, and dGHKS is its Vm
    ''' slope. Erev is where the tangent through the current point crosses zero. For Ki = 143.9 and
    ''' Ko = 5.4, ES = 26.73 × ln(5.4/143.9) ≈ -87.7. Si = 0 makes the logarithm infinite.
    ''' </summary>
    Public Sub GHKNernst(ByRef ES As Double, ByRef Erev As Double, ByRef GHKS As Double, ByRef dGHKS As Double, Si As Double, Se As Double, z As Double)
        '  {unit of voltages are in volt} 'unit of current is pA/pF
        ES = (RTF / z) * Math.Log(Se / Si) ' Nernst's potential
        ' This rewrites the shared Vm field itself whenever |Vm| < 1e-5.
        If (Vm > -0.00001 And Vm < 0.00001) Then Vm = 0.000001
        Dim ee1 As Double = z * Vm / RTF
        Dim ee2 As Double = Math.Exp(-ee1)
        GHKS = ee1 * (Si - Se * ee2) / (1.0 - ee2) ' GHK
        ' dGHKS is the quotient-rule derivative of GHKS with respect to Vm; dividing by RTF/z
        ' converts from the dimensionless ee1 to volts on Vm's scale.
        dGHKS = ((Si - Se * ee2) / (1.0 - ee2) + (Se - Si) * ee1 * ee2 / (1.0 - ee2) ^ 2) / (RTF / z)
        Erev = Vm - GHKS / dGHKS

    End Sub

    ''' <summary>
    ''' Free bulk Ca is the integrated total minus Ca on calmodulin, troponin-C and the SR buffer,
    ''' and minus nCaBS Ca for each unit in the three Ca-bound crossbridge states. The division by
    ''' 1000 matches the µM scale of ContractionNL2008. Each buffer derivative is on-rate × free Ca
    ''' × free sites minus off-rate × bound, integrated later by EulerIntegrationStd.
    ''' </summary>
    Private Sub CaBuffblk()
        Cafree_blk = Catot_blk - (CaMCa + TnChCa + SRCa) - nCaBS * (TSCa3 + TSCa3W + TSCa3S) / 1000.0
        dCaMCadt = KonCaM * Cafree_blk * (BtotCaM - CaMCa) - KoffCaM * CaMCa   ' Ca buffer for Calmodulin
        dTnChCadt = KonTnCh * Cafree_blk * (BtotTnCh - TnChCa) - KoffTnCh * TnChCa ' Ca buffer for Trponin-C 
        dSRCadt = KonSR * Cafree_blk * (BtotSR - SRCa) - KoffSR * SRCa ' Ca buffer for SR
    End Sub


    ''' <summary>
    ''' Treats the two iz buffers as binding instantly and solves total = free × (1 + Lf/KdL +
    ''' Hf/KdH) by fixed-point iteration. This identity holds because bound = free sites × free Ca /
    ''' Kd. Each pass computes free Ca from the current free-site estimates, then free sites from
    ''' free Ca, for ten passes with no convergence test. The bound amounts are stored, so the next
    ''' step starts from this answer.
    ''' </summary>
    Private Sub CaBuffiz_Inst()
        Lf_iz = BtotL_iz - LCa_iz
        Hf_iz = BtotH_iz - HCa_iz
        Dim iter_num As Long = 0
        Do
            Cafree_iz = Catot_iz / (1.0 + Lf_iz / KdL_iz + Hf_iz / KdH_iz)
            Lf_iz = BtotL_iz / (1.0 + Cafree_iz / KdL_iz)
            Hf_iz = BtotH_iz / (1.0 + Cafree_iz / KdH_iz)
            iter_num = iter_num + 1
        Loop While (iter_num < 10)
        LCa_iz = BtotL_iz - Lf_iz
        HCa_iz = BtotH_iz - Hf_iz
    End Sub

    ''' <summary>
    ''' Runs the same ten-pass equilibrium solve as CaBuffiz_Inst for the junctional total, using
    ''' the junctional buffer totals with the iz dissociation constants.
    ''' </summary>
    Private Sub CaBuffjnc_Inst()
        'update buffer
        Lf_jnc = BtotL_jnc - LCa_jnc
        Hf_jnc = BtotH_jnc - HCa_jnc
        ' { re-solving free Ca and bound buffers }
        Dim iter_num As Double = 0
        Do
            Cafree_jnc = Catot_jnc / (1.0 + Lf_jnc / KdL_iz + Hf_jnc / KdH_iz)
            Lf_jnc = BtotL_jnc / (1.0 + Cafree_jnc / KdL_iz)
            Hf_jnc = BtotH_jnc / (1.0 + Cafree_jnc / KdH_iz)
            iter_num = iter_num + 1
        Loop While (iter_num < 10)
        LCa_jnc = BtotL_jnc - Lf_jnc
        HCa_jnc = BtotH_jnc - Hf_jnc

    End Sub

    ''' <summary>
    ''' Solves the release-compartment buffer equilibrium in closed form. With buffer total 10 and
    ''' dissociation constant aq = 0.65, total = free + 10 × free/(0.65 + free) rearranges to free²
    ''' + (10 - total + 0.65) free - 0.65 total = 0, and the positive root is taken. For Catot_SRrl
    ''' = 3.326, c = 7.324, d = -2.162, giving Ca_SRrl ≈ 0.284 mM. A nonnegative total keeps the
    ''' root nonnegative.
    ''' </summary>
    Private Sub CaBuffSR()

        Dim aq As Double = 0.65
        Dim b As Double = 1.0
        Dim c As Double = Btot_Csqn - Catot_SRrl + aq
        Dim d As Double = -aq * (Catot_SRrl)
        Ca_SRrl = (-c + Math.Sqrt(c * c - 4.0 * b * d)) / (2.0 * b)
    End Sub

    ' Boundary diffusion from jnc to iz and iz->blk
    Private Sub CaBoundaryDiffusion()

        ' The flux is conductance × free-Ca gap, positive when Ca moves jnc→iz here and iz→blk
        ' below. A and B keep the raw gaps.
        JCa_jnciz = GCa_jnciz * (Cafree_jnc - Cafree_iz)
        A = (Cafree_jnc - Cafree_iz)
        JCa_izblk = GCa_izblk * (Cafree_iz - Cafree_blk)
        B = Cafree_iz - Cafree_blk
    End Sub

    ''' <summary>
    ''' Models the Na/K pump as a four-state lumped cycle whose fourth state is 1 minus the three
    ''' integrated ones. Binding uses voltage-shifted Kds, and Na and K compete through shared
    ''' denominators. MgATP drives a forward step, while MgADP, Pi and H drive reverse steps. The
    ''' current is the net flux through the P7→P8_13 step, scaled by maxINaK, INaKmag and crf_NaK,
    ''' so it is zero whenever crf_NaK is. The state parameters are ByVal and only read.
    ''' </summary>
    Public Sub calculateNaK(Nai As Double, Ki As Double, MgATP_cyt As Double, MgADP_cyt As Double, ByRef INaK As Double, ByRef INaK_Na As Double, ByRef INaK_K As Double, ByRef dNATP_NaK As Double, P1_6 As Double, P7 As Double, P8_13 As Double, ByRef dP1_6dt As Double, ByRef dP7dt As Double, ByRef dP8_13dt As Double)

        fVm_NaK = Faraday * Vm / (R * tempK)
        KdNao_NaK = KdNae0_NaK * Math.Exp(dV_Nae_NaK * fVm_NaK)
        KdNai_NaK = KdNai0_NaK * Math.Exp(dV_Nai_NaK * fVm_NaK)
        KdKo_NaK = KdKe0_NaK * Math.Exp(dV_Ke_NaK * fVm_NaK)
        KdKi_NaK = KdKi0_NaK * Math.Exp(dV_Ki_NaK * fVm_NaK)
        Dim kNai As Double = Nai / KdNai_NaK
        Dim kNao As Double = Nao / KdNao_NaK
        Dim kKi As Double = Ki / KdKi_NaK
        Dim kKo As Double = Ko / KdKo_NaK
        ' The denominator (1 + kNa)^3 + (1 + kK)^2 - 1 counts the empty site once across the Na
        ' and K occupancy terms. With kNai = 1 and kKi = 0, k1 = 0.72 × 1/(8 + 1 - 1) = 0.09 per
        ' ms.
        Dim k1 As Double = k1p_NaK * kNai ^ 3 / ((1.0 + kNai) ^ 3 + (1.0 + kKi) ^ 2 - 1.0)
        Dim k2 As Double = k2p_NaK
        Dim k3 As Double = k3p_NaK * kKo ^ 2 / ((1.0 + kNao) ^ 3 + (1.0 + kKo) ^ 2 - 1.0)
        Dim k4 As Double = k4p_NaK * MgATP_cyt / KdMgATP_NaK / (1.0 + MgATP_cyt / KdMgATP_NaK)

        Dim k5 As Double = k1m_NaK * MgADP_cyt
        Dim k6 As Double = k2m_NaK * kNao ^ 3 / ((1.0 + kNao) ^ 3 + (1.0 + kKo) ^ 2 - 1.0)
        Dim k7 As Double = k3m_NaK * Pifree_cyt * H_cyt / (1.0 + MgATP_cyt / KdMgATP_NaK)
        Dim k8 As Double = k4m_NaK * kKi ^ 2 / ((1.0 + kNai) ^ 3 + (1.0 + kKi) ^ 2 - 1.0)
        Dim P9_14 As Double = 1.0 - P1_6 - P7 - P8_13
        Dim rNaNas As Double = k2 * P7 - k6 * P8_13

        dP1_6dt = -k1 * P1_6 + k5 * P7 + k4 * P9_14 - k8 * P1_6
        dP7dt = -k2 * P7 + k6 * P8_13 + k1 * P1_6 - k5 * P7
        dP8_13dt = -k3 * P8_13 + k7 * P9_14 + k2 * P7 - k6 * P8_13

        Dim INaK_1 As Double = rNaNas
        INaK = maxINaK * INaK_1 * INaKmag * crf_NaK
        INaK_Na = stoiNa_NaK * INaK 'pA/pF stoiNa_NaK = 3
        INaK_K = stoiK_NaK * INaK 'pA/pF stoiK_NaK = -2
        ' One ATP is used per cycle, so ATP use is INaK × Cm / F.
        dNATP_NaK = INaK * Cm / Faraday ' mM.ms^-1

    End Sub

    ''' <summary>
    ''' Performs the same pump calculation with an explicit voltage v in place of Vm. It still
    ''' writes fVm_NaK and the four Kd fields shared with calculateNaK.
    ''' </summary>
    Public Sub calculateNaKSimple(v As Double, Nai As Double, Ki As Double, MgATP_cyt As Double, MgADP_cyt As Double, ByRef INaK As Double, ByRef INaK_Na As Double, ByRef INaK_K As Double, ByRef dNATP_NaK As Double, P1_6 As Double, P7 As Double, P8_13 As Double, ByRef dP1_6dt As Double, ByRef dP7dt As Double, ByRef dP8_13dt As Double)

        fVm_NaK = Faraday * v / (R * tempK)
        KdNao_NaK = KdNae0_NaK * Math.Exp(dV_Nae_NaK * fVm_NaK)
        KdNai_NaK = KdNai0_NaK * Math.Exp(dV_Nai_NaK * fVm_NaK)
        KdKo_NaK = KdKe0_NaK * Math.Exp(dV_Ke_NaK * fVm_NaK)
        KdKi_NaK = KdKi0_NaK * Math.Exp(dV_Ki_NaK * fVm_NaK)
        Dim kNai As Double = Nai / KdNai_NaK
        Dim kNao As Double = Nao / KdNao_NaK
        Dim kKi As Double = Ki / KdKi_NaK
        Dim kKo As Double = Ko / KdKo_NaK
        Dim k1 As Double = k1p_NaK * kNai ^ 3 / ((1.0 + kNai) ^ 3 + (1.0 + kKi) ^ 2 - 1.0)
        Dim k2 As Double = k2p_NaK
        Dim k3 As Double = k3p_NaK * kKo ^ 2 / ((1.0 + kNao) ^ 3 + (1.0 + kKo) ^ 2 - 1.0)
        Dim k4 As Double = k4p_NaK * MgATP_cyt / KdMgATP_NaK / (1.0 + MgATP_cyt / KdMgATP_NaK)

        Dim k5 As Double = k1m_NaK * MgADP_cyt
        Dim k6 As Double = k2m_NaK * kNao ^ 3 / ((1.0 + kNao) ^ 3 + (1.0 + kKo) ^ 2 - 1.0)
        Dim k7 As Double = k3m_NaK * Pifree_cyt * H_cyt / (1.0 + MgATP_cyt / KdMgATP_NaK)
        Dim k8 As Double = k4m_NaK * kKi ^ 2 / ((1.0 + kNai) ^ 3 + (1.0 + kKi) ^ 2 - 1.0)
        Dim P9_14 As Double = 1.0 - P1_6 - P7 - P8_13
        Dim rNaNas As Double = k2 * P7 - k6 * P8_13

        dP1_6dt = -k1 * P1_6 + k5 * P7 + k4 * P9_14 - k8 * P1_6
        dP7dt = -k2 * P7 + k6 * P8_13 + k1 * P1_6 - k5 * P7
        dP8_13dt = -k3 * P8_13 + k7 * P9_14 + k2 * P7 - k6 * P8_13

        Dim INaK_1 As Double = rNaNas
        INaK = maxINaK * INaK_1 * INaKmag * crf_NaK
        INaK_Na = stoiNa_NaK * INaK 'pA/pF stoiNa_NaK = 3
        INaK_K = stoiK_NaK * INaK 'pA/pF stoiK_NaK = -2
        dNATP_NaK = INaK * Cm / Faraday ' mM.ms^-1

    End Sub

    Public Sub RegulatemaxINaK()
        ' Proportional feedback: each call adds 0.3 × (Nai - stdNai) to crf_NaK. Nai = 6.4 raises
        ' it by 0.09 and strengthens the pump, and Nai below 6.1 lowers it. No dt appears, so the
        ' call frequency sets the loop gain.
        crf_NaK = crf_NaK - (stdNai - Nai) * 0.3
    End Sub

    Public Sub RegulateCaitotal()
        ' Each call adds 0.008 × (totalCai - stdtotCai) to crf_NCX; totalCai = 75 lowers it by
        ' 0.032. As with RegulatemaxINaK, the call frequency sets the gain.
        crf_NCX = crf_NCX - (stdtotCai - totalCai) * 0.008
    End Sub

    ''' <summary>
    ''' Models the exchanger with four states. E1 binds internal Na and Ca, E2 binds external ions
    ''' and equals 1 minus the other three, and I1 and I2 are side states entered from E1.
    ''' Occupancies come from competitive binding of Na (Hill 3) and Ca on each side, and voltage
    ''' enters through k1_NCX and k2_NCX. The current is the net Na-loaded E1⇄E2 turnover scaled by
    ''' frc, maxINCX, INCXmag and crf_NCX.
    ''' </summary>
    Public Sub calculateNCX(frc As Double, Nai As Double, Cai As Double, ByRef INCX As Double, ByRef INCX_Na As Double, ByRef INCX_Ca As Double, E1_NCX As Double, I1_NCX As Double, I2_NCX As Double, ByRef dE1_NCXdt As Double, ByRef dI1_NCXdt As Double, ByRef dI2_NCXdt As Double)

        Dim E2_NCX As Double = 1.0 - E1_NCX - I1_NCX - I2_NCX
        E2Na = 1.0 / (1.0 + Math.Pow(KmNao_NCX / Nao, nHNa_NCX) * (1.0 + Cao / KmCao_NCX))
        E2Ca = 1.0 / (1.0 + KmCao_NCX / Cao * (1.0 + Math.Pow(Nao / KmNao_NCX, nHNa_NCX)))
        E1Na = 1.0 / (1.0 + Math.Pow(KmNai_NCX / Nai, nHNa_NCX) * (1.0 + Cai / KmCai_NCX))
        E1Ca = 1.0 / (1.0 + KmCai_NCX / Cai * (1.0 + Math.Pow(Nai / KmNai_NCX, nHNa_NCX)))
        ' fCaina weights the 'on' and 'off' side-state rates. At Cai = Kmact_NCX = 0.004 mM it is
        ' 0.5, so beta1 lies halfway between b1on and b1off.
        fCaina = Cai / (Cai + Kmact_NCX)
        alpha1 = E1Na * (fCaina * a1on_NCX + (1.0 - fCaina) * a1off_NCX)
        beta1 = fCaina * b1on_NCX + (1.0 - fCaina) * b1off_NCX
        alpha2 = fCaina * a2on_NCX + (1.0 - fCaina) * a2off_NCX
        beta2 = fCaina * b2on_NCX + (1.0 - fCaina) * b2off_NCX
        k1_NCX = Math.Exp(partition_NCX * Vm / (R * tempK / Faraday))
        k2_NCX = Math.Exp((partition_NCX - 1.0) * Vm / (R * tempK / Faraday))

        alphaE = k2_NCX * E2Na + k4_NCX * E2Ca
        betaE = k1_NCX * E1Na + k3_NCX * E1Ca

        dE1_NCXdt = E2_NCX * alphaE + I1_NCX * beta1 + I2_NCX * beta2 - E1_NCX * (betaE + alpha1 + alpha2)
        dI1_NCXdt = E1_NCX * alpha1 - I1_NCX * beta1
        dI2_NCXdt = E1_NCX * alpha2 - I2_NCX * beta2
        ' A positive INCX means net E1→E2 turnover. The Na part is booked as 3 × INCX and the Ca
        ' part as -2 × INCX.
        INCX = frc * maxINCX * INCXmag * (k1_NCX * E1Na * E1_NCX - k2_NCX * E2Na * E2_NCX) * crf_NCX




        INCX_Na = 3.0 * INCX
        INCX_Ca = -2.0 * INCX
    End Sub


    ''' <summary>
    ''' Computes the plateau K current: the K GHK flux times a permeability scaled by (Ko/5.4)^0.16
    ''' and a voltage factor x/(1 - e^(-x/30)), where x = Vm + 38. At exactly Vm = -38 that factor
    ''' is 0/0, so the fixed value 13.0077 is used instead.
    ''' </summary>
    Public Sub calculateIKpl()
        Dim vh As Double = 38 'in mV
        Dim rload As Double = 30.0
        P_Kpl = orgP_Kpl * IKplmag * (Ko / 5.4) ^ 0.16 / Cm
        If (Vm = -vh) Then '{To avoid a critical point}
            IKpl = P_Kpl * GHKK * 13.0077
        Else
            IKpl = P_Kpl * GHKK * (Vm + vh) / (1 - Math.Exp(-(Vm + vh) / rload))
        End If
    End Sub

    ''' <summary>
    ''' Computes the background nonselective current from Na and K GHK fluxes, with the K
    ''' permeability fixed at 0.4 of the Na one.
    ''' </summary>
    Public Sub calculateIbNSC(NaCF As Double, KCF As Double)

        IbNSC_Na = P_bnscNa * IbNSCmag * NaCF * IbNSCsf
        IbNSC_K = P_bnscK * IbNSCmag * KCF * IbNSCsf
        IbNSC = IbNSC_Na + IbNSC_K
    End Sub

    Public Sub calculateIbCa(CaCF As Double, ByRef IbCa As Double)
        ' The factor 2 accounts for the Ca valence. The caller runs this once per compartment with
        ' that compartment's GHK term.
        IbCa = 2.0 * P_bCa * CaCF
    End Sub

    ''' <summary>
    ''' Computes a Ca-activated Na and K current with a Hill-3 Ca dependence half-activated at
    ''' 0.0012 mM. ca = 0.0012 gives a factor of 0.5, and ca = 0 gives 0 because the power becomes
    ''' infinite.
    ''' </summary>
    Public Sub calculateIL_Ca(frc As Double, ca As Double, ByRef ILCCa_Na As Double, ByRef ILCCa_K As Double, ByRef ILCCa As Double)
        ILCCa_Na = frc * PLCCa * GHKNa / (1.0 + Math.Pow(0.0012 / ca, 3.0))
        ILCCa_K = frc * PLCCa * GHKK / (1.0 + Math.Pow(0.0012 / ca, 3.0))
        ILCCa = ILCCa_Na + ILCCa_K
    End Sub

    ''' <summary>
    ''' Computes the T-type current from an activation gate d and an inactivation gate f, each
    ''' first-order with rates built from sums of exponentials. The open probability d × f
    ''' multiplies the Ca GHK term. With ICaTsf at its default 0, the gates still evolve while the
    ''' current is zero.
    ''' </summary>
    Public Sub calculateICaT(CaCF As Double, ByRef ICaT As Double)
        dalfa_CaT = 1.0 / (0.019 * Math.Exp(Vm / -5.6) + 0.82 * Math.Exp(Vm / -250.0))
        dbeta_CaT = 1.0 / (40.0 * Math.Exp(Vm / 6.3) + 1.5 * Math.Exp(Vm / 10000.0))
        falfa_CaT = 1.0 / (62000.0 * Math.Exp(Vm / 10.1) + 30.0 * Math.Exp(Vm / 3000.0))
        fbeta_CaT = 1.0 / (0.0006 * Math.Exp(Vm / -6.7) + 1.2 * Math.Exp(Vm / -25.0))
        ' { current activation for T-Type calcium channel}
        dd_CaTdt = dalfa_CaT * (1.0 - d_CaT) - dbeta_CaT * d_CaT
        df_CaTdt = falfa_CaT * (1.0 - f_CaT) - fbeta_CaT * f_CaT
        pO_CaT = d_CaT * f_CaT
        ICaTInf = 2.0 * PCaT * CaCF * ICaTmag * ICaTsf
        ICaT = ICaTInf * pO_CaT
    End Sub
    ''' <summary>
    ''' Keeps d and f frozen and recomputes the current from the stored pO_CaT and the bulk Ca GHK
    ''' term.
    ''' </summary>
    Public Sub calculateICaTSimple()

        dd_CaTdt = 0.0
        df_CaTdt = 0.0
        ICaTInf = 2.0 * PCaT * GHKCa_blk * ICaTmag
        ICaT = ICaTInf * pO_CaT

    End Sub
    ''' <summary>
    ''' Uses three gates: voltage activation d, inactivation f with an extra Ca-dependent rate, and
    ''' a slow recovery gate us. Their product is the open probability, which drives a Na and a K
    ''' GHK flux, with K at RstK = 0.585 of Na.
    ''' </summary>
    Public Sub calculateIst(Caf_cyt As Double)
        ' { current activation }
        alfad_st = 1.0 / (0.15 * Math.Exp((Vm - vShift_st) / -11.0) + 0.2 * Math.Exp((Vm - vShift_st) / -700.0))
        betad_st = 1.0 / (16.0 * Math.Exp((Vm - vShift_st) / 8.0) + 15.0 * Math.Exp((Vm - vShift_st) / 50.0))
        dd_stdt = alfad_st * (1.0 - d_st) - betad_st * d_st

        ' { current inactivation }
        alfaf_st = 1.0 / (3100.0 * Math.Exp((Vm - vShift_st) / 13.0) + 700.0 * Math.Exp((Vm - vShift_st) / 70.0))
        ' The added Ca term is close to Caf × 2.5 at positive Vm (about 2.46 Caf at +20 mV) and
        ' near zero at strongly negative Vm, so Ca speeds inactivation mainly during
        ' depolarization.
        betaf_st = 1.0 / (95.0 * Math.Exp((Vm - vShift_st) / -10.0) + 50.0 * Math.Exp((Vm - vShift_st) / -700.0)) + Caf_cyt * 2.5 / (1.0 + Math.Exp(Vm / -5.0))
        df_stdt = alfaf_st * (1.0 - f_st) - betaf_st * f_st

        ' { slow recovery }
        alfaus_st = 1.0 / (400000.0 * Math.Exp(Vm / 9.0) + 60.0 * Math.Exp(Vm / KoffCsqn))
        betaus_st = 1.0 / (700.0 * Math.Exp(Vm / -14.0) + 60.0 * Math.Exp(Vm / -65.0))
        dus_stdt = alfaus_st * (1.0 - us_st) - betaus_st * us_st

        ' { maximum currents for Na and K}
        IstNainf = originalPstNa * GHKNa * Pstmag * Istsf
        IstKinf = RstK * originalPstNa * GHKK * Pstmag * Istsf

        pO_Ist = d_st * f_st * us_st
        Ist_Na = IstNainf * pO_Ist
        Ist_K = IstKinf * pO_Ist
        Ist = Ist_Na + Ist_K
    End Sub
    ''' <summary>
    ''' Computes activation from Vm and inactivation from tgVm, keeps us_st fixed, and recomputes
    ''' the current.
    ''' </summary>
    Public Sub calculateIstSimple(tgVm As Double)
        ' { current activation }
        alfad_st = 1.0 / (0.15 * Math.Exp((Vm - vShift_st) / -11.0) + 0.2 * Math.Exp((Vm - vShift_st) / -700.0))
        betad_st = 1.0 / (16.0 * Math.Exp((Vm - vShift_st) / 8.0) + 15.0 * Math.Exp((Vm - vShift_st) / 50.0))
        dd_stdt = alfad_st * (1.0 - d_st) - betad_st * d_st

        ' { current inactivation }
        alfaf_st = 1.0 / (3100.0 * Math.Exp((tgVm - vShift_st) / 13.0) + 700.0 * Math.Exp((tgVm - vShift_st) / 70.0))
        betaf_st = 1.0 / (95.0 * Math.Exp((tgVm - vShift_st) / -10.0) + 50.0 * Math.Exp((tgVm - vShift_st) / -700.0)) + Cafree_blk * 2.5 / (1.0 + Math.Exp(tgVm / -5.0))
        df_stdt = alfaf_st * (1.0 - f_st) - betaf_st * f_st

        dus_stdt = 0.0

        ' { maximum currents for Na and K}
        IstNainf = originalPstNa * GHKNa * Pstmag * Istsf
        IstKinf = RstK * originalPstNa * GHKK * Pstmag * Istsf

        pO_Ist = us_st * d_st * f_st
        Ist_Na = IstNainf * pO_Ist
        Ist_K = IstKinf * pO_Ist
        Ist = Ist_Na + Ist_K
    End Sub


    ''' <summary>
    ''' Integrates the chain C1 ⇄ C2 ⇄ O1 ⇄ O2 ⇄ (a fifth state equal to 1 minus the four). Every
    ''' state other than C1 and C2 conducts, so pO_ha = 1 - C1 - C2. The K permeability is 4.244
    ''' times Na, and Ihamag 0.45 scales both parts.
    ''' </summary>
    Public Sub calculateIha()
        ' { current activation for hyperpolarization-activated ih }
        alfaf_ha = 1.0 / (3500.0 * Math.Exp((Vm - vshift_ha) / 16.8) + 0.3 * Math.Exp((Vm - vshift_ha) / 400.0))
        betaf_ha = 1.0 / (4.0 * Math.Exp((Vm - vshift_ha) / -14.0) + 2.0 * Math.Exp((Vm - vshift_ha) / -400.0))
        myuf_ha = 1.0 / (45000000.0 * Math.Exp((Vm - vshift_ha) / 8.7) + 500.0 * Math.Exp((Vm - vshift_ha) / 200.0))
        Lamdaf_ha = 1.0 / (10.5 * Math.Exp((Vm - vshift_ha) / -16.4) + 0.4 * Math.Exp((Vm - vshift_ha) / -400.0))
        dC1_hadt = Lamdaf_ha * C2_ha - myuf_ha * C1_ha
        dC2_hadt = (myuf_ha * C1_ha) + (betaf_ha * O1_ha) - (Lamdaf_ha + alfaf_ha) * C2_ha
        dO1_hadt = (alfaf_ha * C2_ha) + (betaf_ha * O2_ha) - (betaf_ha + alfaf_ha) * O1_ha
        dO2_hadt = (alfaf_ha * O1_ha) + (betaf_ha * (1.0 - C1_ha - C2_ha - O1_ha - O2_ha)) - (alfaf_ha + betaf_ha) * O2_ha
        pO_ha = 1.0 - C1_ha - C2_ha

        Iha_K = originalPKha * Ihamag * GHKK * pO_ha * Ihasf
        Iha_Na = originalPNaha * Ihamag * GHKNa * pO_ha * Ihasf
        Iha = Iha_Na + Iha_K
    End Sub
    Public Sub calculateIhaSimple()
        ' Recomputes the current from the stored pO_ha without touching the gate derivatives.
        Iha_K = originalPKha * Ihamag * GHKK * pO_ha * Ihasf
        Iha_Na = originalPNaha * Ihamag * GHKNa * pO_ha * Ihasf
        Iha = Iha_Na + Iha_K
    End Sub

    ''' <summary>
    ''' Uses activation ua (cubed) and inactivation ui, each with rates multiplied by 3. ua's rates
    ''' use Vm shifted by ua_sift = 9 mV, while ui's use Vm directly. The conductance times (Vm -
    ''' EK) is scaled by a factor from 1 to 2 that equals 1.5 at Vm = 30 mV.
    ''' </summary>
    Public Sub calculateIKur()
        ' { current activation for the ultrafast delayed rectifier K current}
        Dim v1 As Double = Vm + ua_sift ' used to shift gating variables
        aua = 1.0 / (0.65 * (Math.Exp(-(v1 + 10.0) / 8.5) + Math.Exp(-(v1 - 30.0) / 59.0)))
        bua = 1.0 / (0.65 * (2.5 + Math.Exp((v1 + 82.0) / 17.0)))
        aui = 1.0 / (21.0 + Math.Exp(-(Vm - 185.0) / 28.0))

        'followed AP 20141023
        bui = Math.Exp((Vm - 158.0) / 16.0)

        duadt = 3.0 * aua * (1.0 - ua) - 3.0 * bua * ua
        duidt = 3.0 * aui * (1.0 - ui) - 3.0 * bui * ui

        pO_IKur = ua ^ 3 * ui

        ' { maximum conductance }

        GKur = orgGKur * IKurmag * IKursf
        IKur = GKur * (1.0 + 1.0 / (1.0 + Math.Exp(-(Vm - 30.0) / 59.0))) * pO_IKur * (Vm - EK)

    End Sub
    Public Sub calculateIKurSimple()
        ' Freezes ua and ui and recomputes the current from the stored pO_IKur.
        duadt = 0.0
        duidt = 0.0

        GKur = orgGKur * IKurmag * IKursf
        IKur = GKur * (1.0 + 1.0 / (1.0 + Math.Exp(-(Vm - 30.0) / 59.0))) * pO_IKur * (Vm - EK)

    End Sub

    ''' <summary>
    ''' Computes IK1 with two modes. Mode 1 (frac_mode1 = 0.9) is limited by three Mg block sites
    ''' and a slow spermine block Pbspm integrated over time. Mode 2 has instantaneous spermine
    ''' block. The conductance scales with a Ko factor, and the EK and Pbspm parameters hide the
    ''' fields of the same names.
    ''' </summary>
    Public Sub calculateIK1(EK As Double, Pbspm As Double, ByRef dPbspmdt As Double)

        alphaMg = 12.0 * Math.Exp(-(0.025) * (Vm - EK))
        betaMg = 28.0 * Mg_cyt * Math.Exp((0.025) * (Vm - EK))

        ' aM is the chance that one of the three Mg sites is free. One bound site leaves 2/3
        ' conductance, two leave 1/3, and three leave none. At aM = 0.5, pOpen_Mggate = 0.125 +
        ' 2/3 × 0.375 + 1/3 × 0.375 = 0.5.
        Dim aM As Double = alphaMg / (alphaMg + betaMg)
        Dim bM As Double = betaMg / (alphaMg + betaMg)
        poMg2 = 3.0 * aM * bM * bM 'weak binding
        poMg1 = 3.0 * aM * aM * bM
        po_Mggate = aM * aM * aM ' Mg2+, Mg1+ : block,
        pOpen_Mggate = po_Mggate + (1.0 / 3.0) * 2.0 * poMg1 + (1.0 / 3.0) * poMg2

        'SNtransitionPbspm({L:bls-FO:als, ^}
        alphaSPM = 0.17 * Math.Exp(-0.07 * (Vm - EK + 8 * Mg_cyt)) / (1.0 + 0.01 * Math.Exp(0.12 * (Vm - EK + 8 * Mg_cyt)))
        betaSPM = 0.28 * SPM * Math.Exp(0.15 * (Vm - EK + 8 * Mg_cyt)) / (1.0 + 0.01 * Math.Exp(koffL * (Vm - EK + 8 * Mg_cyt)))

        ' Spermine binds only to channels whose three Mg sites are all free (betaSPM × po_Mggate).
        ' ssPbspm is the matching steady state.
        dPbspmdt = betaSPM * po_Mggate * (1.0 - Pbspm) - alphaSPM * Pbspm ' measured in millisecond.
        ssPbspm = betaSPM * po_Mggate / (alphaSPM + betaSPM * po_Mggate)

        ' At Ko = 5.4 this factor is 1.07565 / (1 + e^(-3.2/0.6)) ≈ 1.070.
        fK_IK1 = 1.07565 * (Ko / 5.4) ^ 0.4 / (1.0 + Math.Exp(-(Ko - 2.2) / 0.6)) 'original
        LimitGK1 = GK1 * fK_IK1 * IK1mag * IK1sf

        pO_mode2 = (1.0 - frac_mode1) / (1.0 + SPM / (40.0 * Math.Exp(-(Vm - EK) / 9.1)))
        pO_mode1 = frac_mode1 * (1.0 - Pbspm) * pOpen_Mggate ' fraction of Mode 1
        pO_IK1 = pO_mode1 + pO_mode2
        IK1_K_cyt = LimitGK1 * (Vm - EK) * pO_IK1

    End Sub

    Public Sub calculateIK1Simple()

        ' Keeps Pbspm fixed and recomputes the current from the stored pO_IK1.
        dPbspmdt = 0.0
        fK_IK1 = 1.07565 * (Ko / 5.4) ^ 0.4 / (1.0 + Math.Exp(-(Ko - 2.2) / 0.6)) 'original
        LimitGK1 = GK1 * fK_IK1 * IK1mag * IK1sf

        IK1_K_cyt = LimitGK1 * (Vm - EK) * pO_IK1


    End Sub

    ''' <summary>
    ''' Computes the steady-state IK1 at voltage v, using ssPbspm instead of the integrated Pbspm
    ''' and leaving out IK1sf. It writes the same shared fields as calculateIK1 (pO_IK1, IK1_K_cyt,
    ''' dPbspmdt and others), so calling it mid-step replaces what MembraneCurrentOrg left.
    ''' </summary>
    Public Sub calculateIK1ss(v As Double, EK As Double, Pbspm As Double)
        ' { current activation for the time-independent potassium current}
        Dim frac_mode11 As Double = 0.9

        alphaMg = 12.0 * Math.Exp(-(0.025) * (v - EK))
        betaMg = 28.0 * Mg_cyt * Math.Exp((0.025) * (v - EK))

        Dim aM As Double = alphaMg / (alphaMg + betaMg)
        Dim bM As Double = betaMg / (alphaMg + betaMg)
        poMg2 = 3.0 * aM * bM * bM 'weak binding
        poMg1 = 3.0 * aM * aM * bM
        po_Mggate = aM * aM * aM ' Mg2+, Mg1+ : block,

        'SNtransitionPbspm({L:bls-FO:als, ^}
        alphaSPM = 0.17 * Math.Exp(-0.07 * (v - EK + 8 * Mg_cyt)) / (1.0 + 0.01 * Math.Exp(0.12 * (v - EK + 8 * Mg_cyt)))
        betaSPM = 0.28 * SPM * Math.Exp(0.15 * (v - EK + 8 * Mg_cyt)) / (1.0 + 0.01 * Math.Exp(koffL * (v - EK + 8 * Mg_cyt)))

        dPbspmdt = betaSPM * po_Mggate * (1.0 - Pbspm) - alphaSPM * Pbspm
        ssPbspm = betaSPM * po_Mggate / (alphaSPM + betaSPM * po_Mggate)

        pO_mode1 = frac_mode11 * (1.0 - ssPbspm) * (po_Mggate + (1.0 / 3.0) * 2.0 * poMg1 + (1.0 / 3.0) * poMg2)
        pO_mode2 = (1 - frac_mode11) / (1.0 + SPM / (40.0 * Math.Exp(-(v - EK) / 9.1)))
        pO_IK1 = pO_mode1 + pO_mode2
        fK_IK1 = 1.07565375693257 * (Ko / 5.4) ^ 0.4 / (1.0 + Math.Exp(-(Ko - 2.2) / 0.6))
        IK1_K_cyt = GK1 * IK1mag * (v - EK) * fK_IK1 * pO_IK1

    End Sub
    ''' <summary>
    ''' Computes the voltage gate of IKs, shared by both compartments; its square enters the open
    ''' probability.
    ''' </summary>
    Public Sub VgateIKs(Ov As Double, ByRef dOvdt As Double)
        'IKs state
        a1_IKs = 1.0 / (150.0 * Math.Exp(-(Vm - vsift_IKs) / 25.0) + 900.0 * Math.Exp(-(Vm - vsift_IKs) / 200.0)) 'original_IKs_t13_2005-05-047_fct.fct"
        b1_IKs = 1.0 / (1000.0 * Math.Exp((Vm - vsift_IKs) / 13.0) + 220.0 * Math.Exp((Vm - vsift_IKs) / 50.0))
        dOvdt = a1_IKs * (1.0 - Ov) - b1_IKs * Ov
    End Sub

    ''' <summary>
    ''' Uses a Ca-dependent three-state scheme C1 ⇄ C2 ⇄ Oc, with C1 = 1 - C2 - Oc and a C2→Oc rate
    ''' of 2.25 × ca. pO = Ov² × (0.99 Oc + 0.01), so 1% of voltage-gated channels conduct even with
    ''' Oc = 0. The Na and K parts are GHK fluxes weighted by the compartment fraction and go into
    ''' the shared IKs fields.
    ''' </summary>
    Private Sub calculateIKs(ca As Double, fraction As Double, Ov_IKs As Double, C2_IKs As Double, Oc_IKs As Double, ByRef dOc_IKsdt As Double, ByRef dC2_IKsdt As Double, ByRef pO_IKs As Double)

        Dim C1_IKs As Double = 1.0 - C2_IKs - Oc_IKs
        Dim a2_IKs As Double = ca * 2.25

        dOc_IKsdt = a2_IKs * C2_IKs - b2_IKs * Oc_IKs
        dC2_IKsdt = a3_IKs * C1_IKs - b3_IKs * C2_IKs - a2_IKs * C2_IKs + b2_IKs * Oc_IKs

        pO_IKs = Ov_IKs ^ 2 * (0.99 * Oc_IKs + 0.01)

        'conductance
        IKs_Na = fraction * perNa_IKs * GHKNa * pO_IKs * IKsmag * IKssf
        IKs_K = fraction * PKs * GHKK * pO_IKs * IKsmag * IKssf

    End Sub
    Private Sub calculateIKsSimple(ca As Double, fraction As Double, Ov_IKs As Double, C2_IKs As Double, Oc_IKs As Double, ByRef dOc_IKsdt As Double, ByRef dC2_IKsdt As Double, ByRef pO_IKs As Double)

        ' Also zeroes the shared voltage-gate derivative, so both compartment calls leave Ov_IKs
        ' fixed.
        dOv_IKsdt = 0.0

        Dim C1_IKs As Double = 1.0 - C2_IKs - Oc_IKs
        Dim a2_IKs As Double = ca * 2.25

        dOc_IKsdt = a2_IKs * C2_IKs - b2_IKs * Oc_IKs
        dC2_IKsdt = a3_IKs * C1_IKs - b3_IKs * C2_IKs - a2_IKs * C2_IKs + b2_IKs * Oc_IKs

        pO_IKs = Ov_IKs ^ 2 * (0.99 * Oc_IKs + 0.01)

        'conductance
        IKs_Na = fraction * perNa_IKs * GHKNa * pO_IKs * IKsmag * IKssf
        IKs_K = fraction * PKs * GHKK * pO_IKs * IKsmag * IKssf

    End Sub
    ''' <summary>
    ''' Computes the transient outward current from gates y1 and y2 with first-order kinetics and
    ''' open probability y1 × y2; the Na permeability is 9% of the K one. The ByRef parameters bind
    ''' to the fields of the same names, so the derivatives go straight into the integrated fields.
    ''' </summary>
    Public Sub calculateIKtoEndo(ByRef IKto_K As Double, ByRef IKto_Na As Double, ByRef y1_IKto As Double, ByRef y2_IKto As Double, ByRef dy1_IKtodt As Double, ByRef dy2_IKtodt As Double)
        ' old bTransition Ito   "original_Ito_2005-06-09_fct.fct"
        a1_IKto = 1.0 / (13.0 * Math.Exp(-Vm / 22.0))
        b1_IKto = 1.0 / (2.1 * Math.Exp(Vm / 90.0))
        a2_IKto = 0.5 / (950.0 * Math.Exp(Vm / 500.0)) 'old bTransition Ito
        b2_IKto = 0.5 / (40.0 * Math.Exp(-Vm / 9) + 13.0 * Math.Exp(-Vm / 1000)) 'old bTransition Ito
        dy1_IKtodt = a1_IKto * (1.0 - y1_IKto) - b1_IKto * y1_IKto
        dy2_IKtodt = a2_IKto * (1.0 - y2_IKto) - b2_IKto * y2_IKto
        pO_IKto = y1_IKto * y2_IKto
        IKto_Na = pNa_IKto * GHKNa * IKtomag * pO_IKto * IKtosf
        IKto_K = PKtoEndo * GHKK * IKtomag * pO_IKto * IKtosf

    End Sub

    Public Sub calculateIKtoSimple()
        ' Freezes both gates and recomputes the current from the stored pO_IKto.
        dy1_IKtodt = 0.0
        dy2_IKtodt = 0.0
        IKto_Na = pNa_IKto * GHKNa * pO_IKto * IKtomag * IKtosf
        IKto_K = PKtoEndo * GHKK * pO_IKto * IKtomag * IKtosf
    End Sub

    ''' <summary>
    ''' The gate O_ACh opens at alfa_ACh, which saturates with ACh (0.00636 per ms at ACh = 0.003),
    ''' and closes at a rate rising with Vm. The zero branch avoids dividing by ACh = 0. The driving
    ''' term (Vm - EK) is scaled by 1/(1 + e^((Vm + 20)/20)), which is 0.5 at -20 mV.
    ''' </summary>
    Public Sub calculateIKACh()
        'ACh
        If (ACh = 0) Then
            alfa_ACh = 0.0002475
        Else
            alfa_ACh = 0.01232 / (1.0 + KoffH / ACh) + 0.0002
        End If
        beta_ACh = 0.01 * Math.Exp(0.0133 * (Vm + 40.0))
        dO_AChdt = alfa_ACh * (1.0 - O_ACh) - beta_ACh * O_ACh
        IKACh = GKACh * (Vm - EK) / (1.0 + Math.Exp((Vm + 20.0) / 20.0)) * O_ACh
    End Sub
    ''' <summary>
    ''' Uses three voltage gates: y1 and y2 are mixed 60:40 and multiplied by y3. Each follows
    ''' first-order kinetics with rates from Vm shifted by vsift_IKr1, and the conductance scales
    ''' with (Ko/5.4)^0.2.
    ''' </summary>
    Public Sub calculateIKr()
        ' { current activation for the time-dependent potassium current}
        a1_IKr = 1.0 / (20.0 * Math.Exp(-(Vm + vsift_IKr1) / 6.0) + 5.0 * Math.Exp(-(Vm + vsift_IKr1) / 150.0))
        b1_IKr = 1.0 / ((160.0 * Math.Exp(((Vm + vsift_IKr1) / 28.0))) + 200.0 * Math.Exp(((Vm + vsift_IKr1) / 1000.0))) + 1.0 / (2500.0 * Math.Exp((Vm + vsift_IKr1) / 20.0))
        a2_IKr = 1.0 / (200.0 * Math.Exp(-(Vm + vsift_IKr1) / 6.5) + 20.0 * Math.Exp(-(Vm + vsift_IKr1) / 150.0))
        b2_IKr = 1.0 / (1600.0 * Math.Exp(((Vm + vsift_IKr1) / 28.0)) + 2000.0 * Math.Exp(((Vm + vsift_IKr1) / 1000.0))) + 1.0 / (10000.0 * Math.Exp((Vm + vsift_IKr1) / 20.0))
        a3_IKr = 1.0 / (10.0 * Math.Exp(((Vm + vsift_IKr1) / 17.0)) + 2.5 * Math.Exp(((Vm + vsift_IKr1) / 300.0)))
        b3_IKr = 1.0 / (0.35 * Math.Exp(-(Vm + vsift_IKr1) / 17.0) + 1.0 * Math.Exp(-(Vm + vsift_IKr1) / 75.0))
        dy1_IKrdt = a1_IKr * (1.0 - y1_IKr) - b1_IKr * y1_IKr
        dy2_IKrdt = a2_IKr * (1.0 - y2_IKr) - b2_IKr * y2_IKr
        dy3_IKrdt = a3_IKr * (1.0 - y3_IKr) - b3_IKr * y3_IKr
        pO_IKr = (0.6 * y1_IKr + 0.4 * y2_IKr) * y3_IKr
        limitGIKr = GIKr * Math.Pow(Ko / 5.4, 0.2) * IKrmag * IKrsf
        IKr_K_cyt = limitGIKr * (Vm - EK) * pO_IKr
    End Sub
    Public Sub calculateIKrSimple()
        ' Freezes all three gates and recomputes the current from the stored pO_IKr.
        dy1_IKrdt = 0.0
        dy2_IKrdt = 0.0
        dy3_IKrdt = 0.0

        limitGIKr = GIKr * Math.Pow(Ko / 5.4, 0.2) * IKrmag * IKrsf
        IKr_K_cyt = limitGIKr * (Vm - EK) * pO_IKr
    End Sub

    ''' <summary>
    ''' The conductance is 23.6 × Ko^0.24 / 1000 per channel times N_KATP, blocked by MgATP as 1/(1
    ''' + (MgATP/0.1)²). With MgATP_cyt fixed at 6.637 by substrateConcentrations, the block factor
    ''' is about 2.3e-4, so the current stays very small.
    ''' </summary>
    Public Sub calculateIKATP()
        rKATP = 23.6 * (Ko ^ 0.24) / 1000
        GKATP = rKATP * N_KATP
        IKATP = GKATP * (Vm - EK) / (1.0 + (MgATP_cyt / 0.1) ^ 2.0)
    End Sub

    ''' <summary>
    ''' Computes rate constants for the transient (C, O, I2, Is) and late (C, O, I1, I2, Is) Na
    ''' models and turns them into per-step increments. C is recomputed by conservation in each
    ''' model. Opening and closing use Vm shifted by VshiftNa, and fC_INa scales every rate leaving
    ''' C.
    ''' </summary>
    Public Sub calculateINarate()
        VshiftNa = orgVshiftNa * VshiftNasf
        Dim vm_gate As Double = Vm - VshiftNa
        kC2O_INa = 1.0 / (0.0025 * Math.Exp(-vm_gate / 8.0) + 0.15 * Math.Exp(-vm_gate / 100.0))
        kOC_INa = 1.0 / (30.0 * Math.Exp(vm_gate / 12.0) + 0.53 * Math.Exp(vm_gate / 50.0))
        fC_INa = 1.0 / (1.0 + Math.Exp(-(vm_gate + 48.0) / 7.0))

        ' { rate constants for Na+ transient current}
        vm_gate = Vm
        ' The inactivation rates use unshifted Vm, while the open/close rates above use Vm -
        ' VshiftNa.
        kOI2_TM = 1.0 / (0.0433 * Math.Exp(-vm_gate / 27.0) + 0.34 * Math.Exp(-vm_gate / 2000.0))
        kI2O_TM = 0.0001312
        ' This choice makes the ratio kI2C/kC2I2 equal to kI2O·kOC/(kOI2·kC2O), so the products of
        ' rates around C→O→I2→C and its reverse are equal, and the two rates sum to 0.5.
        kC2I2_TM = 0.5 / (1.0 + (kI2O_TM * kOC_INa / kOI2_TM / kC2O_INa))
        kI2C_TM = 0.5 - kC2I2_TM
        kIsb_TM = 1.0 / (300000.0 * Math.Exp(vm_gate / 10.0) + 50000.0 * Math.Exp(vm_gate / 16.0))
        kIsf_TM = 1.0 / (0.016 * Math.Exp(-vm_gate / 9.9) + 8.0 * Math.Exp(-vm_gate / 45.0))

        C_TM = 1.0 - Is_TM - O_TM - I2_TM
        ' Each call gives the two-state relaxation increment for one pair over the field dt. All
        ' pairs use the same start-of-step state values.
        deltaprobability(d12_TM, C_TM, O_TM, fC_INa * kC2O_INa, kOC_INa, dt)
        deltaprobability(d23_TM, O_TM, I2_TM, kOI2_TM, kI2O_TM, dt)
        deltaprobability(d31_TM, I2_TM, C_TM, kI2C_TM, fC_INa * kC2I2_TM, dt)
        deltaprobability(d34_TM, I2_TM, Is_TM, kIsf_TM, kIsb_TM, dt)
        deltaprobability(d41_TM, Is_TM, C_TM, kIsb_TM, kIsf_TM, dt)

        ' { rate constants for Na+ late current}
        kI1I2_LM = 0.00534 * sclI1I2 * fixzero_INaLslowgate
        kI2I1_LM = kI1I2_LM / 1000.0
        kOI1_LM = kOI2_TM
        kI1O_LM = 0.01
        kI1C_LM = kI2C_TM
        kC2I1_LM = kC2I2_TM
        kC2I2_LM = kC2I2_TM * fixzero_INaLslowgate
        kI2C_LM = kI2C_TM * fixzero_INaLslowgate
        kIsb_LM = 1.0 / (300000.0 * Math.Exp(vm_gate / 10.0) + 50000.0 * Math.Exp(vm_gate / 16.0)) * fixzero_INaLslowgate
        kIsf_LM = 1.0 / (0.016 * Math.Exp(-vm_gate / 9.9) + 8.0 * Math.Exp(-vm_gate / 45.0)) * fixzero_INaLslowgate

        C_LM = 1.0 - Is_LM - O_LM - I1_LM - I2_LM
        deltaprobability(d12_LM, C_LM, O_LM, fC_INa * kC2O_INa, kOC_INa, dt)
        deltaprobability(d23_LM, O_LM, I1_LM, kOI1_LM, kI1O_LM, dt)
        deltaprobability(d31_LM, I1_LM, C_LM, kI1C_LM, fC_INa * kC2I1_LM, dt)
        deltaprobability(d34_LM, I1_LM, I2_LM, kI1I2_LM, kI2I1_LM, dt)
        deltaprobability(d41_LM, I2_LM, C_LM, kI2C_LM, fC_INa * kC2I2_LM, dt)
        deltaprobability(d45_LM, I2_LM, Is_LM, kIsf_LM, kIsb_LM, dt)
        deltaprobability(d51_LM, Is_LM, C_LM, kIsb_LM, kIsf_LM, dt)

    End Sub

    ''' <summary>
    ''' Splits PNa between the transient (1 - 0.08) and late (0.08) models, with K at relativePK_INa
    ''' = 0.18 of Na. The body writes the INaT_ and INaL_ fields by name, and these are the same
    ''' fields the callers pass.
    ''' </summary>
    Private Sub calculateINamag(GHKNa As Double, GHKK As Double, ByRef INa_TM_Na_cyt As Double, ByRef INa_TM_K_cyt As Double, ByRef INaL_Na_cyt As Double, ByRef INaL_K_cyt As Double)

        INaT_Na_cyt = PNa * INamag * (1.0 - INaLratio) * GHKNa * O_TM * INasf
        INaT_K_cyt = PNa * relativePK_INa * INamag * (1.0 - INaLratio) * GHKK * O_TM * INasf

        INaL_Na_cyt = PNa * INamag * INaLratio * GHKNa * O_LM * INasf
        INaL_K_cyt = PNa * relativePK_INa * INamag * INaLratio * GHKK * O_LM * INasf

    End Sub

    Public Sub calculateICaLslowGate()
        ' Both slow-gate rates carry kusCaL × FusCaLmag × FusCaLsf. That product changes the speed
        ' but not the steady state kslowf/(kslowf + kslowb).
        kslowf_CaL = kusCaL * FusCaLmag * FusCaLsf / (5000000.0 * Math.Exp(Vm / 6.0) + 100.0 * Math.Exp(Vm / KoffCsqn))
        kslowb_CaL = kusCaL * FusCaLmag * FusCaLsf / (1000.0 * Math.Exp(Vm / -14.0) + 66.0 * Math.Exp(Vm / -65.0))
        dus_CaLdt = kslowf_CaL * (1.0 - us_CaL) - kslowb_CaL * us_CaL
    End Sub

    ''' <summary>
    ''' Computes the voltage opening and closing rates with Vm shifted by VshiftCaL. It copies them
    ''' into every transition that changes the first letter of a state name, in both the iz/blk
    ''' four-state schemes and the junctional eight-state scheme, so all L-type populations share
    ''' one voltage gate.
    ''' </summary>
    Public Sub calculateICaLVmgate(ByRef kcoVm As Double, ByRef kocVm As Double)
        VshiftCaL = orgVshiftCaL * VshiftCaLsf
        Dim v_mk As Double = Vm - VshiftCaL
        kcoVm = 1.0 / (0.763 * Math.Exp(-v_mk / 8.5) + 0.348 * Math.Exp(-v_mk / 3500.0))
        kocVm = 1.0 * cfkocVm_CaL / (4.65 * Math.Exp(v_mk / 15.0) + 1.363 * Math.Exp(v_mk / 100.0))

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
    ''' <summary>
    ''' Computes the same voltage rates for the iz/blk and junctional transitions, but the closing
    ''' rate here uses Vm without VshiftCaL or cfkocVm_CaL. It also freezes us_CaL.
    ''' </summary>
    Public Sub calculateICaLVmgateSimple()
        dus_CaLdt = 0.0
        VshiftCaL = orgVshiftCaL * VshiftCaLsf
        fVmAct = 1.0 / (0.763 * Math.Exp(-(Vm - VshiftCaL) / 8.5) + 0.348 * Math.Exp(-(Vm - VshiftCaL) / 3500.0))
        kcoVm = fVmAct 'activation VG Flux
        kocVm = 1.0 / (4.65 * Math.Exp(Vm / 15.0) + 1.363 * Math.Exp(Vm / 100.0)) 'inactvation  VG Flux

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
    ''' <summary>
    ''' The Ca-dependent closing rate for the second letter is proportional to ca and to kcoVm. With
    ''' KL = 0.00396 × 2.505 = 0.00992 and TL = 147.51, ca = 0.001 mM gives about 2.39e-4 × kcoVm.
    ''' </summary>
    Public Sub calculateICaLCagate(ca As Double, ByRef kocCa As Double)

        KL = orgKL * KLmag * KLsf
        kocCa = ca / KL / TL * 0.35 * kcoVm '20140730 on a revision of 16Oct2013 constant model
    End Sub

    Public Sub izblkLCC_dydt()
        ' Two identical four-state schemes: the first letter is the voltage gate, and the second
        ' is opened by kccco/kocoo and closed by the Ca-dependent rate. Ycc is 1 minus the other
        ' three, and only Yoo conducts, in calculateICaL4stateAmp.
        Ycc_iz = 1.0 - (Yco_iz + Yoo_iz + Yoc_iz)
        dYco_izdt = kccco * Ycc_iz + kooco_iz * Yoo_iz - (kcocc_iz + kcooo_iz) * Yco_iz
        dYoo_izdt = kcooo_iz * Yco_iz + kocoo * Yoc_iz - (kooco_iz + koooc_iz) * Yoo_iz
        dYoc_izdt = koooc_iz * Yoo_iz + kccoc_iz * Ycc_iz - (kocoo + koccc_iz) * Yoc_iz

        Ycc_blk = 1.0 - (Yco_blk + Yoo_blk + Yoc_blk)
        dYco_blkdt = kccco * Ycc_blk + kooco_blk * Yoo_blk - (kcocc_blk + kcooo_blk) * Yco_blk
        dYoo_blkdt = kcooo_blk * Yco_blk + kocoo * Yoc_blk - (kooco_blk + koooc_blk) * Yoo_blk
        dYoc_blkdt = koooc_blk * Yoo_blk + kccoc_blk * Ycc_blk - (kocoo + koccc_blk) * Yoc_blk


    End Sub
    ''' <summary>
    ''' The second-letter reopening rate depends only on voltage. kccco and kocoo are both mEtan1 +
    ''' mEtan2, so reopening does not depend on the first letter. The ByRef parameters bind to the
    ''' fields of the same names.
    ''' </summary>
    Public Sub calculateICaLEta(ByRef kccco As Double, ByRef kocoo As Double)

        mEtan1 = 1.0 / (8084.0 * Math.Exp(Vm / 10.0) + 158.0 * Math.Exp(Vm / 1000.0))
        mEtan2 = 1.0 / (134736.0 * Math.Exp(Vm / -5.0) + 337.0 * Math.Exp(Vm / -2000.0))
        kccco = mEtan1 + mEtan2
        kocoo = mEtan1 + mEtan2
        kYccoYcoo = kccco 'note on 20160623
        kYcccYcoc = kccco 'note on 20160623

        kYocoYooo = kocoo 'note on 20160623
        kYoccYooc = kocoo 'note on 20160623
    End Sub
    Public Sub calculateICaLEtaSimple()
        ' Copies the stored reopening rates into the junctional transitions without recomputing
        ' them.
        kYccoYcoo = kccco 'note on 20160623
        kYcccYcoc = kccco 'note on 20160623

        kYocoYooo = kocoo 'note on 20160623
        kYoccYooc = kocoo 'note on 20160623

    End Sub

    ''' <summary>
    ''' The L-type current for one compartment is fraction × permeability × GHK term × Yoo × us_CaL
    ''' × ATPfactor, with Na and K permeabilities 1.85e-5 and 3.67e-4 times the Ca one. ICaLsf is
    ''' applied here on top of whatever renewIxmag folded into ICaLmag.
    ''' </summary>
    Public Sub calculateICaL4stateAmp(fraction As Double, pOpen As Double, ghkCa As Double, ghkNa As Double, ghkK As Double, ByRef ICaLCa As Double, ByRef ICaLNa As Double, ByRef ICaLK As Double)
        PCaL = orgPCaL * ICaLmag * ICaLsf
        perNa_ICaL = 0.0000185 * PCaL
        perK_ICaL = 0.000367 * PCaL
        ATPfactor = 1.0 / (1.0 + ((1.4 / ATPCaL) ^ 3))
        product_CaL = pOpen * us_CaL * ATPfactor
        ICaLCa = fraction * PCaL * ghkCa * product_CaL
        ICaLNa = fraction * perNa_ICaL * ghkNa * product_CaL
        ICaLK = fraction * perK_ICaL * ghkK * product_CaL
    End Sub

    ''' <summary>
    ''' Fills the junctional eight-state rates that depend on local Ca. The third letter is the RyR,
    ''' whose rates come from RyRkineticsStern2013 using the nanodomain Ca that matches whether the
    ''' LCC conducts: the L0/LR values when the first two letters are open, the 00/0R values
    ''' otherwise. The second letter's Ca-dependent closing rate uses the nanodomain value of the
    ''' state it leaves.
    ''' </summary>
    Public Sub CaRU_Rate()

        RyRkineticsStern2013(Ca_ndL0, Ca_ndLR, kRoc, kRco)
        kYoooYooc = kRoc
        kYoocYooo = kRco 'note on 20160623

        RyRkineticsStern2013(Ca_nd00, Ca_nd0R, kRoc, kRco)
        kYcooYcoc = kRoc
        kYcocYcoo = kRco 'note on 20160623
        kYccoYccc = kRoc
        kYcccYcco = kRco 'note on 20160623
        kYocoYocc = kRoc
        kYoccYoco = kRco 'note on 20160623

        Dim kocCa As Double
        calculateICaLCagate(Ca_ndLR, kocCa)
        kYoooYoco = kocCa 'note on 20160623

        calculateICaLCagate(Ca_ndL0, kocCa)
        kYoocYocc = kocCa 'note on 20160623

        calculateICaLCagate(Ca_nd0R, kocCa)
        kYcooYcco = kocCa 'note on 20160623
        calculateICaLCagate(Ca_nd00, kocCa)
        kYcocYccc = kocCa
    End Sub


    ''' <summary>
    ''' Works like CaRU_Rate but first calls CaNanoDomain itself and also copies the stored
    ''' reopening rates, for paths that skip MembraneCurrentOrg.
    ''' </summary>
    Public Sub CaRU_RateSimple()

        CaNanoDomain()

        RyRkineticsStern2013(Ca_ndL0, Ca_ndLR, kRoc, kRco)
        kYoooYooc = kRoc
        kYoocYooo = kRco 'note on 20160623

        RyRkineticsStern2013(Ca_nd00, Ca_nd0R, kRoc, kRco)
        kYcooYcoc = kRoc
        kYcocYcoo = kRco 'note on 20160623
        kYccoYccc = kRoc
        kYcccYcco = kRco 'note on 20160623
        kYocoYocc = kRoc
        kYoccYoco = kRco 'note on 20160623

        Dim kocCa As Double
        calculateICaLCagate(Ca_ndLR, kocCa)
        kYoooYoco = kocCa 'note on 20160623
        kYocoYooo = kocoo

        calculateICaLCagate(Ca_ndL0, kocCa)
        kYoocYocc = kocCa 'note on 20160623
        kYoccYooc = kocoo

        calculateICaLCagate(Ca_nd0R, kocCa)
        kYcooYcco = kocCa 'note on 20160623
        kYccoYcoo = kccco

        calculateICaLCagate(Ca_nd00, kocCa)
        kYcocYccc = kocCa
        kYcccYcoc = kccco
    End Sub
    ''' <summary>
    ''' Computes the junctional L-type currents and SR release. Only Yooo and Yooc carry Ca, each
    ''' with the GHK term of its own nanodomain, while Na and K use their sum. Release is PRyR ×
    ''' (RyR-open probability + po_baseRyR) × (Ca_SRrl - Cafree_jnc), so it reverses if junctional
    ''' Ca exceeds release-compartment Ca. PCaL here is orgPCaL × ICaLmag and is written back to the
    ''' PCaL field.
    ''' </summary>
    Public Sub CaRU_IonFluxes(vm As Double, Fraction As Double, ghkNa As Double, ghkK As Double, ByRef ICaLCa_LR As Double, ByRef ICaLCa_L0 As Double, ByRef ICaLNa As Double, ByRef ICaLK As Double, ByRef Jrel_SR As Double)

        po_LCC = Yooo + Yooc
        po_RyR = Yooo + Ycoo + Ycco + Yoco
        PCaL = orgPCaL * ICaLmag

        perNa_ICaL = 0.0000185 * PCaL
        perK_ICaL = 0.000367 * PCaL

        ATPfactor = 1.0 / (1.0 + ((1.4 / ATPCaL) ^ 3)) 'natural decoupling of PCr and ATP during contraction.
        ICaLCa_LR = Fraction * PCaL * GHKCa_LR * Yooo * us_CaL * ATPfactor
        ICaLCa_L0 = Fraction * PCaL * GHKCa_L0 * Yooc * us_CaL * ATPfactor
        ICaLNa = Fraction * perNa_ICaL * ghkNa * po_LCC * us_CaL * ATPfactor
        ICaLK = Fraction * perK_ICaL * ghkK * po_LCC * us_CaL * ATPfactor
        pot_RyR = po_RyR + po_baseRyR
        Jrel_SR = PRyR * pot_RyR * (Ca_SRrl - Cafree_jnc) * freezeSR
    End Sub

    Public Sub renewIxmag()

        ' ExtraVshift must be computed before extraVshiftsf is reset below.
        ExtraVshift = orgExtraVshift * extraVshiftsf

        ' Each magnitude absorbs its scale factor, and the factor is then set back to 1, so a
        ' second call changes nothing. For example, IKrmag 1.11936 with IKrsf 0.5 becomes 0.55968
        ' and IKrsf becomes 1.
        IKrmag = IKrmag * IKrsf
        IbNSCmag = IbNSCmag * IbNSCsf
        IKurmag = IKurmag * IKursf
        ICaLmag = ICaLmag * ICaLsf
        KLmag = KLmag * KLsf
        VshiftCaL = orgVshiftCaL * VshiftCaLsf
        Pstmag = Pstmag * Istsf
        INamag = INamag * INasf
        VshiftNa = orgVshiftNa * VshiftNasf
        IK1mag = IK1mag * IK1sf

        Ihamag = Ihamag * Ihasf
        IKsmag = IKsmag * IKssf
        IKtomag = IKtomag * IKtosf
        ICaTmag = ICaTmag * ICaTsf

        extraVshiftsf = 1.0 'consumed order
        IKrsf = 1.0
        IbNSCsf = 1.0
        IKursf = 1.0
        ICaLsf = 1
        KLsf = 1
        VshiftCaLsf = 1.0
        IK1sf = 1.0
        IKssf = 1.0
        IKtosf = 1.0
        INasf = 1.0
        VshiftNasf = 1.0
        Ihasf = 1.0
        Istsf = 1.0
        ICaTsf = 1.0


    End Sub


    ''' <summary>
    ''' Computes the steady local Ca in each nanodomain from a linear balance of diffusion to the
    ''' surrounding free Ca against RyR release and LCC influx. The LCC influx is a GHK term linear
    ''' in local Ca, so each balance solves in one step. The RyR-only domain is the weighted mean
    ''' (Cafree_jnc + fR × Ca_SRrl)/(1 + fR); 0.0001 and 0.284 mM give about 0.067 mM. With nothing
    ''' open, the domain equals Cafree_jnc.
    ''' </summary>
    Private Sub CaNanoDomain()
        ' This rewrites the shared Vm field itself, because DVm/(1 - expF) is 0/0 at zero.
        If (Vm > -0.00001 And Vm < 0.00001) Then Vm = 0.00001

        DVm = Vm / RTF2
        expF = Math.Exp(-DVm)
        gD_bs = gD_nd * ratioBS
        fR = JRyR / gD_nd
        fL = JLCC / gD_nd
        fbs = JRyR / gD_bs

        Ca_loc_iz = (Cafree_iz + (fL * Cao * (DVm * expF) / (1.0 - expF))) / (1.0 + (fL * DVm / (1.0 - expF)))
        Ca_loc_blk = (Cafree_blk + (fL * Cao * (DVm * expF) / (1.0 - expF))) / (1.0 + (fL * DVm / (1.0 - expF)))

        Ca_ndLR = (Cafree_jnc + Ca_SRrl * fR + expF * Cao * fL * DVm / (1.0 - expF)) / (1.0 + fR + fL * DVm / (1.0 - expF))
        Ca_nd0R = (Cafree_jnc + Ca_SRrl * fR) / (1.0 + fR)
        Ca_ndL0 = (Cafree_jnc + expF * Cao * fL * DVm / (1.0 - expF)) / (1.0 + fL * DVm / (1.0 - expF))
        Ca_nd00 = Cafree_jnc

    End Sub


    ' LCC : CaL gate variables at jnc

    Public Sub CaRU_dydt()

        ' Each derivative is the inflow from the three neighbours that differ by one letter minus
        ' the outflow to them. Yccc is recomputed from conservation so the eight states sum to 1.
        Yccc = 1.0 - (Yooo + Yooc + Ycoo + Ycoc + Ycco + Yoco + Yocc)

        dYooodt = kYoocYooo * Yooc + kYcooYooo * Ycoo + kYocoYooo * Yoco - (kYoooYooc + kYoooYcoo + kYoooYoco) * Yooo
        dYoocdt = kYcocYooc * Ycoc + kYoooYooc * Yooo + kYoccYooc * Yocc - (kYoocYcoc + kYoocYooo + kYoocYocc) * Yooc
        dYcoodt = kYcocYcoo * Ycoc + kYoooYcoo * Yooo + kYccoYcoo * Ycco - (kYcooYcoc + kYcooYooo + kYcooYcco) * Ycoo
        dYcocdt = kYcooYcoc * Ycoo + kYoocYcoc * Yooc + kYcccYcoc * Yccc - (kYcocYcoo + kYcocYooc + kYcocYccc) * Ycoc
        dYccodt = kYcccYcco * Yccc + kYocoYcco * Yoco + kYcooYcco * Ycoo - (kYccoYccc + kYccoYoco + kYccoYcoo) * Ycco
        dYocodt = kYoccYoco * Yocc + kYccoYoco * Ycco + kYoooYoco * Yooo - (kYocoYocc + kYocoYcco + kYocoYooo) * Yoco
        dYoccdt = kYcccYocc * Yccc + kYocoYocc * Yoco + kYoocYocc * Yooc - (kYoccYccc + kYoccYoco + kYoccYooc) * Yocc

    End Sub

    ' RyR model
    Public Sub RyRkineticsStern2013(caT As Double, caA As Double, ByRef kroc As Double, ByRef krco As Double)
        ' fig. Linear RyR model, state-null model
        RyRkco = Qten * kon_RyR / (1 + (khalf_RyR / caT) ^ hry)
        ' RyRkco, a Hill function of trigger Ca caT, and the constant RyRkoc = 1.6992 give ft, the
        ' primed fraction; at caT = khalf_RyR, RyRkco = 0.6 and ft ≈ 0.26. The opening rate krco
        ' is fn × ft × a rate rising with Ca_SRrl and caA. Closing kroc is RyRkoc × pC^6.66, where
        ' pC falls as ftpC × Akrco grows, so it slows closing. Ca_SRrl and Ca_nd00 are read from
        ' the fields.
        RyRkoc = Qten * kom_RyR
        ft = RyRkco / (RyRkco + RyRkoc)

        Akrco = Qten * kon_RyR * (sloc0 + Ca_SRrl) / (1.0 + (khalf_RyR / caA) ^ hry)
        krco = fn * ft * Akrco

        Ckcop = Qten * kon_RyR / (1 + (khalf_RyR / Ca_nd00) ^ hry)
        ftpC = Ckcop / (Ckcop + RyRkoc)

        pC = RyRkoc / (ftpC * Akrco + RyRkoc)

        kroc = RyRkoc * ((pC) ^ ((Nc - 1.0) * 0.74))

    End Sub

    ''' <summary>
    ''' Ca pump with exponent 1.6 and half-activation at KmPMCA = 0.0005 mM, so Ca = KmPMCA gives
    ''' frc × 0.1615 / 2. The parameters have no declared types and are Object. ATP use is IPMCA ×
    ''' Cm / 2 / F, one ATP per two charges.
    ''' </summary>
    Private Sub calculateIPMCA(frc, Ca, ByRef IPMCA, ByRef dNATP_PMCA)
        'frc : fraction coefficient, Ca: calcium concentration

        IPMCA = frc * maxIPMCA * Ca ^ 1.6 / (KmPMCA ^ 1.6 + Ca ^ 1.6)
        dNATP_PMCA = (IPMCA * Cm / 2.0) / Faraday

    End Sub
    ''' <summary>
    ''' Advances the six-state troponin/crossbridge cycle one step with deltaprobability increments
    ''' driven by bulk free Ca, relaxes the two strain variables hw and hp, computes ATP use, and
    ''' finally computes force through FbFp. Ca binding and unbinding rates scale with the cube of
    ''' Ca in µM, and one detachment path depends on half-sarcomere length.
    ''' </summary>
    Public Sub ContractionNL2008(mMCa As Double)

        ' The rate constants are written for µM Ca, hence the conversion from mM.
        Dim Mca As Double = mMCa * 1000
        crsBrLnX = halfSL - hp    '[µm]
        'crossbridge dynamics
        TS = TSt - TSCa3 - TSCa3W - TSCa3S - TSS - TSW

        Dim Nx As Double = 28000

        ' rateg and rategd grow as hw departs from hwr. A deviation of 0.006 gives 1 - e^(-28000 ×
        ' 0.000036) ≈ 0.63 of the Yv term.
        rateg = Za + Yv * (1.0 - Math.Exp(-Nx * ((hw - hwr) ^ 2)))
        rategd = Yd + Yc * ((halfSL - Lc) ^ 2) + Yvd * (1.0 - Math.Exp(-Nx * ((hw - hwr) ^ 2)))

        ' The binding rate is Yb × Mca³. At Cafree_blk = 0.0001 mM, Mca = 0.1 µM and the rate is
        ' 0.1816 × 0.001 ≈ 1.8e-4 per ms.
        deltaprobability(d12, TS, TSCa3, Yb * Mca ^ nCaBS, Zb, dt)
        deltaprobability(d23, TSCa3, TSCa3W, ratef * Math.Exp(-(convertF * (halfSL - eqvhalfSL) ^ 2)), rateg, dt)
        deltaprobability(d34, TSCa3W, TSCa3S, Yp, Zp, dt)
        deltaprobability(d45, TSCa3S, TSS, Yr, Zr * Mca ^ nCaBS, dt)
        deltaprobability(d56, TSS, TSW, Yq, Zq, dt)
        deltaprobability(d61, TSW, TS, rategd, rategd * 0.01, dt)

        dhwdt = -rateB * (hw - hwr)
        dhpdt = -rateB * (hp - hpr)

        ' ATP use counts the two transitions scaled by Yp and Zq, weighted by RatioATP_contraction
        ' and the cytosol volume.
        dATP_contraction = RatioATP_contraction * (Yp * TSCa3W + Zq * TSW) * Vol_cyt

        ' halfSL is reset only after the transitions, so in isometric mode the rates above used
        ' the value held on entry.
        If (IsoMetric) Then halfSL = isometricL

        FbFp(halfSL, hp, hw, Fb, Fp)

    End Sub

    ''' <summary>
    ''' Active force comes from the two attached groups, one scaled by hw and one by hp. Passive
    ''' force is a linear plus fifth-power spring; at halfSL = 1.0 and L0 = 0.97, Fp = 10 × 0.03 +
    ''' 105000 × 0.03^5 ≈ 0.3026.
    ''' </summary>
    Public Sub FbFp(hsl As Double, thp As Double, thw As Double, ByRef Fb As Double, ByRef Fp As Double)

        'calculating force of binding sarcomere, Passive force
        Fbw = nCaBS * Aw * (TSCa3W + TSW) * thw
        Fbp = nCaBS * Ap * (TSCa3S + TSS) * thp
        Fb = Fbw + Fbp
        Fp = Le * (hsl - L0) + Ke * (hsl - L0) ^ 5.0
    End Sub

    ''' <summary>
    ''' Gives the exact increment for one two-state pair over dt, ignoring the other states. The
    ''' pair total relaxes towards the forward fraction F/(F+B) with time constant 1/(F+B). For pre
    ''' = 0.6, post = 0.4, F = B = 1 and dt = 0.05, dab = 1 × (0.5 - 0.4) × (1 - e^-0.1) ≈ 0.0095.
    ''' If both states are 0, the ratio is 0/0 and dab is NaN. The parameter hides the field dab.
    ''' </summary>
    Public Sub deltaprobability(ByRef dab As Double, statePre As Double, statePost As Double, Fward As Double, Bward As Double, dt As Double)
        Dim newstate As Double = statePre + statePost
        Dim ratioB As Double = statePost / newstate
        Dim ktime As Double = 1.0 / (Fward + Bward)
        Dim ratioF As Double = Fward * ktime
        dab = newstate * (ratioF - ratioB) * (1.0 - Math.Exp(-dt / ktime))
    End Sub

    Public Sub adjustDT(ByRef dt As Double)
        ' The step is the one that would change Vm by optVm, truncated to three decimals and then
        ' clamped. dVmdt = 2 gives 0.03. dVmdt = 0 gives infinity, hence 0.15, and a very fast
        ' upstroke gives 0, hence 0.002.
        Dim dtfactor As Double = Math.Abs(optVm / dVmdt)
        dt = Int(1000.0 * dtfactor) / 1000.0 'only 3 digits is transferred

        If (dt >= upperLimitDt) Then dt = upperLimitDt
        If (dt <= lowerLimitDt) Then dt = lowerLimitDt
    End Sub

    ''' <summary>
    ''' Resets the cytosolic metabolite values to fixed numbers every step. MgATP, MgADP and Pifree
    ''' drive SERCA, the Na/K pump and K_ATP, and ModelCell calls this each step, so values assigned
    ''' elsewhere to these fields do not persist.
    ''' </summary>
    Public Sub substrateConcentrations()


        pH_cyt = 7.0
        HBuff_cyt = 108695.65217391304
        Pifree_cyt = 0.17149891579359286 ' [mM]
        AMP_cyt = 0.00017449886446918583 ' [mM]
        ADPfr_cyt = 0.0018220494350193984 ' [mM]
        MgADP_cyt = 0.0210034517005118
        ATPfr_cyt = 0.03982306163021869 ' [mM]
        MgATP_cyt = 6.637176938369781
        Cr_cyt = 11.1879765283269 ' [mM]

    End Sub
    ''' <summary>
    ''' Loads a full set of integrated states and recomputes totalCai. The assignments appear twice
    ''' and the second block overwrites the first, so the method leaves the second state, whose
    ''' totalCai is about 78.98.
    ''' </summary>
    Public Sub InitialValuesCell38()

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
        Ycco = 0.000008772861320646244
        Yoco = 0.000033157080830614874
        Yocc = 0.46045135744776444
        us_CaL = 0.6088116653475479
        Yco_iz = 0.0926774070692049
        Yoc_iz = 0.4082309151514186
        Yoo_iz = 0.09231675049402017
        Yco_blk = 0.09320107776590073
        Yoc_blk = 0.40770934565671946
        Yoo_blk = 0.09283831998871932
        O_TM = 0.000006831258545632334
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
        C2_ha = 0.0000007427169245869256
        O1_ha = 0.000000002282783338746808
        O2_ha = 0.000000000006105383052074484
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
        hp = 0.006
        halfSL = 1.0



        ' This totalCai reflects the first block and is replaced at the end of the method.
        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl


        ' These are the values the method actually leaves in place.
        Vm = -20.069562921151526
        Nai = 6.100000372228846
        Ki = 143.89259005797783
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
        Ycco = 0.000007589270406732176
        Yoco = 0.00002689367760884145
        Yocc = 0.47776809622812144
        us_CaL = 0.5777537844608034
        Yco_iz = 0.05876022094781096
        Yoc_iz = 0.44083700091681344
        Yoo_iz = 0.05810318536017967
        Yco_blk = 0.059064098766264124
        Yoc_blk = 0.4405365928089881
        Yoo_blk = 0.05840359346800492
        O_TM = 0.000006818146427623441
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
        C2_ha = 0.0000006836588194814785
        O1_ha = 0.0000000019476590322478347
        O2_ha = 0.000000000004765688297834947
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
        hp = 0.006
        halfSL = 1.0
        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl


    End Sub
    ''' <summary>
    ''' Loads another full state, very close to the second block of InitialValuesCell38, and
    ''' recomputes totalCai from it.
    ''' </summary>
    Public Sub InitialValuesCell91()

        Vm = -20.064487801839494
        Nai = 6.099987643722422
        Ki = 143.89259621008597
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
        Ycco = 0.0000074397759791158365
        Yoco = 0.00002791207927528469
        Yocc = 0.4853897418852144
        us_CaL = 0.5777610741751917
        Yco_iz = 0.05780638905381435
        Yoc_iz = 0.4478654596350485
        Yoo_iz = 0.05899838510522672
        Yco_blk = 0.0581055304550902
        Yoc_blk = 0.4475602170459572
        Yoo_blk = 0.05930362769431792
        O_TM = 0.0000068683346028343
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
        C2_ha = 0.0000006800427415645417
        O1_ha = 0.000000001931171284232779
        O2_ha = 0.000000000004711326731067826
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
        hp = 0.006
        halfSL = 1.0

        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl


    End Sub
    ''' <summary>
    ''' Loads the same values as the first block of InitialValuesCell38 and recomputes totalCai,
    ''' which comes to about 78.99.
    ''' </summary>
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
        Ycco = 0.000008772861320646244
        Yoco = 0.000033157080830614874
        Yocc = 0.46045135744776444
        us_CaL = 0.6088116653475479
        Yco_iz = 0.0926774070692049
        Yoc_iz = 0.4082309151514186
        Yoo_iz = 0.09231675049402017
        Yco_blk = 0.09320107776590073
        Yoc_blk = 0.40770934565671946
        Yoo_blk = 0.09283831998871932
        O_TM = 0.000006831258545632334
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
        C2_ha = 0.0000007427169245869256
        O1_ha = 0.000000002282783338746808
        O2_ha = 0.000000000006105383052074484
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
        hp = 0.006
        halfSL = 1.0



        totalCai = Catot_jnc * Vol_jnc + Catot_iz * Vol_iz + Catot_blk * Vol_blk + Ca_SRup * Vol_SRup + Catot_SRrl * Vol_SRrl


    End Sub

    ''' <summary>
    ''' Loads a full state near -20 mV with larger Ca totals and Ca-bound crossbridge states. It
    ''' does not recompute totalCai, which keeps its previous value.
    ''' </summary>
    Public Sub defaultSTARTV()

        Vm = -20.030330894887673
        Nai = 6.402488558988102
        Ki = 141.96409377483937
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
        Ycco = 0.00006276195417291839
        Yoco = 0.000039822950258941887
        Yocc = 0.29499084955978244
        us_CaL = 0.42393063866500386
        Yco_iz = 0.12266708169028295
        Yoc_iz = 0.25562950871841933
        Yoo_iz = 0.05508803251428943
        Yco_blk = 0.12364662993090736
        Yoc_blk = 0.2551896336572498
        Yoo_blk = 0.055527907575459036
        O_TM = 0.000015897087741892657
        I2_TM = 0.0006983041465924455
        Is_TM = 0.9992729135343934
        O_LM = 0.0001935061388938792
        I1_LM = 0.039726747129604355
        I2_LM = 0.0035120053785012103
        Is_LM = 0.956542947167315
        d_CaT = 0.689398936891797
        f_CaT = 0.00026118126970431377
        d_st = 0.9141846278131025
        f_st = 0.04794303960434132
        us_st = 0.31343471408662626
        C1_ha = 0.999999415100073
        C2_ha = 0.0000005834359024655724
        O1_ha = 0.000000001460899062770176
        O2_ha = 0.000000000003119784167138919
        Pbspm = 0.950400149339782
        y1_IKr = 0.8776292054815156
        y2_IKr = 0.9660912099941368
        y3_IKr = 0.21796742686687348
        ua = 0.957326766249491
        ui = 0.9478442990283981
        Ov_IKs = 0.2930519163208013
        C2IKs_iz = 0.009329233468792305
        OcIKs_iz = 0.03236870757282868
        C2IKs_blk = 0.009358102232328627
        OcIKs_blk = 0.030688615589083295
        y1_IKto = 0.052006397553420576
        y2_IKto = 0.07178933045569695
        O_ACh = 0.015072747160145094
        E1NCX_iz = 0.5396118705490063
        I1NCX_iz = 0.14046881743788464
        I2NCX_iz = 0.2948128830550591
        E1NCX_blk = 0.5282081737672769
        I1NCX_blk = 0.14368580992508298
        I2NCX_blk = 0.3043127251958565
        P1_6_NaK = 0.5555333681076794
        P7_NaK = 0.11274656925482612
        P8_13_NaK = 0.03244231787451117
        TSCa3 = 0.9691750375861407
        TSCa3W = 0.49435538748682106
        TSCa3S = 0.32929719156603476
        TSS = 0.01819058617150831
        TSW = 0.012512085587589913
        hw = 0.0001
        hp = 0.006
        halfSL = 1.0



    End Sub

    ''' <summary>
    ''' Loads a resting state near -73 mV and sets O_IK1. It leaves the seven junctional LCC–RyR
    ''' states (Yooo to Yocc) and totalCai as they were, so those come from whatever ran before.
    ''' </summary>
    Public Sub defaultSTARTA()


        Vm = -73.26196240525493
        Nai = 6.354417092172827
        Ki = 141.8509985596961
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
        Yoc_iz = 0.0000019371856741299545
        Yoo_iz = 0.0003285859720177452
        Yco_blk = 0.9938423245484785
        Yoc_blk = 0.0000019347508070066086
        Yoo_blk = 0.0003285884068848685
        O_TM = 0.0000005409268138235363
        I2_TM = 0.016654931481386005
        Is_TM = 0.8301649606644177
        O_LM = 0.0000023747125465770216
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
        hw = 0.0001
        hp = 0.006
        halfSL = 1.0


    End Sub

    ''' <summary>
    ''' Assigns exactly the values of defaultSTARTA, with the same fields left untouched.
    ''' </summary>
    Public Sub defaultSTARTN()

        Vm = -73.26196240525493
        Nai = 6.354417092172827
        Ki = 141.8509985596961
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
        Yoc_iz = 0.0000019371856741299545
        Yoo_iz = 0.0003285859720177452
        Yco_blk = 0.9938423245484785
        Yoc_blk = 0.0000019347508070066086
        Yoo_blk = 0.0003285884068848685
        O_TM = 0.0000005409268138235363
        I2_TM = 0.016654931481386005
        Is_TM = 0.8301649606644177
        O_LM = 0.0000023747125465770216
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
        hw = 0.0001
        hp = 0.006
        halfSL = 1.0

    End Sub




End Class
