/* Stand-in for AutoCAD's native libraries (accore, acdb): the entry points the plug-ins import with DllImport.
   acedCmd hands its result buffer back to the managed stand-in, which runs the command through the host;
   acdbGetPreviewBitmapFromDwg finds no preview, as the stand-in's drawings carry none.
   Built by stubs/AutoCAD/AutoCAD.csproj into bin/libaccore.so and bin/libacdb19.so (Mono finds lib<name>.so for <name>.dll). */
#include <stdbool.h>
#include <stddef.h>

typedef int (*command_callback)(void *resbuf);
static command_callback on_command = NULL;

/* Called once by the managed stand-in with the function that runs a command. */
void acstandin_set_command_callback(command_callback callback) { on_command = callback; }

/* RTNORM (5100) when the command ran, RTERROR (-5001) when nothing can run it. */
int acedCmd(void *resbuf) { return on_command ? on_command(resbuf) : -5001; }

/* The caller imports this under its decorated Windows name, which holds "@@" (a version mark in ELF);
   the caller's Mono dllmap maps that name to this one. */
bool acdbGetPreviewBitmapFromDwg(const void *dwgFileName, void **previewBitmap, void **palette)
{
    if (previewBitmap) *previewBitmap = NULL;
    if (palette) *palette = NULL;
    return false;
}
