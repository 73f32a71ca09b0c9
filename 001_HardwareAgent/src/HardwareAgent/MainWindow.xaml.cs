/*
 * Runs a desktop agent window that checks internet reachability, then hosts a local HTTP server on
 * port 8787 and a SignalR server. It keeps a list of attached smart-card readers current and loads
 * province and department lists from a web service. The constructor sets the start-up order:
 * splash, connectivity check, server start, first reader scan, then a one-second timer that
 * rescans readers. Reader scans run on the timer's thread and send their UI updates through the
 * dispatcher. The chosen reader index and name are static fields, so each rescan can restore the
 * selection.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Timers;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Media.Imaging;
using HardwareAgent.IDCard.Tools;
using MiniHttpd;
using MiniHttpdApp;

namespace HardwareAgent
{
    /// <summary>
    /// Interaction logic for MainWindow.xaml
    /// </summary>
    public partial class MainWindow : Window
    {
        /// <summary>
        /// Tracks whether the HTTP server is meant to be running; the start/stop button flips it
        /// and reads it to pick its label.
        /// </summary>
        private bool _serverStarted;
        private readonly HttpWebServer _server = new HttpWebServer();
        private readonly SignalRServer _signalRServer = new SignalRServer();
        private Timer _cardTimer;
        /// <summary>
        /// Holds -1 until a reader is chosen; each rescan resets it to 0 when it is -1 or points
        /// past the current reader list.
        /// </summary>
        public static int _smartCardIdIndex = -1;
        public static string readerName;
        public MainWindow()
        {
            InitializeComponent();            
            
            // The window stays hidden until the connectivity check passes; on failure the
            // application shuts down without the window ever appearing.
            Hide();
            WindowStartupLocation = WindowStartupLocation.CenterScreen;


            SplashScreen loadingWindow = new SplashScreen();
            loadingWindow.Show();


            // Any exception from the ping, such as a failed host lookup, is handled like a failed
            // reply: message, splash closed, shutdown, and the constructor returns before the
            // servers or the timer exist.
            try
            {
                System.Net.NetworkInformation.Ping x = new System.Net.NetworkInformation.Ping();
                System.Net.NetworkInformation.PingReply reply = x.Send("www.google.com");
                if (reply.Status != System.Net.NetworkInformation.IPStatus.Success)
                {
                    System.Windows.MessageBox.Show("กรุณาเชือมต่ออินเตอร์เน็ต!");
                    loadingWindow.Close();
                    Application.Current.Shutdown();
                    return;
                }

            }
            catch (Exception)
            {
                System.Windows.MessageBox.Show("กรุณาเชือมต่ออินเตอร์เน็ต!");
                loadingWindow.Close();
                Application.Current.Shutdown();
                return;
            }

            // Blocks the UI thread for two seconds so the splash stays visible before the main
            // window replaces it.
            System.Threading.Thread.Sleep(2000);
            loadingWindow.Close();
            Show();

            SetupServer();
            ShowCardReaders();


            // System.Timers.Timer raises Elapsed on a thread-pool thread, which is why
            // ShowCardReaders updates its controls through Dispatcher.Invoke.
            _cardTimer = new Timer
            {
                Interval = 1000
            };
            _cardTimer.Elapsed += (sender, args) =>
            {
                ShowCardReaders();
            };
            _cardTimer.Start();
            SetupLogData();
        }

        public void SetupServer()
        {
            var virtualDirectory = new VirtualDirectory();
            // Five routes are registered; "pop-info2" and "pop-info-webservice" are both served by
            // PopInfoFile, while "pop-info" uses PopInfoFileLinkage.
            virtualDirectory.AddFile(new HelloWorldFile("version", virtualDirectory));
            virtualDirectory.AddFile(new IDCardFile("id-card", virtualDirectory));
            virtualDirectory.AddFile(new PopInfoFileLinkage("pop-info", virtualDirectory));
            virtualDirectory.AddFile(new PopInfoFile("pop-info2", virtualDirectory));
            virtualDirectory.AddFile(new PopInfoFile("pop-info-webservice", virtualDirectory));
            _server.Root = virtualDirectory;
            _server.Port = 8787;
            
            _server.Start();
            _signalRServer.Start();
            _serverStarted = true;
            bgbut(true);
        }

        private void MainWindow_OnClosing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (_server != null)
            {
                _server.Stop();
            }
            if (_cardTimer != null)
            {
                _cardTimer.Stop();
            }
        }

        private void BtnServer_OnClick(object sender, RoutedEventArgs e)
        {
            // The flag flips before anything else so the label and the action agree; only the HTTP
            // server is stopped or started here, and the SignalR server keeps its state.
            _serverStarted = !_serverStarted;
            BtnServer.Content = _serverStarted ? "STOP SERVER" : "START SERVER";
            if (_server == null)
            {
                Console.WriteLine("Return");
                return;
            }
            if (_serverStarted == false)
            {
                //ปิด
                bgbut(false);
                Console.WriteLine("Stop Server");
                _server.Stop();
            }
            else
            {
                //เปิด
                bgbut(true);
                Console.WriteLine("Start Server");
                _server.Start();
            }

        }

        private void ShowCardReaders()
        {
            // The reader list is read on the caller's thread, which is the timer thread after
            // start-up; only the control updates are marshalled to the UI thread.
            IDCardReader tools = new IDCardReader();
            var cardReaders = tools.ListCardReaders();
            this.Dispatcher.Invoke(() =>
            {
                IList<IEnumerable> showSmartCardsReaders = new List<IEnumerable>();
                if (cardReaders != null && cardReaders.Length > 0)
                {
                    // Each pass adds the same projection of the whole reader list, so for readers
                    // "A" and "B" both entries yield "A\n(For smartcard)" and "B\n(For
                    // smartcard)", and any valid index selects the full suffixed list.
                    for (int i = 0; i < cardReaders.Length; i++)
                    {
                        var smartCartdReadersDisplay = (cardReaders ?? new string[i]).Select(reader => reader + "\n(For smartcard)");

                        showSmartCardsReaders.Add(smartCartdReadersDisplay);
                    }
                    // Replacing ItemsSource every second resets the selection, so the stored index
                    // is put back; if three readers drop to two while index 2 was chosen, it falls
                    // back to 0.
                    SmartCardItems.ItemsSource = cardReaders;
                    if(_smartCardIdIndex == -1 || _smartCardIdIndex >= cardReaders.Length)
                    {
                        _smartCardIdIndex = 0;
                    }
                    SmartCardItems.SelectedIndex = _smartCardIdIndex;
                    LsvCardReader.ItemsSource = showSmartCardsReaders[_smartCardIdIndex];
                    readerName = SmartCardItems.SelectedValue.ToString();
                }
                else
                {
                    // The last reader was removed: the lists empty so that the removal shows.
                    SmartCardItems.ItemsSource = null;
                    LsvCardReader.ItemsSource = null;
                }
            }
        );
        }

        private async void SetupLogData()
        {
            try
            {
                // Runs after the window is shown; on any failure the province list stays empty and
                // no message appears.
                CmbProvinces.ItemsSource = await LogWebService.RequestProvinces();
            }
            catch (Exception)
            {

            }
        }

        private async void CmbProvinces_OnSelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            try
            {
                // SelectedItem is null when the selection is cleared, and then no department
                // request is made.
                var province = CmbProvinces.SelectedItem as JsonData.Province;
                if (province != null)
                {
                    CmbDepartments.ItemsSource = await LogWebService.RequestDepartments(province.provinceId);
                }
            }
            catch (Exception)
            {
                // The earlier province's departments do not stay listed.
                CmbDepartments.ItemsSource = null;
            }

        }

        private void CmbDepartments_OnSelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            
        }
        private void BtnServer_MouseLeave(object sender, MouseEventArgs e)
        {
            BtnServer.Opacity = 1;
        }

        private void BtnServer_MouseMove(object sender, MouseEventArgs e)
        {
            // Dims the button while the pointer moves over it; MouseLeave restores full opacity.
            BtnServer.Opacity = 0.7;
        }
        /// <summary>
        /// true shows the online state in green with butbg2.png, and false shows the offline state
        /// in red with butbg3.png; this sets only the status text and the button background, not
        /// the button's label.
        /// </summary>
        public void bgbut(bool i)
        {
            ImageBrush img = new ImageBrush();
            if (i)
            {
                txtstatusserver.Text = "SERVER ONLINE";
                txtstatusserver.Foreground = new SolidColorBrush(Colors.Green);
                img.ImageSource = new BitmapImage(new Uri("images/butbg2.png", UriKind.Relative));
            }
            else
            {
                txtstatusserver.Text = "SERVER OFFLINE";
                txtstatusserver.Foreground = new SolidColorBrush(Colors.Red);
                img.ImageSource = new BitmapImage(new Uri("images/butbg3.png", UriKind.Relative));
            }
            BtnServer.Background = img;
        }

        private void SmartCardItems_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // Replacing ItemsSource during a rescan can raise this event with index -1; the guard
            // keeps that from overwriting the stored index and reader name.
            if (SmartCardItems.SelectedIndex != -1)
            {
                readerName = SmartCardItems.SelectedValue.ToString();
                _smartCardIdIndex = SmartCardItems.SelectedIndex;

            }
        }
    }
}
