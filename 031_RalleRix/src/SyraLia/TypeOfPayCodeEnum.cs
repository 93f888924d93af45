/*
 * Defines a public, int-backed enumeration of payroll pay code types that is exposed to COM
 * through a fixed GUID. Each member name maps to an explicit number, and callers pass that number
 * as the code itself. Named earnings, overtime, benefit, deduction, tax and contribution codes sit
 * at scattered values from 3 to 132. Inside that span, the contiguous block 109 to 128 is
 * bracketed by two marker names that share their values with its first and last members. A second
 * series starts at 1000: 24 named codes run from 1000 to 1023, and 976 reserved names follow up to
 * 1999. The type holds no state and no logic, so any behaviour tied to a code lives in whatever
 * reads these numbers.
 */
namespace SyraLia
{

    /// <summary>
    /// The GuidAttribute pins the identity COM sees for this enum, so changing the GUID string
    /// makes existing type library clients see a different type. With no base type given, the enum
    /// is backed by int. default(TypeOfPayCodeEnum) is therefore 0, which no member names, so an
    /// unassigned field or array slot of this type holds no valid pay code. The lowest named value
    /// is 3, and 1, 2 and 4 are unnamed as well.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("61EF39C3-86C8-4D5D-8416-A554528412C5")]
    public enum TypeOfPayCodeEnum
    {
        /// <summary>
        /// Regular salary pay code
        /// </summary>
        topcRegularSalary = 3,

        /// <summary>
        /// Overtime 1.5X pay code
        /// </summary>
        topcOvertime15x = 5,

        /// <summary>
        /// Overtime 2x pay code
        /// </summary>
        topcOvertime2x = 6,

        /// <summary>
        /// Bonus/Retro pay code
        /// </summary>
        topcBonusRetro = 7,

        /// <summary>
        /// Commission pay code
        /// </summary>
        topcCommission = 8,

        /// <summary>
        /// Tip Received pay code
        /// </summary>
        topcTipsReceived = 9,

        /// <summary>
        /// Sick Hours pay code
        /// </summary>
        topcSickHours = 10,

        /// <summary>
        /// Vacation pay code
        /// </summary>
        topcVacation = 11,

        /// <summary>
        /// Lodging/Meal pay code
        /// </summary>
        topcLodgingMeals = 20,

        /// <summary>
        /// Group auto pay code
        /// </summary>
        topcCar = 21,

        /// <summary>
        /// Group insurance medical pay code
        /// </summary>
        topcGroupInsuranceMedical = 22,

        /// <summary>
        /// Group insurance life pay code
        /// </summary>
        topcGroupInsuranceLife = 23,

        /// <summary>
        /// Non taxable advantage pay code
        /// </summary>
        topcNonTaxableAdvantage = 24,

        /// <summary>
        /// Tip Allocated pay code
        /// </summary>
        topcTipsAllocated = 25,

        /// <summary>
        /// Other advantage pay code
        /// </summary>
        topcOtherAdvantage = 26,

        /// <summary>
        /// REER pay code
        /// </summary>
        topcREERContribution = 30,

        /// <summary>
        /// RPA pay code
        /// </summary>
        topcRPAContribution = 31,

        /// <summary>
        /// Union dues pay code
        /// </summary>
        topcUnionDues = 32,

        /// <summary>
        /// FTQ pay code
        /// </summary>
        topcFTQContribution = 33,

        /// <summary>
        /// CCQ pay code
        /// </summary>
        topcCCQDeduction = 34,

        /// <summary>
        /// CCQ GL Entry pay code
        /// </summary>
        topcCCQDeductionGLEntry = 35,

        /// <summary>
        /// AECQ Hourly pay code
        /// </summary>
        topcAECQHourly = 36,

        /// <summary>
        /// AECQ GST pay code
        /// </summary>
        topcAECQGST = 37,

        /// <summary>
        /// AECQ PST pay code
        /// </summary>
        topcAECQPST = 38,

        /// <summary>
        /// Insurance sales tax pay code
        /// </summary>
        topcInsuranceSalesTax = 39,

        /// <summary>
        /// Qualification Fund pay code
        /// </summary>
        topcQualificationFund = 40,

        /// <summary>
        /// Training Fund pay code
        /// </summary>
        topcTrainingFund = 41,

        /// <summary>
        /// Indemnity Fund pay code
        /// </summary>
        topcIndemnityFund = 42,

        /// <summary>
        /// Residential Contribution pay code
        /// </summary>
        topcResidentialContribution = 43,

        /// <summary>
        /// CCQ Vacation pay code
        /// </summary>
        topcCCQVacation = 44,

        /// <summary>
        /// CCQ Social benefits deduction pay code
        /// </summary>
        topcCCQSocialBenefitsDeduction = 45,

        /// <summary>
        /// CCQ Social benefits advantage pay code
        /// </summary>
        topcCCQSocialBenefitsAdvantage = 46,

        /// <summary>
        /// Security Equipment pay code
        /// </summary>
        topcSecurityEquipment = 47,

        /// <summary>
        /// AECQ Annual Contribution pay code
        /// </summary>
        topcAECQAnnualContribution = 48,

        /// <summary>
        /// Regular hours pay code (Can Only be used by the AddPay function to add regular hours pay code)
        /// </summary>
        topcRegularHours = 100,

        /// <summary>
        /// Quebec taxes pay code (Can Only be used by the AddTaxEx/DeleteTax functions to add quebec taxes pay code)
        /// </summary>
        topcQuebecTaxes = 101,

        /// <summary>
        /// Federal taxes pay code (Can Only be used by the AddTaxEx/DeleteTax functions to add federal taxes pay code)
        /// </summary>
        topcFederalTaxes = 102,

        /// <summary>
        /// Unemployment Insurance taxes pay code (Can Only be used by the AddTaxEx/DeleteTax functions to add unemployment insurance taxes pay code)
        /// </summary>
        topcUnemploymentInsuranceTaxes = 103,

        /// <summary>
        /// CPP taxes pay code (Can Only be used by the AddTaxEx/DeleteTax functions to add CPP taxes pay code)
        /// </summary>
        topcCPPTaxes = 104,

        /// <summary>
        /// Unemployment Insurance earnings pay code (Can Only be used by the AddPay/CreateGain functions to create/update earnings for unemployment insurance)
        /// </summary>
        topcUnemploymentInsuranceEarn = 105,

        /// <summary>
        /// CPP taxes earnings pay code (Can Only be used by the AddPay/CreateGain functions to create/update earnings for CPP )
        /// </summary>
        topcCPPTaxesEarn = 106,

        /// <summary>
        /// Unemployment Insurance hours pay code (Can Only be used by the AddPay/CreateGain functions to create/update hours for unemployment insurance)
        /// </summary>
        topcUnemploymentInsuranceHours = 107,

