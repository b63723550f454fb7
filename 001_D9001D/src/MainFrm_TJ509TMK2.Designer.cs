using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.PowerPacks;

namespace D9001D
{
	public partial class MainFrm_TJ509TMK2 : Form
	{
		private void ClrMainFrmBtn()
		{
			Btn_RdFrmDev.Enabled = false;
			Btn_Scd_Evnt_Read.Enabled = false;
			Btn_WrToDev.Enabled = false;
			BtMdTlStrpMnItm.Enabled = false;
			SetClrCntrsRstBtn(false);
			GrpBx_Gnrl_KeyBrd.Enabled = false;
			MBVariable.SimButEnb = false;
			TlStrpLbl2_ConSts.BackgroundImage = (Image)MBVariable.PrgStsLedImg[0];
			TlStrpLbl4_ConSts.BackgroundImage = (Image)MBVariable.PrgStsLedImg[0];
			TlStrpLbl6_ConSts.BackgroundImage = (Image)MBVariable.PrgStsLedImg[0];
		}

		public void Form_StopPollTimer()
		{
			if (PollingTimer.Enabled)
			{
				PollingTimer.Stop();
				PollingTimer.Enabled = false;
			}
		}
	}
}
