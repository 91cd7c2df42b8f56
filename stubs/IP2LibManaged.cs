// Stand-in for the licence library that MainForm_Load asks. Like a licence server that refuses,
// it never grants a licence: no key, setting, file or date makes it return the accepted code.
public static class IP2LibManaged
{
	public static int CallInstantPLUS(int mode, string licenseKey, string licenseFile)
	{
		return 0;
	}
}