        /// <summary>
        /// E.H.T. , HealthTax pay code (Can be used by the AddPay function to add or update EHT Tax)
        /// </summary>
        topcFSSTaxes = 108,

        /// <summary>
        /// Income1 pay code 
        /// </summary>
        topcCustomTypeOfPayCodeFirst = 109,
        /// <summary>
        /// topcIncome1 and topcCustomTypeOfPayCodeFirst are the same value, 109, so they compare
        /// equal and are interchangeable in any expression. A switch over this enum cannot list
        /// both as case labels, because the compiler rejects two labels with the same constant.
        /// Converting 109 back to text with ToString or Enum.GetName returns one of the two names
        /// with no documented choice. Code that persists or matches names should not depend on
        /// which one appears.
        /// </summary>
        topcIncome1 = 109,

        /// <summary>
        /// Income2 code 
        /// </summary>
        topcIncome2 = 110,

        /// <summary>
        /// Income3 code 
        /// </summary>
        topcIncome3 = 111,

        /// <summary>
        /// Income4 code 
        /// </summary>
        topcIncome4 = 112,

        /// <summary>
        /// Income5 code 
        /// </summary>
        topcIncome5 = 113,

        /// <summary>
        /// Deduction1 code 
        /// </summary>
        topcDeduction1 = 114,

        /// <summary>
        /// Deduction2 code 
        /// </summary>
        topcDeduction2 = 115,

        /// <summary>
        /// Deduction3 code 
        /// </summary>
        topcDeduction3 = 116,

        /// <summary>
        /// Deduction4 code 
        /// </summary>
        topcDeduction4 = 117,

        /// <summary>
        /// Deduction5 code 
        /// </summary>
        topcDeduction5 = 118,

        /// <summary>
        /// Advantage1 code 
        /// </summary>
        topcAdvantage1 = 119,

        /// <summary>
        /// Advantage2 code (Can Only be used by the AddPay/CreateGain functions to create/update earnings for advantage2)
        /// </summary>
        topcAdvantage2 = 120,

        /// <summary>
        /// Advantage3 code 
        /// </summary>
        topcAdvantage3 = 121,

        /// <summary>
        /// Advantage4 code 
        /// </summary>
        topcAdvantage4 = 122,

        /// <summary>
        /// Advantage5 code 
        /// </summary>
        topcAdvantage5 = 123,

        /// <summary>
        /// GLEntry1 code 
        /// </summary>
        topcGLEntry1 = 124,

        /// <summary>
        /// GLEntry2 code 
        /// </summary>
        topcGLEntry2 = 125,

        /// <summary>
        /// GLEntry3 code 
        /// </summary>
        topcGLEntry3 = 126,

        /// <summary>
        /// GLEntry4 code 
        /// </summary>
        topcGLEntry4 = 127,

        /// <summary>
        /// GLEntry5 code 
        /// </summary>
        topcGLEntry5 = 128,
        /// <summary>
        /// topcCustomTypeOfPayCodeLast shares 128 with topcGLEntry5 and closes an inclusive range
        /// with the First marker. A test such as code &gt;= topcCustomTypeOfPayCodeFirst &amp;&amp;
        /// code &lt;= topcCustomTypeOfPayCodeLast accepts 109 through 128, which is 20 values: five
        /// each of Income, Deduction, Advantage and GLEntry. For example, 120 (topcAdvantage2)
        /// passes, 129 is unnamed, and 130 (topcOntarioHealthTax) fails. A new code added at 129
        /// falls inside that range only if this marker is moved to 129 as well.
        /// </summary>
        topcCustomTypeOfPayCodeLast = 128,

        /// <summary>
        /// EHT pay code
        /// </summary>
        topcOntarioHealthTax = 130,

        /// <summary>
        /// Equivalence factor pay code
        /// </summary>
        topcEquivalenceFactor = 131,

        /// <summary>
        /// Sectorial contribution pay code
        /// </summary>
        topcSectorialContribution = 132,

        /// <summary>
        /// RQAP Earnings pay code (Can be used by the AddPay, CreateGain and DeleteLastGain functions to add RQAP Earnings or read that value)
        /// </summary>
        topcRqapEarn = 1000,

        /// <summary>
        /// RQAP Taxes pay code (Can be used by the AddTaxEx and DeleteTax functions to add RQAP Taxes or read that value)
        /// </summary>
        topcRqapTaxes = 1001,

        /// <summary>
        /// CCQ bonus pay code
        /// </summary>
        topcCCQBonus = 1002,

        /// <summary>
        /// CCQ bonus vacation pay code
        /// </summary>
        topcCCQVacationBonus = 1003,

        /// <summary>
        /// Deduction charge charge pay code
        /// </summary>
        topcCCQDeductionGLEntryBonus = 1004,

        /// <summary>
        /// Deduction charge pay code
        /// </summary>
        topcCCQDeductionBonus = 1005,

        /// <summary>
        /// CCQ Voluntarily Additional Charges deduction
        /// </summary>
        topcCCQAddVolChargesDeduction = 1006,

        /// <summary>
        /// CCQ Voluntarily Additional Charges advantage
        /// </summary>
        topcCCQAddVolChargesAdvantage = 1007,

        /// <summary>
        /// To add options of taxable alrise
        /// </summary>
        topcCCQAddTaxableAdvantage = 1008,

        /// <summary>
        /// Security Equipment GST
        /// </summary>
        topcSecurityEquipmentGST = 1009,

        /// <summary>
        /// Security Equipment PST
        /// </summary>
        topcSecurityEquipmentPST = 1010,

        /// <summary>
        /// Advance pay code
        /// </summary>
        topcAdvance = 1011,

        /// <summary>
        /// Advance reimbursement pay code
        /// </summary>
        topcAdvanceReimbursement = 1012,

        /// <summary>
        /// Employee social contribution pay code
        /// </summary>
        topcEmployeeSocialContribution = 1013,

        /// <summary>
        /// Employer social contribution pay code
        /// </summary>
        topcEmployerSocialContribution = 1014,

        /// <summary>
        /// Union dues overtime 1.5x pay code
        /// </summary>
        topcUnionDuesOvertime15X = 1015,

        /// <summary>
        /// Union dues overtime 2.0X pay code
        /// </summary>
        topcUnionDuesOvertime2X = 1016,

        /// <summary>
        /// REER bonification pay code
        /// </summary>
        topcREERBonContribution = 1017,

        /// <summary>
        /// RPA bonification pay code
        /// </summary>
        topcRPABonContribution = 1018,

        /// <summary>
        /// CPP pensionable salary pay code
        /// </summary>
        topcCPPPensionableSalary = 1019,

        /// <summary>
        /// CSST premium pay code
        /// </summary>
        topcCSSTPremium = 1020,

