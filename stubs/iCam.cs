// Stand-in for iCam, the webcam the program drives (a capture device, which cannot run here):
// initCam opens a stand-in camera on a window, copyFrame draws a new frame of the requested size
// each time, and devicedlg shows a small box naming the stand-in where Windows shows the
// driver's dialog.
using System;
using System.Drawing;
using System.Windows.Forms;

public class iCam
{
    private int frame;
    private int frameRate;

    public bool setCam { get; private set; }

    public void setFrameRate(int rate) { frameRate = rate; }

    public void initCam(int parentHandle) { setCam = true; }

    public void closeCam() { setCam = false; }

    public Bitmap copyFrame(PictureBox source, RectangleF rect)
    {
        return DStarTVStubs.StandInFrame.Draw((int)rect.Width, (int)rect.Height, ++frame);
    }

    public void devicedlg()
    {
        MessageBox.Show("Video source: Stand-in camera (" + frameRate + " frames a second)", "Video Source");
    }
}
