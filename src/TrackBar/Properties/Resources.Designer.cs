namespace Trackbar.Properties
{
	internal class Resources
	{
		static global::System.Resources.ResourceManager resourceMan;

		internal static global::System.Resources.ResourceManager ResourceManager
		{
			get
			{
				if (resourceMan == null)
					resourceMan = new global::System.Resources.ResourceManager("Trackbar.Properties.Resources", typeof(Resources).Assembly);
				return resourceMan;
			}
		}

		internal static global::System.Drawing.Bitmap BTN_Thumb_Donut
		{
			get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("BTN_Thumb_Donut"); }
		}
	}
}
