using System;
using System.Collections;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using kiru.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace WindowCloser
{
	[DesignerGenerated()]
	public class MainForm : System.Windows.Forms.Form
	{
		//Form overrides dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		public string[] SearchProcessListName;
		public string[] SearchTaskListName;
		public ArrayList WindowListName;
		public ArrayList WindowListhWnd;

		private delegate int EnumerateWindowsCallback(IntPtr hWnd, int lParam);

		[DllImport("user32", EntryPoint = "EnumWindows")]
		private static extern int EnumWindows(MainForm.EnumerateWindowsCallback lpEnumFunc, int lParam);

		[DllImport("user32", EntryPoint = "GetWindowText", CharSet = System.Runtime.InteropServices.CharSet.Auto)]
		private static extern int GetWindowText(IntPtr hWnd, StringBuilder lpString, int nMaxCount);

		[DllImport("user32", EntryPoint = "IsWindowVisible")]
		private static extern int IsWindowVisible(IntPtr hWnd);

		[DllImport("user32", EntryPoint = "FindWindowA", CharSet = System.Runtime.InteropServices.CharSet.Ansi, SetLastError = true, ExactSpelling = true)]
		private static extern IntPtr FindWindow(string lpClassName, string lpWindowName);

		[DllImport("user32", EntryPoint = "PostMessageA", CharSet = System.Runtime.InteropServices.CharSet.Ansi, SetLastError = true, ExactSpelling = true)]
		private static extern IntPtr PostMessage(IntPtr hWnd, IntPtr wMsg, IntPtr wParam, IntPtr lParam);

		public MainForm()
		{
			Load += new System.EventHandler(WinClosure_Load);
			WindowListName = new ArrayList();
			WindowListhWnd = new ArrayList();
			//This call is required by the Windows Form Designer.
			InitializeComponent();
		}
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainForm));
			SuspendLayout();
			AutoScaleDimensions = new SizeF(6f, 12f);
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			ClientSize = new System.Drawing.Size(68, 2);
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			Name = "kiru";
			Text = "kiru";
			ResumeLayout(false);
		}

		public static int EnumerateWindows(IntPtr hWnd, int lParam)
		{
			StringBuilder Buffer = new StringBuilder(4096);

			if (GetWindowText(hWnd, Buffer, 4096) != 0)
			{
				kiru.My.MyProject.Forms.MainForm.WindowListName.Add((object)Buffer.ToString());
				kiru.My.MyProject.Forms.MainForm.WindowListhWnd.Add((object)hWnd);
			}
			return -1;
		}
		private void CloseWindow(object strWinName)
		{
			IntPtr hWndChild;
			string strClassName = null;
			string strWindowName = Conversions.ToString(strWinName);

			hWndChild = FindWindow(strClassName, strWindowName);
			if (hWndChild == (IntPtr)0)
				return;

			PostMessage(hWndChild, (IntPtr)0x10, (IntPtr)0, (IntPtr)0);
			CloseWindow(RuntimeHelpers.GetObjectValue(strWinName));
		}

		private void WinClosure_Load(object sender, EventArgs e)
		{
			Settings objSettings = new Settings();
			Settings objTemp = objSettings.SettingRead();
			SearchProcessListName = objTemp.TitleNameList;
			SearchTaskListName = objTemp.ProcessNameList;

			EnumWindows(EnumerateWindows, 0);

			if (objTemp.ListVersion == 1)
			{
				var _with1 = SearchProcessListName;

				for (int i = 0; i < _with1.Length; i++)
				{
					string str = _with1[i];
					CloseWindow(str);
				}
			}
			else
			{
				int i;
				for (i = 0; i <= WindowListName.Count - 1; i++)
				{
					if (FindProcessNames(Conversions.ToString(WindowListName[i])))
						PostMessage(WindowListhWnd[i] == null ? IntPtr.Zero : (IntPtr)WindowListhWnd[i], (IntPtr)0x10, (IntPtr)0, (IntPtr)0);
				}

				Process[] objProcesses = Process.GetProcesses();
				foreach (Process objProcess in objProcesses)
				{
					try
					{
						if (FindTaskNames(objProcess.ProcessName))
							TaskKill(objProcess.Id);
					}
					catch (Exception ex)
					{
						ProjectData.SetProjectError(ex);
						ProjectData.ClearProjectError();
					}
				}
			}

			Application.Exit();
		}

		private bool FindProcessNames(string strProcessName)
		{
			bool functionReturnValue;
			functionReturnValue = false;

			foreach (string strSearch in SearchProcessListName)
			{
				try
				{
					if (Regex.IsMatch(strProcessName, strSearch))
					{
						functionReturnValue = true;
						break;
					}
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
			}

			return functionReturnValue;
		}

		private bool FindTaskNames(string strTaskName)
		{
			bool functionReturnValue;
			functionReturnValue = false;

			foreach (string strSearch in SearchTaskListName)
			{
				try
				{
					if (Regex.IsMatch(strTaskName, strSearch))
					{
						functionReturnValue = true;
						break;
					}
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
			}

			return functionReturnValue;
		}

		private void TaskKill(int intProcessID)
		{
			Process p = Process.GetProcessById(intProcessID);
			p.Kill();
		}
	}
}
