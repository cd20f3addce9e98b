using System;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Media.Imaging;
using System.Windows.Threading;
using Microsoft.Win32;
using System.IO;

namespace WpfApplication1
{ 
    /// <summary> 	
    /// Interaction logic for MainWindow.xaml 	
    /// </summary> 	
    public partial class MainWindow : Window
    {
        private DispatcherTimer MyTimer;

        public MainWindow()
        {
            // The timer interval and the starting volume are applied once the window has loaded.
            this.Loaded += new RoutedEventHandler(Window_Loaded);
            // A DispatcherTimer ticks on the UI thread, so Tick can set control values directly.
            MyTimer = new DispatcherTimer();
            MyTimer.Tick += (s, args) => MyTimer_Tick();
            InitializeComponent();
        }

        #region Button event handlers

        /// <summary>
        /// starts playing the loaded media
        /// </summary>
        void Button1_Click(object sender, RoutedEventArgs e)
        {
            // start the animation
            StartAnim();
        }

        /// <summary>
        /// open file dialog box/
        /// stop timer to allow a file to be opened
        /// </summary>
        void Button2_Click(object sender, RoutedEventArgs e)
        {

            Microsoft.Win32.OpenFileDialog dlg = new Microsoft.Win32.OpenFileDialog();

            // stop timer 
            MyTimer.Stop();

            // open the file
            if ((bool)dlg.ShowDialog())
            {
                // display the file name
                TextBox1.Text = dlg.FileName;

                // set the loadedbehavior to manual
                MediaElement1.LoadedBehavior = MediaState.Manual;

                // set the source to the media element
                MediaElement1.Source = new Uri(TextBox1.Text);

                // start playing
                // launch the timer and you're done
                StartAnim();
            }
        }

        #endregion Button event handlers

        #region Animation

        /// <summary>
        /// Event handler for when Timer.Tick is fired - all it does is update the position of the timer to exactly match 
        /// the position of the media element – note that you only update it if the user is not dragging the slider.
        /// </summary>
        private void MyTimer_Tick() 
        { 
            // Skips the update during a drag so the timer does not pull the thumb away from the
            // user's mouse.
            if (isSliding)
                return;
            // Slider2 works in milliseconds, the same unit as the Maximum set when media opens.
            // For example, a position of 1.5 s puts the slider at 1500.
            Slider2.Value = MediaElement1.Position.TotalMilliseconds; 
        }

        /// <summary>
        /// function for starting animation
        /// stop any current animation before starting
        /// start the media element 
        /// set up and launch the timer
        /// </summary>
        public void StartAnim()
        {
            // stop the timer
            MyTimer.Stop();

            // start playing
            MediaElement1.Play();

            // reset and launch the timer
            MyTimer.Start();
        }

        /// <summary>
        /// When the media is opened, the seek slider's maximum is set 
        /// to the natural duration of the media, if it has one.
        /// </summary>
        private void MediaElement1_MediaOpened(object sender, RoutedEventArgs e)
        {
            Duration dur = MediaElement1.NaturalDuration;
            // NaturalDuration has no TimeSpan when it is Automatic or Forever. In that case
            // Maximum keeps its previous value, which is the Slider default of 10 if no media has
            // opened yet.
            if (dur.HasTimeSpan)
            {
                Slider2.Maximum = MediaElement1.NaturalDuration.TimeSpan.TotalMilliseconds;
            }
        }

        #endregion Animation

        #region Volume control

        /// <summary>
        /// slider function
        /// set up a slider for volume control
        /// </summary>
        private void Slider1_ValueChanged(object sender, RoutedPropertyChangedEventArgs<double> e)
        {
            // With the Slider's default range of 0 to 10, dividing by 10 maps onto MediaElement's
            // 0 to 1 volume range. For example, a value of 5 gives 0.5.
            MediaElement1.Volume = Slider1.Value / 10;
        }

        #endregion Volume control

        #region Button pause

        /// <summary>
        /// function that pauses the animation
        /// and stops the timer
        /// </summary>
        void Button3_Click(object sender, RoutedEventArgs e)
        {
            // The timer is stopped first so the seek slider stays at the paused position.
            MyTimer.Stop();
            MediaElement1.Pause();
        }

        #endregion Button pause

        #region Seek slider

        /// <summary>
        /// slider function
        /// </summary>
        private void Slider2_ValueChanged(object sender, RoutedPropertyChangedEventArgs<double> e)
        {
            // first, get milliseconds rounded to nearest millisecond
            int milliseconds = checked((int)Math.Round(Slider2.Value));

            // next, convert to timespan 
            TimeSpan MyTime = new TimeSpan(0, 0, 0, 0, milliseconds);

            // finally, to string, set content
            Label1.Content = MyTime.ToString();

            // reset the position of the media while sliding
            if (isSliding == false) return;
            // Seeks only while the thumb is being dragged. The timer also sets Slider2.Value, and
            // seeking on those updates would feed the media's own position back into itself.
            MediaElement1.Position = MyTime;
        }

