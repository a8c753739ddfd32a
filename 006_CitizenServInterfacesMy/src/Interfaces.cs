using System.CodeDom.Compiler;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Diagnostics;
using System.Globalization;
using System.Resources;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.Devices;

namespace CitizenServ.Interfaces.My
{
	[EditorBrowsable(EditorBrowsableState.Never)]
	[GeneratedCode("MyTemplate", "8.0.0.0")]
	internal class MyApplication : ApplicationBase
	{
		[DebuggerNonUserCode]
		public MyApplication()
		{
		}
	}
}
namespace CitizenServ.Interfaces.My
{
	[EditorBrowsable(EditorBrowsableState.Never)]
	[GeneratedCode("MyTemplate", "8.0.0.0")]
	internal class MyComputer : Computer
	{
		[EditorBrowsable(EditorBrowsableState.Never)]
		[DebuggerHidden]
		public MyComputer()
		{
		}
	}
}
namespace CitizenServ.Interfaces.My.Resources
{
	[DebuggerNonUserCode]
	[GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")]
	[HideModuleName]
	[StandardModule]
	internal sealed class Resources
	{
		private static ResourceManager resourceMan;

		private static CultureInfo resourceCulture;

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal static ResourceManager ResourceManager
		{
			get
			{
				if (object.ReferenceEquals(resourceMan, null))
				{
					ResourceManager resourceManager = (resourceMan = new global::System.Resources.ResourceManager("CitizenServ.Interfaces.Resources", typeof(global::CitizenServ.Interfaces.My.Resources.Resources).Assembly));
				}
				return resourceMan;
			}
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal static CultureInfo Culture
		{
			get
			{
				return resourceCulture;
			}
			set
			{
				resourceCulture = value;
			}
		}
	}
}
namespace CitizenServ.Interfaces.My
{
	[GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0")]
	internal sealed class MySettings : System.Configuration.ApplicationSettingsBase
	{
		internal static MySettings Default { get; } = (MySettings)Synchronized(new MySettings());
	}
	[DebuggerNonUserCode]
	[HideModuleName]
	[StandardModule]
	internal sealed class MySettingsProperty
	{
		[HelpKeyword("My.Settings")]
		internal static global::CitizenServ.Interfaces.My.MySettings Settings
		{
			get
			{
				return global::CitizenServ.Interfaces.My.MySettings.Default;
			}
		}
	}
}
namespace CitizenServ.Interfaces
{
    public interface IAction
    {
        bool ActionID_IsNull { get; }
        object ActionID { get; set; }
        bool ActionDescr_IsNull { get; }
        object ActionDescr { get; set; }
        bool AppID_IsNull { get; }
        object AppID { get; set; }
        bool ActionDateIn_IsNull { get; }
        object ActionDateIn { get; set; }
        bool AppText_IsNull { get; }
        object AppText { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IAddrRoad
    {
        bool street_IsNull { get; }
        object street { get; set; }
        bool no_IsNull { get; }
        object no { get; set; }
        bool zip_IsNull { get; }
        object zip { get; set; }
        bool area_IsNull { get; }
        object area { get; set; }
        bool nomos_IsNull { get; }
        object nomos { get; set; }
        bool perif_IsNull { get; }
        object perif { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IAitisi
    {
        object AitisiID { get; set; }
        object AParalaviID { get; set; }
        object AEidosID { get; set; }
        object AStatusID { get; set; }
        object WRespID { get; set; }
        object WUserID { get; set; }
        object AText { get; set; }
        object ADateIn { get; set; }
        object ADateReceived { get; set; }
        object AProjectEndDate { get; set; }
        object AActualEndDate { get; set; }
        object AProtok { get; set; }
        object AComment { get; set; }
        object ACommentInt { get; set; }
        object ReceiveSource_ID { get; set; }
        object AStartDate { get; set; }
        object F_ID { get; set; }
        object SF_ID { get; set; }
        object AA_Arxeiou { get; set; }
        object WDeptID { get; set; }
        object AParalaviDescr { get; set; }
        object AParalaviCost { get; set; }
        object AEidosDescr { get; set; }
        object ACatID { get; set; }
        object ACatDescr { get; set; }
        object WStatusName { get; set; }
        object WRespName { get; set; }
        object WRespTel { get; set; }
        object WRespEmail { get; set; }
        object WDeptName { get; set; }
        object U_FirstName { get; set; }
        object U_LastName { get; set; }
        object U_isCitizen { get; set; }
        object U_bWRequest { get; set; }
        object U_EMail { get; set; }
        object U_DateIn { get; set; }
        object RS_Descr { get; set; }
        object F_Descr { get; set; }
        object SF_Descr { get; set; }
        object Aitisi_WDeptName { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IAitisi_Categ
    {
        object ACatID { get; set; }
        object ACatDescr { get; set; }
        object WDeptID { get; set; }
        object ADaysToComplete { get; set; }
        object WDeptName { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IAitisi_Eidos
    {
        object AEidosID { get; set; }
        object AEidosDescr { get; set; }
        object ACatID { get; set; }
        object ACatDescr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IAitisi_Paralavi
    {
        object AParalaviID { get; set; }
        object AParalaviDescr { get; set; }
        object AParalaviCost { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface ITorlafen_Argies
    {
        string Item(int i);
        string Value(int i);
        object Arg_Date { get; set; }
        object Arg_Descr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface ITorlafen_Signatures
    {
        object S_ID { get; set; }
        object S_Title { get; set; }
        object S_Text { get; set; }
        object S_Def { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IAppUser
    {
        string Item(int i);
        string Value(int i);
        bool UserID_IsNull { get; }
        object UserID { get; set; }
        bool UserPass_IsNull { get; }
        object UserPass { get; set; }
        bool UserName_IsNull { get; }
        object UserName { get; set; }
        bool UserFullName_IsNull { get; }
        object UserFullName { get; set; }
        bool UserPassNT_IsNull { get; }
        object UserPassNT { get; set; }
        bool UserNameNT_IsNull { get; }
        object UserNameNT { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IApplication
    {
        string Item(int i);
        string Value(int i);
        bool AppID_IsNull { get; }
        object AppID { get; set; }
        bool AppName_IsNull { get; }
        object AppName { get; set; }
        bool AppText_IsNull { get; }
        object AppText { get; set; }
        bool AppVer_IsNull { get; }
        object AppVer { get; set; }
        bool AppDate_IsNull { get; }
        object AppDate { get; set; }
        bool IsActive_IsNull { get; }
        object IsActive { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IDD
    {
        bool DDID_IsNull { get; }
        object DDID { get; set; }
        bool OtaID_IsNull { get; }
        object OtaID { get; set; }
        bool DDDescr_IsNull { get; }
        object DDDescr { get; set; }
        bool DDXaraktir_IsNull { get; }
        object DDXaraktir { get; set; }
        bool DDPopul_IsNull { get; }
        object DDPopul { get; set; }
        bool DDIsEdra_IsNull { get; }
        object DDIsEdra { get; set; }
        bool DDIsDimos_IsNull { get; }
        object DDIsDimos { get; set; }
        bool OtaDescr_IsNull { get; }
        object OtaDescr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IDefaultValue
    {
        bool DefValID_IsNull { get; }
        object DefValID { get; set; }
        bool AppID_IsNull { get; }
        object AppID { get; set; }
        bool DefValueName_IsNull { get; }
        object DefValueName { get; set; }
        bool DefValue_IsNull { get; }
        object DefValue { get; set; }
        bool AppName_IsNull { get; }
        object AppName { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IFolder
    {
        string Item(int i);
        string Value(int i);
        object F_ID { get; set; }
        object F_Descr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface INomarxia
    {
        string Item(int i);
        string Value(int i);
        bool NomarxID_IsNull { get; }
        object NomarxID { get; set; }
        bool NomarxDescr_IsNull { get; }
        object NomarxDescr { get; set; }
        bool NomosID_IsNull { get; }
        object NomosID { get; set; }
        bool NomosDescr_IsNull { get; }
        object NomosDescr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface INomos
    {
        string Item(int i);
        string Value(int i);
        bool NomosID_IsNull { get; }
        object NomosID { get; set; }
        bool NomosDescr_IsNull { get; }
        object NomosDescr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IOTA_Params
    {
        bool Ota_IsDImos_IsNull { get; }
        object Ota_IsDimos { get; set; }
        bool Ota_Text_IsNull { get; }
        object Ota_Text { get; set; }
        bool Ota_Name_IsNull { get; }
        object Ota_Name { get; set; }
        bool Ota_Name_Gen_IsNull { get; }
        object Ota_Name_Gen { get; set; }
        bool Ota_Nomarxia_IsNull { get; }
        object Ota_Nomarxia { get; set; }
        bool Ota_Perifereia_IsNull { get; }
        object Ota_Perifereia { get; set; }
        bool Ota_DD_ID_IsNull { get; }
        object Ota_DD_ID { get; set; }
        bool Ota_ID_IsNull { get; }
        object Ota_ID { get; set; }
        bool TorlafenKeys_IsNull { get; }
        object TorlafenKeys { get; set; }
        bool OtaDescr_IsNull { get; }
        object OtaDescr { get; set; }
        bool OtaDDDescr_IsNull { get; }
        object OtaDDDescr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IOta
    {
        bool OtaID_IsNull { get; }
        object OtaID { get; set; }
        bool IsDimos_IsNull { get; }
        object IsDimos { get; set; }
        bool OtaDescr_IsNull { get; }
        object OtaDescr { get; set; }
        bool NomosID_IsNull { get; }
        object NomosID { get; set; }
        bool NomarxID_IsNull { get; }
        object NomarxID { get; set; }
        bool OtaPopul_IsNull { get; }
        object OtaPopul { get; set; }
        bool IsSpecialLix_IsNull { get; }
        object IsSpecialLix { get; set; }
        bool Kod_Eklog_IsNull { get; }
        object Kod_Eklog { get; set; }
        bool NomosDescr_IsNull { get; }
        object NomosDescr { get; set; }
        bool NomarxDescr_IsNull { get; }
        object NomarxDescr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IPortalMembers
    {
        object EDUserID { get; set; }
        object U_Name { get; set; }
        object U_Pass { get; set; }
        object U_EMail { get; set; }
        object U_FirstName { get; set; }
        object U_LastName { get; set; }
        object U_bWRequest { get; set; }
        object U_FatherName { get; set; }
        object U_CardNum { get; set; }
        object U_DateIn { get; set; }
        object U_bReceiveMail { get; set; }
        object U_bReceiveEMail { get; set; }
        object U_IsCitizen { get; set; }
        object U_IsCompany { get; set; }
        object U_Eponymia { get; set; }
        object AFM { get; set; }
        object OikOfeilID { get; set; }
        object OikPromithID { get; set; }
        object Oik_PlateNo { get; set; }
        object Dim_AA { get; set; }
        object Dim_Merida { get; set; }
        object WU_Tel { get; set; }
        object WU_Mobile { get; set; }
        object WU_Fax { get; set; }
        object WU_AT { get; set; }
        object AU_Address { get; set; }
        object AU_TK { get; set; }
        object AU_Area { get; set; }
        object AU_City { get; set; }
        object AU_Nomos { get; set; }
        object AU_Country { get; set; }
        object Enabled { get; set; }
        object AU_Addr_No { get; set; }
        object Nomos_Name { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IReport
    {
        bool ReportID_IsNull { get; }
        object ReportID { get; set; }
        bool ReportTitle_IsNull { get; }
        object ReportTitle { get; set; }
        bool SQLQuery_IsNull { get; }
        object SQLQuery { get; set; }
        bool ReportType_IsNull { get; }
        object ReportType { get; set; }
        bool Sequence_IsNull { get; }
        object Sequence { get; set; }
        bool ReportFileName_IsNull { get; }
        object ReportFileName { get; set; }
        bool ReportCategory_IsNull { get; }
        object ReportCategory { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IReportParameter
    {
        string Item(int i);
        string Value(int i);
        bool ParameterID_IsNull { get; }
        object ParameterID { get; set; }
        bool ReportID_IsNull { get; }
        object ReportID { get; set; }
        bool Caption_IsNull { get; }
        object Caption { get; set; }
        bool Name_IsNull { get; }
        object Name { get; set; }
        bool ParameterType_IsNull { get; }
        object ParameterType { get; set; }
        bool SQLQuery_IsNull { get; }
        object SQLQuery { get; set; }
        bool Sequence_IsNull { get; }
        object Sequence { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IRole
    {
        string Item(int i);
        string Value(int i);
        bool RoleID_IsNull { get; }
        object RoleID { get; set; }
        bool RoleDescr_IsNull { get; }
        object RoleDescr { get; set; }
        bool AppID_IsNull { get; }
        object AppID { get; set; }
        bool AppText_IsNull { get; }
        object AppText { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface ISubFolder
    {
        string Item(int i);
        string Value(int i);
        object SF_ID { get; set; }
        object SF_Descr { get; set; }
        object F_ID { get; set; }
        object F_Descr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface ITable_TwoFields
    {
        object T_ID { get; set; }
        object T_Descr { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IUserRight
    {
        string Item(int i);
        string Value(int i);
        bool RoleID_IsNull { get; }
        object RoleID { get; set; }
        bool ActionID_IsNull { get; }
        object ActionID { get; set; }
        bool ActionDescr_IsNull { get; }
        object ActionDescr { get; set; }
        bool RoleDescr_IsNull { get; }
        object RoleDescr { get; set; }
        bool ActionAppID_IsNull { get; }
        object ActionAppID { get; set; }
        bool RoleAppID_IsNull { get; }
        object RoleAppID { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IUserRole
    {
        string Item(int i);
        string Value(int i);
        bool UserID_IsNull { get; }
        object UserID { get; set; }
        bool RoleID_IsNull { get; }
        object RoleID { get; set; }
        bool RoleDescr_IsNull { get; }
        object RoleDescr { get; set; }
        bool AppText_IsNull { get; }
        object AppText { get; set; }
        bool AppID_IsNull { get; }
        object AppID { get; set; }
        bool UserFullName_IsNull { get; }
        object UserFullName { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IWDept
    {
        object WDeptID { get; set; }
        object WDeptName { get; set; }
        object WDeptDescr { get; set; }
        object WRespID { get; set; }
        object WDeptTel { get; set; }
        object WRespName { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IWResponsible
    {
        object WRespID { get; set; }
        object WRespName { get; set; }
        object WRespText { get; set; }
        object WRespTel { get; set; }
        object WDeptID { get; set; }
        object WRespEmail { get; set; }
        object WDeptName { get; set; }
        object WRespName_Dept { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IWorkRequest
    {
        object WorkID { get; set; }
        object WSourceID { get; set; }
        object WTypeID { get; set; }
        object WStatusID { get; set; }
        object WRespID { get; set; }
        object WUserID { get; set; }
        object WTitle { get; set; }
        object WText { get; set; }
        object WDateIn { get; set; }
        object WDateReceived { get; set; }
        object WStartDate { get; set; }
        object WProjectEndDate { get; set; }
        object WActualEndDate { get; set; }
        object WProtok { get; set; }
        object WAddress { get; set; }
        object WArea { get; set; }
        object WAddr_No { get; set; }
        object WAddr_City { get; set; }
        object WAddr_TK { get; set; }
        object WAddr_Nomos { get; set; }
        object WAddr_Country { get; set; }
        object WComment { get; set; }
        object WCommentInt { get; set; }
        object WLongtitude { get; set; }
        object WLatitude { get; set; }
        object ReceiveSource_ID { get; set; }
        object F_ID { get; set; }
        object SF_ID { get; set; }
        object AA_Arxeiou { get; set; }
        object WDeptID { get; set; }
        object WSourceName { get; set; }
        object WTypeName { get; set; }
        object WStatusName { get; set; }
        object WRespName { get; set; }
        object WRespTel { get; set; }
        object WRespEmail { get; set; }
        object WDeptName { get; set; }
        object U_DateIn { get; set; }
        object U_FirstName { get; set; }
        object U_LastName { get; set; }
        object U_isCitizen { get; set; }
        object U_bWRequest { get; set; }
        object U_EMail { get; set; }
        object RS_Descr { get; set; }
        object F_Descr { get; set; }
        object SF_Descr { get; set; }
        object WorkRequest_DeptName { get; set; }
    }
}
namespace CitizenServ.Interfaces
{
    public interface IWorkType
    {
        object WTypeID { get; set; }
        object WTypeName { get; set; }
        object WDeptID { get; set; }
        object WDaysToComplete { get; set; }
        object WDeptName { get; set; }
    }
}
