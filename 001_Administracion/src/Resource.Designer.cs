namespace Administracion
{
	public class Resource : _Microsoft.Android.Resource.Designer.ResourceConstant
	{
	}
}