        /// <summary>
        /// This event is fired on mouse down for the thumb. 
        /// </summary>
        private void Slider2_ThumbStarted(object sender, DragStartedEventArgs e) 
        { 
            // indicate we're sliding
            isSliding = true; 

            // pause the clip
            MediaElement1.Pause(); 
        }

        /// <summary>
        /// Set only by the thumb drag events. The timer and the seek handler read it to tell user
        /// drags apart from playback updates.
        /// </summary>
        private bool isSliding; 

        private void Slider2_ThumbEnded(object sender, DragCompletedEventArgs e)
        {
            // indicate we've stopped sliding
            isSliding = false; 

            // the timer runs only while playing, so a clip that played before the drag plays on
            if (MyTimer.IsEnabled)
                MediaElement1.Play();
        }


        #endregion Seek slider

        #region Window loaded event

        /// <summary>
        /// Sets the timer interval and the initial volume from the volume slider. 
        /// </summary>
        private void Window_Loaded(object sender, RoutedEventArgs e)
        {
            // set the interval for the timer
            MyTimer.Interval = TimeSpan.FromMilliseconds(100); // 100ms => 0.1 sec

            // load with sound at the slider's volume
            MediaElement1.Volume = Slider1.Value / 10;
        }

        #endregion Window loaded event

        #region Snapshot codes
        
        /// <summary>
        /// Snapshot function
        /// </summary>
        private void Image2_MouseUp(object sender, MouseButtonEventArgs e)
        { // Capturing a loaded image for a snapshot

            if (MediaElement1.Source == null)
                return;

            // Get the dimensions of the video
            int w = MediaElement1.NaturalVideoWidth;
            int h = MediaElement1.NaturalVideoHeight;
            // An audio-only file reports a natural size of 0. RenderTargetBitmap needs a positive
            // width and height, so nothing is captured.
            if (w <= 0 || h <= 0)
                return;
            // Render to a bitmap
            RenderTargetBitmap rtb = new RenderTargetBitmap(w, h, 96, 96, System.Windows.Media.PixelFormats.Pbgra32);
            //Element is the UIElement you want to save as Image        
            VisualBrush sourceBrush = new VisualBrush(MediaElement1);
            DrawingVisual drawingVisual = new DrawingVisual();
            DrawingContext drawingContext = drawingVisual.RenderOpen();

            // A scale of 1 leaves the drawing at its natural size.
            drawingContext.PushTransform(new ScaleTransform(1, 1));
            // The rectangle matches the video's natural size, so the brush stretches the element
            // to full resolution. A 1280x720 video gives a 1280x720 bitmap whatever size it has on
            // screen.
            drawingContext.DrawRectangle(sourceBrush, null, new Rect(0, 0, w, h));
            drawingContext.Close();
            // The visual must be closed before rendering, or its drawing content is not committed.
            rtb.Render(drawingVisual);

            // Encode the bitmap into a bitmap
            // http://msdn.microsoft.com/en-us//library/system.windows.media.imaging.bitmapencoder.aspx
            // http://msdn.microsoft.com/en-us/library/system.windows.media.imaging.bmpbitmapencoder.aspx

            // You need to specify the image type you want using the BitmapEncoder class.
            // For a bitmap, you want BmpBitmapEncoder 

            // open savefiledialog
            // specify the path and filename, and save the image to the harddrive
            // Configure save file dialog box
            Microsoft.Win32.SaveFileDialog dlg = new Microsoft.Win32.SaveFileDialog();
            // The save dialog starts with this name and restricts choices to .bmp files.
            dlg.FileName = "Snapshot"; // Default file name
            dlg.DefaultExt = ".bmp"; // Default file extension
            dlg.Filter = "Windows Bitmap (.bmp)|*.bmp"; // filter for filetypes

            // launch save file dialog box
            // Show save file dialog box
            bool res = (bool)dlg.ShowDialog();

            // Process save file dialog box results
            if (res == true)
            {
                // Save document
                string filename = dlg.FileName;
                // FileMode.Create overwrites a file that already exists at the chosen path.
                using (FileStream fs = new FileStream(filename, FileMode.Create))
                {
                    // encode the image
                    BmpBitmapEncoder encoder = new BmpBitmapEncoder();
                    // The encoder writes only the frames in its collection, so the rendered bitmap is
                    // added as the single frame.
                    encoder.Frames.Add(BitmapFrame.Create(rtb));
                    encoder.Save(fs);

                    // close file stream; the using block also closes it when encoding or writing throws
                    fs.Close();
                }
            } // end if dialog result
        } // end image2 mouseup

        private void Image2_ImageFailed(object sender, ExceptionRoutedEventArgs e)
        {
        }   

        #endregion Snapshot codes
    }
}
