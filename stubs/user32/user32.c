/* Stand-in for Windows' user32.dll under Mono on Linux: PostMessage only.
 * It hands the message to Mono's own Windows Forms queue for that window, the internal
 * System.Windows.Forms.XplatUI.PostMessage, through the embedding functions that the mono
 * executable exports. Built as libuser32.so beside the assemblies by user32.targets. */
typedef struct _MonoObject MonoObject;
extern void *mono_image_loaded(const char *name);
extern void *mono_class_from_name(void *image, const char *name_space, const char *name);
extern void *mono_class_get_method_from_name(void *klass, const char *name, int param_count);
extern MonoObject *mono_runtime_invoke(void *method, void *obj, void **params, MonoObject **exc);
extern void *mono_object_unbox(MonoObject *obj);

int PostMessage(void *hWnd, int msg, void *wParam, void *lParam)
{
	void *image = mono_image_loaded("System.Windows.Forms");
	void *xplatui = mono_class_from_name(image, "System.Windows.Forms", "XplatUI");
	void *method = mono_class_get_method_from_name(xplatui, "PostMessage", 4);
	void *args[] = { &hWnd, &msg, &wParam, &lParam };
	return *(unsigned char *)mono_object_unbox(mono_runtime_invoke(method, 0, args, 0));
}
