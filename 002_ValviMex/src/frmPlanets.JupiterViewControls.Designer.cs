using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace ValviMex;

public partial class frmPlanets : Form
{
	private Button _btnJupiterMinus1Hr;

	private GroupBox _gbJUpiterView;

	private RadioButton _rgJupiterMirrorView;

	private RadioButton _rgJupiterInvertedView;

	private RadioButton _rgJupiterTerrestrialView;

	private Label _lblMonthlyMoonTitle;

	private TextBox _TextBox1;

	private TextBox _txtMonthlyMoonRiseSet;

	private TextBox _txtMonthlyMoonRiseSetAz;

	private Label _Label8;

	private Label _Label2;

	private Label _Label15;

	private Label _Label14;

	private ToolTip _ToolTip1;

	internal virtual Button btnJupiterMinus1Hr
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _btnJupiterMinus1Hr;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			if (_btnJupiterMinus1Hr != null)
			{
				_btnJupiterMinus1Hr.Click -= btnJupiterMinus1Hr_Click;
			}
			_btnJupiterMinus1Hr = value;
			if (_btnJupiterMinus1Hr != null)
			{
				_btnJupiterMinus1Hr.Click += btnJupiterMinus1Hr_Click;
			}
		}
	}

	internal virtual GroupBox gbJUpiterView
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _gbJUpiterView;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_gbJUpiterView = value;
		}
	}

	internal virtual RadioButton rgJupiterMirrorView
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _rgJupiterMirrorView;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			if (_rgJupiterMirrorView != null)
			{
				_rgJupiterMirrorView.Click -= View_Click;
			}
			_rgJupiterMirrorView = value;
			if (_rgJupiterMirrorView != null)
			{
				_rgJupiterMirrorView.Click += View_Click;
			}
		}
	}

	internal virtual RadioButton rgJupiterInvertedView
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _rgJupiterInvertedView;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			if (_rgJupiterInvertedView != null)
			{
				_rgJupiterInvertedView.Click -= View_Click;
			}
			_rgJupiterInvertedView = value;
			if (_rgJupiterInvertedView != null)
			{
				_rgJupiterInvertedView.Click += View_Click;
			}
		}
	}

	internal virtual RadioButton rgJupiterTerrestrialView
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _rgJupiterTerrestrialView;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			if (_rgJupiterTerrestrialView != null)
			{
				_rgJupiterTerrestrialView.Click -= View_Click;
			}
			_rgJupiterTerrestrialView = value;
			if (_rgJupiterTerrestrialView != null)
			{
				_rgJupiterTerrestrialView.Click += View_Click;
			}
		}
	}

	internal virtual Label lblMonthlyMoonTitle
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _lblMonthlyMoonTitle;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_lblMonthlyMoonTitle = value;
		}
	}

	internal virtual TextBox TextBox1
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _TextBox1;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_TextBox1 = value;
		}
	}

	internal virtual TextBox txtMonthlyMoonRiseSet
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _txtMonthlyMoonRiseSet;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_txtMonthlyMoonRiseSet = value;
		}
	}

	internal virtual TextBox txtMonthlyMoonRiseSetAz
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _txtMonthlyMoonRiseSetAz;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_txtMonthlyMoonRiseSetAz = value;
		}
	}

	internal virtual Label Label8
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Label8;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Label8 = value;
		}
	}

	internal virtual Label Label2
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Label2;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Label2 = value;
		}
	}

	internal virtual Label Label15
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Label15;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Label15 = value;
		}
	}

	internal virtual Label Label14
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Label14;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Label14 = value;
		}
	}

	internal virtual ToolTip ToolTip1
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _ToolTip1;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_ToolTip1 = value;
		}
	}
}