        /// <summary>
        /// CSST salary pay code
        /// </summary>
        topcCSSTSalary = 1021,

        /// <summary>
        /// CSST equipment and protection pay code
        /// </summary>
        topcCSSTPersonalProtection = 1022,

        /// <summary>
        /// CSST exceeding pay code
        /// </summary>
        topcCSSTExceeding = 1023,

        /// <summary>
        /// From here, every value up to 1999 has a name of the form topcReservedNNN, whose
        /// three-digit suffix is the value minus 1000, zero padded: 1024 gives 024 and 1500 gives
        /// 500. The block holds 1999 - 1024 + 1 = 976 names. Together with the 24 named codes 1000
        /// to 1023 above, every integer from 1000 through 1999 has exactly one name. Unlike 109 and
        /// 128, no value in this series is shared by two names.
        /// </summary>
        topcReserved024 = 1024,
        topcReserved025 = 1025,
        topcReserved026 = 1026,
        topcReserved027 = 1027,
        topcReserved028 = 1028,
        topcReserved029 = 1029,
        topcReserved030 = 1030,
        topcReserved031 = 1031,
        topcReserved032 = 1032,
        topcReserved033 = 1033,
        topcReserved034 = 1034,
        topcReserved035 = 1035,
        topcReserved036 = 1036,
        topcReserved037 = 1037,
        topcReserved038 = 1038,
        topcReserved039 = 1039,
        /// <summary>
        /// Every value from 1000 to 1999 is named, so Enum.IsDefined returns true for 1040 and for
        /// any other number in that span. IsDefined alone therefore cannot tell a reserved number
        /// from a named code. A separate test such as value &gt;= 1024 &amp;&amp; value &lt;= 1999
        /// picks out this block.
        /// </summary>
        topcReserved040 = 1040,
        topcReserved041 = 1041,
        topcReserved042 = 1042,
        topcReserved043 = 1043,
        topcReserved044 = 1044,
        topcReserved045 = 1045,
        topcReserved046 = 1046,
        topcReserved047 = 1047,
        topcReserved048 = 1048,
        topcReserved049 = 1049,
        topcReserved050 = 1050,
        topcReserved051 = 1051,
        topcReserved052 = 1052,
        topcReserved053 = 1053,
        topcReserved054 = 1054,
        topcReserved055 = 1055,
        topcReserved056 = 1056,
        topcReserved057 = 1057,
        topcReserved058 = 1058,
        topcReserved059 = 1059,
        topcReserved060 = 1060,
        topcReserved061 = 1061,
        topcReserved062 = 1062,
        topcReserved063 = 1063,
        topcReserved064 = 1064,
        topcReserved065 = 1065,
        topcReserved066 = 1066,
        topcReserved067 = 1067,
        topcReserved068 = 1068,
        topcReserved069 = 1069,
        topcReserved070 = 1070,
        topcReserved071 = 1071,
        topcReserved072 = 1072,
        topcReserved073 = 1073,
        topcReserved074 = 1074,
        topcReserved075 = 1075,
        topcReserved076 = 1076,
        topcReserved077 = 1077,
        topcReserved078 = 1078,
        topcReserved079 = 1079,
        topcReserved080 = 1080,
        topcReserved081 = 1081,
        topcReserved082 = 1082,
        topcReserved083 = 1083,
        topcReserved084 = 1084,
        topcReserved085 = 1085,
        topcReserved086 = 1086,
        topcReserved087 = 1087,
        topcReserved088 = 1088,
        topcReserved089 = 1089,
        topcReserved090 = 1090,
        topcReserved091 = 1091,
        topcReserved092 = 1092,
        topcReserved093 = 1093,
        topcReserved094 = 1094,
        topcReserved095 = 1095,
        topcReserved096 = 1096,
        topcReserved097 = 1097,
        topcReserved098 = 1098,
        topcReserved099 = 1099,
        /// <summary>
        /// The series is contiguous, so a cast like (TypeOfPayCodeEnum)(1000 + n) lands on a named
        /// member for every n from 0 to 999. With n = 100 it yields topcReserved100 on this line,
        /// and with n = 15 it yields topcUnionDuesOvertime15X. Outside that range of n the cast
        /// still compiles and runs, but the result has no name.
        /// </summary>
        topcReserved100 = 1100,
        topcReserved101 = 1101,
        topcReserved102 = 1102,
        topcReserved103 = 1103,
        topcReserved104 = 1104,
        topcReserved105 = 1105,
        topcReserved106 = 1106,
        topcReserved107 = 1107,
        topcReserved108 = 1108,
        topcReserved109 = 1109,
        topcReserved110 = 1110,
        topcReserved111 = 1111,
        topcReserved112 = 1112,
        topcReserved113 = 1113,
        topcReserved114 = 1114,
        topcReserved115 = 1115,
        topcReserved116 = 1116,
        topcReserved117 = 1117,
        topcReserved118 = 1118,
        topcReserved119 = 1119,
        topcReserved120 = 1120,
        topcReserved121 = 1121,
        topcReserved122 = 1122,
        topcReserved123 = 1123,
        topcReserved124 = 1124,
        topcReserved125 = 1125,
        topcReserved126 = 1126,
        topcReserved127 = 1127,
        topcReserved128 = 1128,
        topcReserved129 = 1129,
        topcReserved130 = 1130,
        topcReserved131 = 1131,
        topcReserved132 = 1132,
        topcReserved133 = 1133,
        topcReserved134 = 1134,
        topcReserved135 = 1135,
        topcReserved136 = 1136,
        topcReserved137 = 1137,
        topcReserved138 = 1138,
        topcReserved139 = 1139,
        topcReserved140 = 1140,
        topcReserved141 = 1141,
        topcReserved142 = 1142,
        topcReserved143 = 1143,
        topcReserved144 = 1144,
        topcReserved145 = 1145,
        topcReserved146 = 1146,
        topcReserved147 = 1147,
        topcReserved148 = 1148,
        topcReserved149 = 1149,
        /// <summary>
        /// Enum.GetNames and Enum.GetValues include each of these reserved members, so a list of
        /// codes built from them carries 976 reserved entries next to the named ones. Filtering out
        /// the 1024 to 1999 range removes them and leaves the 1000 to 1023 codes in place.
        /// </summary>
        topcReserved150 = 1150,
        topcReserved151 = 1151,
        topcReserved152 = 1152,
        topcReserved153 = 1153,
        topcReserved154 = 1154,
        topcReserved155 = 1155,
        topcReserved156 = 1156,
        topcReserved157 = 1157,
        topcReserved158 = 1158,
        topcReserved159 = 1159,
        topcReserved160 = 1160,
        topcReserved161 = 1161,
        topcReserved162 = 1162,
        topcReserved163 = 1163,
        topcReserved164 = 1164,
        topcReserved165 = 1165,
        topcReserved166 = 1166,
        topcReserved167 = 1167,
        topcReserved168 = 1168,
        topcReserved169 = 1169,
        topcReserved170 = 1170,
        topcReserved171 = 1171,
        topcReserved172 = 1172,
        topcReserved173 = 1173,
        topcReserved174 = 1174,
        topcReserved175 = 1175,
        topcReserved176 = 1176,
        topcReserved177 = 1177,
        topcReserved178 = 1178,
        topcReserved179 = 1179,
        topcReserved180 = 1180,
        topcReserved181 = 1181,
        topcReserved182 = 1182,
        topcReserved183 = 1183,
        topcReserved184 = 1184,
        topcReserved185 = 1185,
        topcReserved186 = 1186,
        topcReserved187 = 1187,
        topcReserved188 = 1188,
        topcReserved189 = 1189,
        topcReserved190 = 1190,
        topcReserved191 = 1191,
        topcReserved192 = 1192,
        topcReserved193 = 1193,
        topcReserved194 = 1194,
        topcReserved195 = 1195,
        topcReserved196 = 1196,
        topcReserved197 = 1197,
        topcReserved198 = 1198,
        topcReserved199 = 1199,
        /// <summary>
        /// Numbers, not names, carry the meaning in stored integers and across the COM boundary.
        /// Renaming topcReserved200 keeps 1200 working for callers that pass the number. However,
        /// Enum.Parse("topcReserved200") throws once that name is gone, so any stored or configured
        /// name text would have to change with it.
        /// </summary>
        topcReserved200 = 1200,
        topcReserved201 = 1201,
        topcReserved202 = 1202,
        topcReserved203 = 1203,
        topcReserved204 = 1204,
        topcReserved205 = 1205,
        topcReserved206 = 1206,
        topcReserved207 = 1207,
        topcReserved208 = 1208,
        topcReserved209 = 1209,
        topcReserved210 = 1210,
        topcReserved211 = 1211,
        topcReserved212 = 1212,
        topcReserved213 = 1213,
        topcReserved214 = 1214,
        topcReserved215 = 1215,
        topcReserved216 = 1216,
        topcReserved217 = 1217,
        topcReserved218 = 1218,
        topcReserved219 = 1219,
        topcReserved220 = 1220,
        topcReserved221 = 1221,
        topcReserved222 = 1222,
        topcReserved223 = 1223,
        topcReserved224 = 1224,
        topcReserved225 = 1225,
        topcReserved226 = 1226,
        topcReserved227 = 1227,
        topcReserved228 = 1228,
        topcReserved229 = 1229,
        topcReserved230 = 1230,
        topcReserved231 = 1231,
        topcReserved232 = 1232,
        topcReserved233 = 1233,
        topcReserved234 = 1234,
        topcReserved235 = 1235,
        topcReserved236 = 1236,
        topcReserved237 = 1237,
        topcReserved238 = 1238,
        topcReserved239 = 1239,
        topcReserved240 = 1240,
        topcReserved241 = 1241,
        topcReserved242 = 1242,
        topcReserved243 = 1243,
        topcReserved244 = 1244,
        topcReserved245 = 1245,
        topcReserved246 = 1246,
        topcReserved247 = 1247,
        topcReserved248 = 1248,
        topcReserved249 = 1249,
        /// <summary>
        /// Enum comparisons use the underlying int, so every member from 1000 up sorts after all
        /// codes below 1000. For example, 1250 &gt; 132 puts topcReserved250 after
        /// topcSectorialContribution. Sorting by value therefore places the whole reserved block
        /// last, in suffix order.
        /// </summary>
        topcReserved250 = 1250,
        topcReserved251 = 1251,
        topcReserved252 = 1252,
        topcReserved253 = 1253,
        topcReserved254 = 1254,
        topcReserved255 = 1255,
        topcReserved256 = 1256,
        topcReserved257 = 1257,
        topcReserved258 = 1258,
        topcReserved259 = 1259,
        topcReserved260 = 1260,
        topcReserved261 = 1261,
        topcReserved262 = 1262,
        topcReserved263 = 1263,
        topcReserved264 = 1264,
        topcReserved265 = 1265,
        topcReserved266 = 1266,
        topcReserved267 = 1267,
        topcReserved268 = 1268,
        topcReserved269 = 1269,
        topcReserved270 = 1270,
        topcReserved271 = 1271,
        topcReserved272 = 1272,
        topcReserved273 = 1273,
        topcReserved274 = 1274,
        topcReserved275 = 1275,
        topcReserved276 = 1276,
        topcReserved277 = 1277,
        topcReserved278 = 1278,
        topcReserved279 = 1279,
        topcReserved280 = 1280,
        topcReserved281 = 1281,
        topcReserved282 = 1282,
        topcReserved283 = 1283,
        topcReserved284 = 1284,
        topcReserved285 = 1285,
        topcReserved286 = 1286,
        topcReserved287 = 1287,
        topcReserved288 = 1288,
        topcReserved289 = 1289,
        topcReserved290 = 1290,
        topcReserved291 = 1291,
        topcReserved292 = 1292,
        topcReserved293 = 1293,
        topcReserved294 = 1294,
        topcReserved295 = 1295,
        topcReserved296 = 1296,
        topcReserved297 = 1297,
        topcReserved298 = 1298,
        topcReserved299 = 1299,
        /// <summary>
        /// The values are plain numbers, not bit flags, so combining codes with | gives an
        /// unrelated member. For example, 1300 | 3 (topcRegularSalary) is 1303, which is
        /// topcReserved303. Hold codes one at a time, in a list if several are needed, rather than
        /// merging them into one value.
        /// </summary>
        topcReserved300 = 1300,
        topcReserved301 = 1301,
        topcReserved302 = 1302,
        topcReserved303 = 1303,
        topcReserved304 = 1304,
        topcReserved305 = 1305,
        topcReserved306 = 1306,
        topcReserved307 = 1307,
        topcReserved308 = 1308,
        topcReserved309 = 1309,
        topcReserved310 = 1310,
        topcReserved311 = 1311,
        topcReserved312 = 1312,
        topcReserved313 = 1313,
        topcReserved314 = 1314,
        topcReserved315 = 1315,
        topcReserved316 = 1316,
        topcReserved317 = 1317,
        topcReserved318 = 1318,
        topcReserved319 = 1319,
        topcReserved320 = 1320,
        topcReserved321 = 1321,
        topcReserved322 = 1322,
        topcReserved323 = 1323,
        topcReserved324 = 1324,
        topcReserved325 = 1325,
        topcReserved326 = 1326,
        topcReserved327 = 1327,
        topcReserved328 = 1328,
        topcReserved329 = 1329,
        topcReserved330 = 1330,
        topcReserved331 = 1331,
        topcReserved332 = 1332,
        topcReserved333 = 1333,
        topcReserved334 = 1334,
        topcReserved335 = 1335,
        topcReserved336 = 1336,
        topcReserved337 = 1337,
        topcReserved338 = 1338,
        topcReserved339 = 1339,
        topcReserved340 = 1340,
        topcReserved341 = 1341,
        topcReserved342 = 1342,
        topcReserved343 = 1343,
        topcReserved344 = 1344,
        topcReserved345 = 1345,
        topcReserved346 = 1346,
        topcReserved347 = 1347,
        topcReserved348 = 1348,
        topcReserved349 = 1349,
        /// <summary>
        /// Numbers 133 through 999 have no name at all. (TypeOfPayCodeEnum)500 compiles and carries
        /// 500, and its ToString returns the digits "500" rather than a member name. Within 1000 to
        /// 1999, as with 1350 on this line, ToString returns a name because every value there has
        /// one.
        /// </summary>
        topcReserved350 = 1350,
        topcReserved351 = 1351,
        topcReserved352 = 1352,
        topcReserved353 = 1353,
        topcReserved354 = 1354,
        topcReserved355 = 1355,
        topcReserved356 = 1356,
        topcReserved357 = 1357,
        topcReserved358 = 1358,
        topcReserved359 = 1359,
        topcReserved360 = 1360,
        topcReserved361 = 1361,
        topcReserved362 = 1362,
        topcReserved363 = 1363,
        topcReserved364 = 1364,
        topcReserved365 = 1365,
        topcReserved366 = 1366,
        topcReserved367 = 1367,
        topcReserved368 = 1368,
        topcReserved369 = 1369,
        topcReserved370 = 1370,
        topcReserved371 = 1371,
        topcReserved372 = 1372,
        topcReserved373 = 1373,
        topcReserved374 = 1374,
        topcReserved375 = 1375,
        topcReserved376 = 1376,
        topcReserved377 = 1377,
        topcReserved378 = 1378,
        topcReserved379 = 1379,
        topcReserved380 = 1380,
        topcReserved381 = 1381,
        topcReserved382 = 1382,
        topcReserved383 = 1383,
        topcReserved384 = 1384,
        topcReserved385 = 1385,
        topcReserved386 = 1386,
        topcReserved387 = 1387,
        topcReserved388 = 1388,
        topcReserved389 = 1389,
        topcReserved390 = 1390,
        topcReserved391 = 1391,
        topcReserved392 = 1392,
        topcReserved393 = 1393,
        topcReserved394 = 1394,
        topcReserved395 = 1395,
        topcReserved396 = 1396,
        topcReserved397 = 1397,
        topcReserved398 = 1398,
        topcReserved399 = 1399,
        /// <summary>
        /// Enum.GetName(typeof(TypeOfPayCodeEnum), 1400) has exactly one candidate and returns
        /// "topcReserved400". The same lookup on 109 or 128 has two candidates. Those two values
        /// are the only places in the enum where the name is not determined by the value.
        /// </summary>
        topcReserved400 = 1400,
        topcReserved401 = 1401,
        topcReserved402 = 1402,
        topcReserved403 = 1403,
        topcReserved404 = 1404,
        topcReserved405 = 1405,
        topcReserved406 = 1406,
        topcReserved407 = 1407,
        topcReserved408 = 1408,
        topcReserved409 = 1409,
        topcReserved410 = 1410,
        topcReserved411 = 1411,
        topcReserved412 = 1412,
        topcReserved413 = 1413,
        topcReserved414 = 1414,
        topcReserved415 = 1415,
        topcReserved416 = 1416,
        topcReserved417 = 1417,
        topcReserved418 = 1418,
        topcReserved419 = 1419,
        topcReserved420 = 1420,
        topcReserved421 = 1421,
        topcReserved422 = 1422,
        topcReserved423 = 1423,
        topcReserved424 = 1424,
        topcReserved425 = 1425,
        topcReserved426 = 1426,
        topcReserved427 = 1427,
        topcReserved428 = 1428,
        topcReserved429 = 1429,
        topcReserved430 = 1430,
        topcReserved431 = 1431,
        topcReserved432 = 1432,
        topcReserved433 = 1433,
        topcReserved434 = 1434,
        topcReserved435 = 1435,
        topcReserved436 = 1436,
        topcReserved437 = 1437,
        topcReserved438 = 1438,
        topcReserved439 = 1439,
        topcReserved440 = 1440,
        topcReserved441 = 1441,
        topcReserved442 = 1442,
        topcReserved443 = 1443,
        topcReserved444 = 1444,
        topcReserved445 = 1445,
        topcReserved446 = 1446,
        topcReserved447 = 1447,
        topcReserved448 = 1448,
        topcReserved449 = 1449,
        /// <summary>
        /// Storage width matters for these codes. The largest value, 1999, fits in a short (limit
        /// 32767) but not in a byte (limit 255). An unchecked byte conversion keeps only the low
        /// eight bits, so 1450 on this line would become 1450 - 1280 = 170.
        /// </summary>
        topcReserved450 = 1450,
        topcReserved451 = 1451,
        topcReserved452 = 1452,
        topcReserved453 = 1453,
        topcReserved454 = 1454,
        topcReserved455 = 1455,
        topcReserved456 = 1456,
        topcReserved457 = 1457,
        topcReserved458 = 1458,
        topcReserved459 = 1459,
        topcReserved460 = 1460,
        topcReserved461 = 1461,
        topcReserved462 = 1462,
        topcReserved463 = 1463,
        topcReserved464 = 1464,
        topcReserved465 = 1465,
        topcReserved466 = 1466,
        topcReserved467 = 1467,
        topcReserved468 = 1468,
        topcReserved469 = 1469,
        topcReserved470 = 1470,
        topcReserved471 = 1471,
        topcReserved472 = 1472,
        topcReserved473 = 1473,
        topcReserved474 = 1474,
        topcReserved475 = 1475,
        topcReserved476 = 1476,
        topcReserved477 = 1477,
        topcReserved478 = 1478,
        topcReserved479 = 1479,
        topcReserved480 = 1480,
        topcReserved481 = 1481,
        topcReserved482 = 1482,
        topcReserved483 = 1483,
        topcReserved484 = 1484,
        topcReserved485 = 1485,
        topcReserved486 = 1486,
        topcReserved487 = 1487,
        topcReserved488 = 1488,
        topcReserved489 = 1489,
        topcReserved490 = 1490,
        topcReserved491 = 1491,
        topcReserved492 = 1492,
        topcReserved493 = 1493,
        topcReserved494 = 1494,
        topcReserved495 = 1495,
        topcReserved496 = 1496,
        topcReserved497 = 1497,
        topcReserved498 = 1498,
        topcReserved499 = 1499,
        /// <summary>
        /// Each member has its own initializer, so moving a line within the block changes no value:
        /// this entry is 1500 wherever it sits. A member added without an initializer takes the
        /// previous member's value plus one. One placed directly after this line would therefore be
        /// 1501, sharing that value with topcReserved501.
        /// </summary>
        topcReserved500 = 1500,
        topcReserved501 = 1501,
        topcReserved502 = 1502,
        topcReserved503 = 1503,
        topcReserved504 = 1504,
        topcReserved505 = 1505,
        topcReserved506 = 1506,
        topcReserved507 = 1507,
        topcReserved508 = 1508,
        topcReserved509 = 1509,
        topcReserved510 = 1510,
        topcReserved511 = 1511,
        topcReserved512 = 1512,
        topcReserved513 = 1513,
        topcReserved514 = 1514,
        topcReserved515 = 1515,
        topcReserved516 = 1516,
        topcReserved517 = 1517,
        topcReserved518 = 1518,
        topcReserved519 = 1519,
        topcReserved520 = 1520,
        topcReserved521 = 1521,
        topcReserved522 = 1522,
        topcReserved523 = 1523,
        topcReserved524 = 1524,
        topcReserved525 = 1525,
        topcReserved526 = 1526,
        topcReserved527 = 1527,
        topcReserved528 = 1528,
        topcReserved529 = 1529,
        topcReserved530 = 1530,
        topcReserved531 = 1531,
        topcReserved532 = 1532,
        topcReserved533 = 1533,
        topcReserved534 = 1534,
        topcReserved535 = 1535,
        topcReserved536 = 1536,
        topcReserved537 = 1537,
        topcReserved538 = 1538,
        topcReserved539 = 1539,
        topcReserved540 = 1540,
        topcReserved541 = 1541,
        topcReserved542 = 1542,
        topcReserved543 = 1543,
        topcReserved544 = 1544,
        topcReserved545 = 1545,
        topcReserved546 = 1546,
        topcReserved547 = 1547,
        topcReserved548 = 1548,
        topcReserved549 = 1549,
        /// <summary>
        /// A switch that lists only the named codes sends 1550, and every other reserved value, to
        /// its default branch, or past the switch if there is none. Each reserved number therefore
        /// behaves like an unhandled code until a case names it.
        /// </summary>
        topcReserved550 = 1550,
        topcReserved551 = 1551,
        topcReserved552 = 1552,
        topcReserved553 = 1553,
        topcReserved554 = 1554,
        topcReserved555 = 1555,
        topcReserved556 = 1556,
        topcReserved557 = 1557,
        topcReserved558 = 1558,
        topcReserved559 = 1559,
        topcReserved560 = 1560,
        topcReserved561 = 1561,
        topcReserved562 = 1562,
        topcReserved563 = 1563,
        topcReserved564 = 1564,
        topcReserved565 = 1565,
        topcReserved566 = 1566,
        topcReserved567 = 1567,
        topcReserved568 = 1568,
        topcReserved569 = 1569,
        topcReserved570 = 1570,
        topcReserved571 = 1571,
        topcReserved572 = 1572,
        topcReserved573 = 1573,
        topcReserved574 = 1574,
        topcReserved575 = 1575,
        topcReserved576 = 1576,
        topcReserved577 = 1577,
        topcReserved578 = 1578,
        topcReserved579 = 1579,
        topcReserved580 = 1580,
        topcReserved581 = 1581,
        topcReserved582 = 1582,
        topcReserved583 = 1583,
        topcReserved584 = 1584,
        topcReserved585 = 1585,
        topcReserved586 = 1586,
        topcReserved587 = 1587,
        topcReserved588 = 1588,
        topcReserved589 = 1589,
        topcReserved590 = 1590,
        topcReserved591 = 1591,
        topcReserved592 = 1592,
        topcReserved593 = 1593,
        topcReserved594 = 1594,
        topcReserved595 = 1595,
        topcReserved596 = 1596,
        topcReserved597 = 1597,
        topcReserved598 = 1598,
        topcReserved599 = 1599,
        /// <summary>
        /// Enum.TryParse accepts either a member name or a digit string, so both "topcReserved600"
        /// and "1600" parse to this member. A digit string for an unnamed number such as "2500"
        /// also parses successfully. A successful parse therefore does not prove the value is a
        /// defined code.
        /// </summary>
        topcReserved600 = 1600,
        topcReserved601 = 1601,
        topcReserved602 = 1602,
        topcReserved603 = 1603,
        topcReserved604 = 1604,
        topcReserved605 = 1605,
        topcReserved606 = 1606,
        topcReserved607 = 1607,
        topcReserved608 = 1608,
        topcReserved609 = 1609,
        topcReserved610 = 1610,
        topcReserved611 = 1611,
        topcReserved612 = 1612,
        topcReserved613 = 1613,
        topcReserved614 = 1614,
        topcReserved615 = 1615,
        topcReserved616 = 1616,
        topcReserved617 = 1617,
        topcReserved618 = 1618,
        topcReserved619 = 1619,
        topcReserved620 = 1620,
        topcReserved621 = 1621,
        topcReserved622 = 1622,
        topcReserved623 = 1623,
        topcReserved624 = 1624,
        topcReserved625 = 1625,
        topcReserved626 = 1626,
        topcReserved627 = 1627,
        topcReserved628 = 1628,
        topcReserved629 = 1629,
        topcReserved630 = 1630,
        topcReserved631 = 1631,
        topcReserved632 = 1632,
        topcReserved633 = 1633,
        topcReserved634 = 1634,
        topcReserved635 = 1635,
        topcReserved636 = 1636,
        topcReserved637 = 1637,
        topcReserved638 = 1638,
        topcReserved639 = 1639,
        topcReserved640 = 1640,
        topcReserved641 = 1641,
        topcReserved642 = 1642,
        topcReserved643 = 1643,
        topcReserved644 = 1644,
        topcReserved645 = 1645,
        topcReserved646 = 1646,
        topcReserved647 = 1647,
        topcReserved648 = 1648,
        topcReserved649 = 1649,
        /// <summary>
        /// Adding an int to an enum value gives the enum type, so topcReserved650 + 1 is
        /// topcReserved651. Subtracting two members gives an int: topcReserved650 - topcRqapEarn is
        /// 650, which matches the name's suffix.
        /// </summary>
        topcReserved650 = 1650,
        topcReserved651 = 1651,
        topcReserved652 = 1652,
        topcReserved653 = 1653,
        topcReserved654 = 1654,
        topcReserved655 = 1655,
        topcReserved656 = 1656,
        topcReserved657 = 1657,
        topcReserved658 = 1658,
        topcReserved659 = 1659,
        topcReserved660 = 1660,
        topcReserved661 = 1661,
        topcReserved662 = 1662,
        topcReserved663 = 1663,
        topcReserved664 = 1664,
        topcReserved665 = 1665,
        topcReserved666 = 1666,
        topcReserved667 = 1667,
        topcReserved668 = 1668,
        topcReserved669 = 1669,
        topcReserved670 = 1670,
        topcReserved671 = 1671,
        topcReserved672 = 1672,
        topcReserved673 = 1673,
        topcReserved674 = 1674,
        topcReserved675 = 1675,
        topcReserved676 = 1676,
        topcReserved677 = 1677,
        topcReserved678 = 1678,
        topcReserved679 = 1679,
        topcReserved680 = 1680,
        topcReserved681 = 1681,
        topcReserved682 = 1682,
        topcReserved683 = 1683,
        topcReserved684 = 1684,
        topcReserved685 = 1685,
        topcReserved686 = 1686,
        topcReserved687 = 1687,
        topcReserved688 = 1688,
        topcReserved689 = 1689,
        topcReserved690 = 1690,
        topcReserved691 = 1691,
        topcReserved692 = 1692,
        topcReserved693 = 1693,
        topcReserved694 = 1694,
        topcReserved695 = 1695,
        topcReserved696 = 1696,
        topcReserved697 = 1697,
        topcReserved698 = 1698,
        topcReserved699 = 1699,
        /// <summary>
        /// Comparing with an int literal needs a cast, except for 0:
        /// (int)TypeOfPayCodeEnum.topcReserved700 == 1700 is true. The literal 0 converts to the
        /// enum implicitly and matches no member.
        /// </summary>
        topcReserved700 = 1700,
        topcReserved701 = 1701,
        topcReserved702 = 1702,
        topcReserved703 = 1703,
        topcReserved704 = 1704,
        topcReserved705 = 1705,
        topcReserved706 = 1706,
        topcReserved707 = 1707,
        topcReserved708 = 1708,
        topcReserved709 = 1709,
        topcReserved710 = 1710,
        topcReserved711 = 1711,
        topcReserved712 = 1712,
        topcReserved713 = 1713,
        topcReserved714 = 1714,
        topcReserved715 = 1715,
        topcReserved716 = 1716,
        topcReserved717 = 1717,
        topcReserved718 = 1718,
        topcReserved719 = 1719,
        topcReserved720 = 1720,
        topcReserved721 = 1721,
        topcReserved722 = 1722,
        topcReserved723 = 1723,
        topcReserved724 = 1724,
        topcReserved725 = 1725,
        topcReserved726 = 1726,
        topcReserved727 = 1727,
        topcReserved728 = 1728,
        topcReserved729 = 1729,
        topcReserved730 = 1730,
        topcReserved731 = 1731,
        topcReserved732 = 1732,
        topcReserved733 = 1733,
        topcReserved734 = 1734,
        topcReserved735 = 1735,
        topcReserved736 = 1736,
        topcReserved737 = 1737,
        topcReserved738 = 1738,
        topcReserved739 = 1739,
        topcReserved740 = 1740,
        topcReserved741 = 1741,
        topcReserved742 = 1742,
        topcReserved743 = 1743,
        topcReserved744 = 1744,
        topcReserved745 = 1745,
        topcReserved746 = 1746,
        topcReserved747 = 1747,
        topcReserved748 = 1748,
        topcReserved749 = 1749,
        /// <summary>
        /// A lookup array covering only the reserved block needs 976 slots indexed by value - 1024.
        /// With that layout, 1750 sits at index 726 and 249 entries remain after it, up to 1999.
        /// </summary>
        topcReserved750 = 1750,
        topcReserved751 = 1751,
        topcReserved752 = 1752,
        topcReserved753 = 1753,
        topcReserved754 = 1754,
        topcReserved755 = 1755,
        topcReserved756 = 1756,
        topcReserved757 = 1757,
        topcReserved758 = 1758,
        topcReserved759 = 1759,
        topcReserved760 = 1760,
        topcReserved761 = 1761,
        topcReserved762 = 1762,
        topcReserved763 = 1763,
        topcReserved764 = 1764,
        topcReserved765 = 1765,
        topcReserved766 = 1766,
        topcReserved767 = 1767,
        topcReserved768 = 1768,
        topcReserved769 = 1769,
        topcReserved770 = 1770,
        topcReserved771 = 1771,
        topcReserved772 = 1772,
        topcReserved773 = 1773,
        topcReserved774 = 1774,
        topcReserved775 = 1775,
        topcReserved776 = 1776,
        topcReserved777 = 1777,
        topcReserved778 = 1778,
        topcReserved779 = 1779,
        topcReserved780 = 1780,
        topcReserved781 = 1781,
        topcReserved782 = 1782,
        topcReserved783 = 1783,
        topcReserved784 = 1784,
        topcReserved785 = 1785,
        topcReserved786 = 1786,
        topcReserved787 = 1787,
        topcReserved788 = 1788,
        topcReserved789 = 1789,
        topcReserved790 = 1790,
        topcReserved791 = 1791,
        topcReserved792 = 1792,
        topcReserved793 = 1793,
        topcReserved794 = 1794,
        topcReserved795 = 1795,
        topcReserved796 = 1796,
        topcReserved797 = 1797,
        topcReserved798 = 1798,
        topcReserved799 = 1799,
        /// <summary>
        /// A lookup table spanning the full 1000 to 1999 series has 1000 slots indexed by value -
        /// 1000, and that index equals the numeric suffix. For example, 1800 maps to slot 800 and
        /// topcRqapEarn to slot 0. Codes below 1000 need separate handling because their values
        /// leave gaps.
        /// </summary>
        topcReserved800 = 1800,
        topcReserved801 = 1801,
        topcReserved802 = 1802,
        topcReserved803 = 1803,
        topcReserved804 = 1804,
        topcReserved805 = 1805,
        topcReserved806 = 1806,
        topcReserved807 = 1807,
        topcReserved808 = 1808,
        topcReserved809 = 1809,
        topcReserved810 = 1810,
        topcReserved811 = 1811,
        topcReserved812 = 1812,
        topcReserved813 = 1813,
        topcReserved814 = 1814,
        topcReserved815 = 1815,
        topcReserved816 = 1816,
        topcReserved817 = 1817,
        topcReserved818 = 1818,
        topcReserved819 = 1819,
        topcReserved820 = 1820,
        topcReserved821 = 1821,
        topcReserved822 = 1822,
        topcReserved823 = 1823,
        topcReserved824 = 1824,
        topcReserved825 = 1825,
        topcReserved826 = 1826,
        topcReserved827 = 1827,
        topcReserved828 = 1828,
        topcReserved829 = 1829,
        topcReserved830 = 1830,
        topcReserved831 = 1831,
        topcReserved832 = 1832,
        topcReserved833 = 1833,
        topcReserved834 = 1834,
        topcReserved835 = 1835,
        topcReserved836 = 1836,
        topcReserved837 = 1837,
        topcReserved838 = 1838,
        topcReserved839 = 1839,
        topcReserved840 = 1840,
        topcReserved841 = 1841,
        topcReserved842 = 1842,
        topcReserved843 = 1843,
        topcReserved844 = 1844,
        topcReserved845 = 1845,
        topcReserved846 = 1846,
        topcReserved847 = 1847,
        topcReserved848 = 1848,
        topcReserved849 = 1849,
        /// <summary>
        /// Enum.GetValues sorts by value, so iteration yields this block after topcCSSTExceeding
        /// (1023), in suffix order. Within the block, topcReserved850 comes 1850 - 1024 = 826
        /// entries after topcReserved024.
        /// </summary>
        topcReserved850 = 1850,
        topcReserved851 = 1851,
        topcReserved852 = 1852,
        topcReserved853 = 1853,
        topcReserved854 = 1854,
        topcReserved855 = 1855,
        topcReserved856 = 1856,
        topcReserved857 = 1857,
        topcReserved858 = 1858,
        topcReserved859 = 1859,
        topcReserved860 = 1860,
        topcReserved861 = 1861,
        topcReserved862 = 1862,
        topcReserved863 = 1863,
        topcReserved864 = 1864,
        topcReserved865 = 1865,
        topcReserved866 = 1866,
        topcReserved867 = 1867,
        topcReserved868 = 1868,
        topcReserved869 = 1869,
        topcReserved870 = 1870,
        topcReserved871 = 1871,
        topcReserved872 = 1872,
        topcReserved873 = 1873,
        topcReserved874 = 1874,
        topcReserved875 = 1875,
        topcReserved876 = 1876,
        topcReserved877 = 1877,
        topcReserved878 = 1878,
        topcReserved879 = 1879,
        topcReserved880 = 1880,
        topcReserved881 = 1881,
        topcReserved882 = 1882,
        topcReserved883 = 1883,
        topcReserved884 = 1884,
        topcReserved885 = 1885,
        topcReserved886 = 1886,
        topcReserved887 = 1887,
        topcReserved888 = 1888,
        topcReserved889 = 1889,
        topcReserved890 = 1890,
        topcReserved891 = 1891,
        topcReserved892 = 1892,
        topcReserved893 = 1893,
        topcReserved894 = 1894,
        topcReserved895 = 1895,
        topcReserved896 = 1896,
        topcReserved897 = 1897,
        topcReserved898 = 1898,
        topcReserved899 = 1899,
        /// <summary>
        /// COM clients that read this enum from its type library receive each member as a named
        /// constant with its number. A client built against 1900 keeps sending 1900. Changing a
        /// value here, rather than only its name, would leave such clients using the old number.
        /// </summary>
        topcReserved900 = 1900,
        topcReserved901 = 1901,
        topcReserved902 = 1902,
        topcReserved903 = 1903,
        topcReserved904 = 1904,
        topcReserved905 = 1905,
        topcReserved906 = 1906,
        topcReserved907 = 1907,
        topcReserved908 = 1908,
        topcReserved909 = 1909,
        topcReserved910 = 1910,
        topcReserved911 = 1911,
        topcReserved912 = 1912,
        topcReserved913 = 1913,
        topcReserved914 = 1914,
        topcReserved915 = 1915,
        topcReserved916 = 1916,
        topcReserved917 = 1917,
        topcReserved918 = 1918,
        topcReserved919 = 1919,
        topcReserved920 = 1920,
        topcReserved921 = 1921,
        topcReserved922 = 1922,
        topcReserved923 = 1923,
        topcReserved924 = 1924,
        topcReserved925 = 1925,
        topcReserved926 = 1926,
        topcReserved927 = 1927,
        topcReserved928 = 1928,
        topcReserved929 = 1929,
        topcReserved930 = 1930,
        topcReserved931 = 1931,
        topcReserved932 = 1932,
        topcReserved933 = 1933,
        topcReserved934 = 1934,
        topcReserved935 = 1935,
        topcReserved936 = 1936,
        topcReserved937 = 1937,
        topcReserved938 = 1938,
        topcReserved939 = 1939,
        topcReserved940 = 1940,
        topcReserved941 = 1941,
        topcReserved942 = 1942,
        topcReserved943 = 1943,
        topcReserved944 = 1944,
        topcReserved945 = 1945,
        topcReserved946 = 1946,
        topcReserved947 = 1947,
        topcReserved948 = 1948,
        topcReserved949 = 1949,
        /// <summary>
        /// Reserved members are ordinary enum constants, so they can be used in case labels,
        /// attributes and default parameter values like any named code. For example, case
        /// TypeOfPayCodeEnum.topcReserved950 matches exactly 1950.
        /// </summary>
        topcReserved950 = 1950,
        topcReserved951 = 1951,
        topcReserved952 = 1952,
        topcReserved953 = 1953,
        topcReserved954 = 1954,
        topcReserved955 = 1955,
        topcReserved956 = 1956,
        topcReserved957 = 1957,
        topcReserved958 = 1958,
        topcReserved959 = 1959,
        topcReserved960 = 1960,
        topcReserved961 = 1961,
        topcReserved962 = 1962,
        topcReserved963 = 1963,
        topcReserved964 = 1964,
        topcReserved965 = 1965,
        topcReserved966 = 1966,
        topcReserved967 = 1967,
        topcReserved968 = 1968,
        topcReserved969 = 1969,
        topcReserved970 = 1970,
        topcReserved971 = 1971,
        topcReserved972 = 1972,
        topcReserved973 = 1973,
        topcReserved974 = 1974,
        topcReserved975 = 1975,
        topcReserved976 = 1976,
        topcReserved977 = 1977,
        topcReserved978 = 1978,
        topcReserved979 = 1979,
        topcReserved980 = 1980,
        topcReserved981 = 1981,
        topcReserved982 = 1982,
        topcReserved983 = 1983,
        topcReserved984 = 1984,
        topcReserved985 = 1985,
        topcReserved986 = 1986,
        topcReserved987 = 1987,
        topcReserved988 = 1988,
        topcReserved989 = 1989,
        topcReserved990 = 1990,
        topcReserved991 = 1991,
        topcReserved992 = 1992,
        topcReserved993 = 1993,
        topcReserved994 = 1994,
        topcReserved995 = 1995,
        topcReserved996 = 1996,
        topcReserved997 = 1997,
        topcReserved998 = 1998,
        /// <summary>
        /// topcReserved999 = 1999 is the largest value in the enum, and 2000 and above have no
        /// name. A loop from (int)topcRqapEarn to (int)topcReserved999 inclusive visits 1000
        /// values, and every one of them is named.
        /// </summary>
        topcReserved999 = 1999,
    }
}
