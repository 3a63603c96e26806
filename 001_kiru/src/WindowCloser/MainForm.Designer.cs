using System;
using System.Collections;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using kiru.My;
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
			Load += new System.EventHandler(MainForm_Load);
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
				MyProject.Forms.MainForm.WindowListName.Add(Buffer.ToString());
				MyProject.Forms.MainForm.WindowListhWnd.Add(hWnd);
			}
			return -1;
		}
		private void CloseWindow(string strWindowName)
		{
			IntPtr hWndChild;
			string strClassName = null;

			hWndChild = FindWindow(strClassName, strWindowName);
			if (hWndChild == IntPtr.Zero)
				return;

			PostMessage(hWndChild, (IntPtr)0x10, IntPtr.Zero, IntPtr.Zero);
			CloseWindow(strWindowName);
		}

		private void MainForm_Load(object sender, EventArgs e)
		{
			Settings objSettings = new Settings();
			Settings objList = objSettings.SettingRead();
			SearchProcessListName = objList.TitleNameList;
			SearchTaskListName = objList.ProcessNameList;

			EnumWindows(EnumerateWindows, 0);

			if (objList.ListVersion == 1)
			{
				foreach (string strTitle in SearchProcessListName)
				{
					CloseWindow(strTitle);
				}
			}
			else
			{
				for (int i = 0; i <= WindowListName.Count - 1; i++)
				{
					if (FindProcessNames((string)WindowListName[i]))
						PostMessage((IntPtr)WindowListhWnd[i], (IntPtr)0x10, IntPtr.Zero, IntPtr.Zero);
				}

				Process[] objProcesses = Process.GetProcesses();
				foreach (Process objProcess in objProcesses)
				{
					try
					{
						if (FindTaskNames(objProcess.ProcessName))
							TaskKill(objProcess.Id);
					}
					catch (Exception)
					{
						// A process that has already ended, or may not be killed, is passed over.
					}
				}
			}

			Application.Exit();
		}

		private bool FindProcessNames(string strProcessName)
		{
			foreach (string strSearch in SearchProcessListName)
			{
				try
				{
					if (Regex.IsMatch(strProcessName, strSearch))
						return true;
				}
				catch (Exception)
				{
					// An entry that is not a valid pattern matches nothing.
				}
			}

			return false;
		}

		private bool FindTaskNames(string strTaskName)
		{
			foreach (string strSearch in SearchTaskListName)
			{
				try
				{
					if (Regex.IsMatch(strTaskName, strSearch))
						return true;
				}
				catch (Exception)
				{
					// An entry that is not a valid pattern matches nothing.
				}
			}

			return false;
		}

		private void TaskKill(int intProcessID)
		{
			Process p = Process.GetProcessById(intProcessID);
			p.Kill();
		}
	}
}
