namespace ZenvaVex.CustomControl.My {
	using Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;
	
	[global::Microsoft.VisualBasic.HideModuleNameAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
    [global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
	internal sealed partial class MyProject {
			
		private static readonly global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::ZenvaVex.CustomControl.My.MyComputer> m_ComputerObjectProvider = new global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::ZenvaVex.CustomControl.My.MyComputer>();
		
		private static readonly global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::ZenvaVex.CustomControl.My.MyApplication> m_AppObjectProvider = new global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::ZenvaVex.CustomControl.My.MyApplication>();
		
		private static readonly global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User> m_UserObjectProvider = new global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User>();
		
		[global::System.ComponentModel.Design.HelpKeywordAttribute("My.Computer")]
		internal static global::ZenvaVex.CustomControl.My.MyComputer Computer {
			[global::System.Diagnostics.DebuggerHidden()]
			get {
				return m_ComputerObjectProvider.GetInstance;
			}
		}
		
		[global::System.ComponentModel.Design.HelpKeywordAttribute("My.Application")]
		internal static global::ZenvaVex.CustomControl.My.MyApplication Application {
			[global::System.Diagnostics.DebuggerHidden()]
			get {
				return m_AppObjectProvider.GetInstance;
			}
		}
		
		[global::System.ComponentModel.Design.HelpKeywordAttribute("My.User")]
		internal static global::Microsoft.VisualBasic.ApplicationServices.User User {
			[global::System.Diagnostics.DebuggerHidden()]
			get {
				return m_UserObjectProvider.GetInstance;
			}
		}
		
		private static MyProject.ThreadSafeObjectProvider<global::ZenvaVex.CustomControl.My.MyProject.MyForms> m_MyFormsObjectProvider = new global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::ZenvaVex.CustomControl.My.MyProject.MyForms>();
		
		[global::System.ComponentModel.Design.HelpKeywordAttribute("My.Forms")]
		internal static global::ZenvaVex.CustomControl.My.MyProject.MyForms Forms {
			[global::System.Diagnostics.DebuggerHidden()]
			get {
				return m_MyFormsObjectProvider.GetInstance;
			}
		}
		
		private static readonly global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::ZenvaVex.CustomControl.My.MyProject.MyWebServices> m_MyWebServicesObjectProvider = new global::ZenvaVex.CustomControl.My.MyProject.ThreadSafeObjectProvider<global::ZenvaVex.CustomControl.My.MyProject.MyWebServices>();
		
		[global::System.ComponentModel.Design.HelpKeywordAttribute("My.WebServices")]
		internal static global::ZenvaVex.CustomControl.My.MyProject.MyWebServices WebServices {
			[global::System.Diagnostics.DebuggerHidden()]
			get {
				return m_MyWebServicesObjectProvider.GetInstance;
			}
		}

		[global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
		[global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
		internal sealed class ThreadSafeObjectProvider<T> where T : new()
		{
			private readonly global::Microsoft.VisualBasic.MyServices.Internal.ContextValue<T> m_Context;


			[global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
			[global::System.Diagnostics.DebuggerHidden()]
			public ThreadSafeObjectProvider()
			{
				m_Context = new global::Microsoft.VisualBasic.MyServices.Internal.ContextValue<T>();
			}


			internal T GetInstance
			{
				[global::System.Diagnostics.DebuggerHidden()]
				get
				{
					var value = m_Context.Value;
					if (value == null)
					{
						value = new T();
						m_Context.Value = value;
					}

					return value;
				}
			}
		}
	}
}
