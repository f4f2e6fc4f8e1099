/*
 * Stand-in for the RoboTXT controller library (C:\Programme\RoboTXT_LIB\RoboTXT_v01.dll) and the
 * RoboTXT controller behind it, which can't be had here. It exports the three calls that
 * src/Module1.vb declares under plain names; the Mono <dllmap> in src/App.config maps the DLL path
 * and the decorated entry names onto them. It works on files in the current folder:
 *   RoboTXT.log          one line appended per SetDigitalAll and GetDigitalAll call
 *   RoboTXT_inputs.txt   the input word as a decimal number (bit 0 = 0: pallet at belt position 1)
 *   RoboTXT_camera.jpg   the picture the camera sees, copied to RoboTxtPic_<n>.jpg by GetPicture
 */
#include <stdbool.h>
#include <stdio.h>

static int picture_no = 0;

static void log_line(const char *text, int a, int b, int c, int d)
{
    FILE *log = fopen("RoboTXT.log", "a");
    if (log == NULL)
        return;
    fprintf(log, "%s %d.%d.%d.%d\n", text, a, b, c, d);
    fclose(log);
}

/* The controller would switch the outputs; the stand-in records what it was told. */
unsigned int SetDigitalAll(int output, int max_time, int input1, int input2, int a, int b, int c, int d)
{
    char text[80];
    snprintf(text, sizeof text, "SetDigitalAll %d %d %d %d", output, max_time, input1, input2);
    log_line(text, a, b, c, d);
    return 0;
}

/* The input word, read on every call; without the file no pallet stands at the belt (1). */
unsigned int GetDigitalAll(int a, int b, int c, int d)
{
    unsigned int inputs = 1;
    char text[80];
    FILE *file = fopen("RoboTXT_inputs.txt", "r");
    if (file != NULL) {
        if (fscanf(file, "%u", &inputs) != 1)
            inputs = 1;
        fclose(file);
    }
    snprintf(text, sizeof text, "GetDigitalAll %u", inputs);
    log_line(text, a, b, c, d);
    return inputs;
}

/* The camera writes a new picture; without RoboTXT_camera.jpg there is none to take. Like the
 * library's decorated name (_N) says, the answer is a one-byte bool. */
bool GetPicture(int a, int b, int c, int d)
{
    char name[40];
    char buffer[4096];
    size_t n;
    FILE *in, *out;
    (void)a; (void)b; (void)c; (void)d;
    in = fopen("RoboTXT_camera.jpg", "rb");
    if (in == NULL)
        return false;
    snprintf(name, sizeof name, "RoboTxtPic_%d.jpg", ++picture_no);
    out = fopen(name, "wb");
    if (out == NULL) {
        fclose(in);
        return false;
    }
    while ((n = fread(buffer, 1, sizeof buffer, in)) > 0)
        fwrite(buffer, 1, n, out);
    fclose(in);
    fclose(out);
    return true;
}
