/*
 * Static helpers that classify PanelModel values: a multi-area check, a mapping to PanelFamily, a
 * display string, and three predicates that each accept one pair of related models. Each method is
 * a pure switch over the model with no shared state, so they can be called in any order. Models
 * without a matching case fall to a default: PanelFamily.Unknown, an empty string, or false.
 */
namespace Pelromex
{
    public static class Utils
    {
        /// <summary>
        /// Values are implicit and sequential from zero: CE64T is 0, Unknown is 15 and B is 16. Any
        /// numeric value stored or compared elsewhere therefore depends on this order.
        /// </summary>
        public enum PanelModel
        {
            CE64T,
            CE16T,
            SOLUTION16,
            DEFENDER64,
            DEFENDER12,
            DEFENDER8,
            DEFENDER64T,
            DEFENDER_HYBRID,
            CE2N,
            CT_PRO,
            DEFENDER_WEB,
            DEFENDER_HYBRID_WEB,
            DEFENDER24,
            FR_832_PRO,        // Specialist 8-32
            FR_864_PRO,        // Specialist 8-64
            Unknown,
            // Models the program (003) names, appended after Unknown so no value above moves.
            // GetFamigliaCentrale and the other helpers here know none of them.
            B, BRAVO1_96, CE114, CE16, CE214, CE64, CE64_ETH, CE64_RS, CE64KD, CE64KDN, CE64plus,
            CE64ST, CE64TW, CE64Z, CENTRALE64, CENTRALE_GSM, CP96, CS40W, CS80, CX40, CX70, D64,
            D64_AL_A, D64_AL_C, D64L, D64R, Defender, DEFENDER64HT, DEFENDER_64E, Defender_Md8,
            Defender_Old, eCE22T, ECHO_96, eDefender64T, eDefender64T_EC_OR, eDefender64T_EC_RF,
            eDefender_HYBRID, ePR16, ePR32, ES_12, ES_32000, Evolution, EvolutionR, I, PCS250,
            Plus, Rivelatore, SFERA_20, SFERA_LEGNO_20, SiRio100, SiRio192, SiRio30, SiRio4,
            SiRio5, SiRio60, SiRio8, SiRio88, SiRioTPlus, Solo_Defender, WithGsmLine, Zeta_30,
            Zeta_60, CE64APLUS,
        }

        /// <summary>
        /// CE64, DEFENDER and CT take 0, 1 and 2, and Unknown is pinned to 255. The appended list
        /// can grow only while its last implicit value stays below 255; past that, a member would
        /// share Unknown's number.
        /// </summary>
        public enum PanelFamily
        {
            CE64,
            DEFENDER,
            CT,
            // Families the program (003) names, appended between CT and the pinned Unknown, so
            // they take 3 onwards and no value above moves. GetFamigliaCentrale returns none of them.
            ACCO, Advanced, Alien, CE, CE60, CE64BASE, CE64PLUS, CE64T, CE64TN, CE64TPZ, CE80,
            CentraleCx, CentraleCxGold, CentraleLC, CENTRALI_AM, CENTRALI_PA, CertaProfi, CIAS,
            ClassicaSMALL, Compact, CP96, CR40, CrossWire, CSA, CTBUS, CTE64, EasyWay, eBentel,
            eFamiglia_MN, eFamiglia_MO, eFamiglia_MODD, eFamiglia_MR, eFamiglia_S, ELITE26,
            eTecnoAlarm, Ethos, F200, F208, Flexy, FP100plus, Free, FX, InteliWeb, MEGA,
            MODELLO_ITALIANO, MODELLO_PELROMEX, MPX, MPxx, NEXT, P500, Prima, ProSec, Rea, RWM,
            SCAE, SHADOW, SiRio, SP008, SP016, SP50plus, Spectra, ST, TSEC, Xlink, XLinkExpander,
            Yes_2, Yes_Scatolotto, Zeta, CE168, SPECIALIST,
            Unknown = 255
        }

        /// <summary>
        /// True only for CE64T and CE16T. Every other value, including Unknown and the appended
        /// models, gives false.
        /// </summary>
        public static bool IsCentraleMultiarea(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.CE64T:
                case PanelModel.CE16T:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// SOLUTION16 and CE2N join the CE64 family alongside CE64T and CE16T. FR_832_PRO,
        /// FR_864_PRO and Unknown all reach the default, so, for example, FR_864_PRO yields
        /// PanelFamily.Unknown (255).
        /// </summary>
        public static PanelFamily GetFamigliaCentrale(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.CE64T:
                case PanelModel.CE16T:
                case PanelModel.SOLUTION16:
                case PanelModel.CE2N:
                    return PanelFamily.CE64;

                case PanelModel.DEFENDER64:
                case PanelModel.DEFENDER12:
                case PanelModel.DEFENDER8:
                case PanelModel.DEFENDER64T:
                case PanelModel.DEFENDER_HYBRID:
                case PanelModel.DEFENDER_WEB:
                case PanelModel.DEFENDER_HYBRID_WEB:
                case PanelModel.DEFENDER24:
                    return PanelFamily.DEFENDER;

                case PanelModel.CT_PRO:
                    return PanelFamily.CT;

                default:
                    return PanelFamily.Unknown;
            }
        }

        /// <summary>
        /// Several strings differ from the enum identifier: DEFENDER_HYBRID becomes "DEFENDER
        /// HYBRID", CE2N becomes "CE2N 416", and FR_832_PRO becomes "Specialist 8-32". CT_PRO has
        /// no case here.
        /// </summary>
        public static string GetModelloCentraleString(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.CE64T:
                    return "CE64T";

                case PanelModel.CE16T:
                    return "CE16T";

                case PanelModel.SOLUTION16:
                    return "SOLUTION16";

                case PanelModel.DEFENDER64:
                    return "DEFENDER64";

                case PanelModel.DEFENDER12:
                    return "DEFENDER12";

                case PanelModel.DEFENDER8:
                    return "DEFENDER8";

                case PanelModel.DEFENDER64T:
                    return "DEFENDER64T";

                case PanelModel.DEFENDER_HYBRID:
                    return "DEFENDER HYBRID";

                case PanelModel.DEFENDER_WEB:
                    return "DEFENDER WEB";

                case PanelModel.DEFENDER_HYBRID_WEB:
                    return "DEFENDER HYBRID WEB";

                case PanelModel.DEFENDER24:
                    return "DEFENDER24";

                case PanelModel.CE2N:
                    return "CE2N 416";

                case PanelModel.FR_832_PRO:
                    return "Specialist 8-32";

                case PanelModel.FR_864_PRO:
                    return "Specialist 8-64";
            }

            // Reached by CT_PRO, Unknown and every appended model, so all of them share the same
            // empty result and can't be told apart by this string.
            return "";
        }

        /// <summary>
        /// Accepts the two FR_*_PRO models. GetFamigliaCentrale maps both to Unknown, so within
        /// this class this predicate is the only place that groups them.
        /// </summary>
        public static bool Is_SPECIALIST(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.FR_832_PRO:
                case PanelModel.FR_864_PRO:
                    return true;
                default:
                    break;
            }
            return false;
        }

        /// <summary>
        /// Pairs DEFENDER64T with DEFENDER_WEB. DEFENDER_HYBRID_WEB is excluded and is instead
        /// matched by Is_DEFENDER_HYBRID, so no model passes both predicates.
        /// </summary>
        public static bool Is_DEFENDER64T(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER64T:
                case PanelModel.DEFENDER_WEB:
                    return true;
                default:
                    break;
            }
            return false;
        }

        /// <summary>
        /// Pairs the hybrid model with its web variant. Both also map to PanelFamily.DEFENDER, so a
        /// caller can test the family first and then narrow to this pair.
        /// </summary>
        public static bool Is_DEFENDER_HYBRID(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_HYBRID:
                case PanelModel.DEFENDER_HYBRID_WEB:
                    return true;
                default:
                    break;
            }
            return false;
        }
    }
}
