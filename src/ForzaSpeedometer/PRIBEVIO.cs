/*
 * Draws a speedometer overlay every frame for the player's current land vehicle, and can also
 * change how the vehicle drives through torque limits, direct speed reduction and handbrake calls.
 * The constructor loads INI settings, builds the textures, the digit texts and the menus, then
 * attaches the tick, key and abort handlers. Each tick runs in a fixed order: menus, vehicle
 * checks, the ignition and needle-sweep state machine, the driving assists, RPM and speed
 * smoothing, and then the layered drawing of gauge, icons, needle, hub, gear and digits. The key
 * handler and the menu callbacks only change fields, which the next tick acts on. Any exception in
 * a tick sets _hasCrashed, and every later tick then returns at once.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using GTA;
using GTA.Math;
using GTA.Native;
using GTA.UI;
using LemonUI;
using LemonUI.Elements;
using LemonUI.Menus;

namespace ForzaSpeedometer
{
    public class PRIBEVIO : Script
    {
        private readonly string _authorWatermark = "DraveLix";

        /// <summary>
        /// Gauge, needle and hub layers. They are positioned and drawn again on every tick.
        /// </summary>
        private ScaledTexture texGauge;
        private ScaledTexture texNeedle;
        private ScaledTexture texCenter;

        /// <summary>
        /// Each assist has a base and an active texture. The active one replaces the base only
        /// while that assist acted this tick and the blink phase is on.
        /// </summary>
        private ScaledTexture texAbsBase, texAbsActive;
        private ScaledTexture texLcBase, texLcActive;
        private ScaledTexture texTcsBase, texTcsActive;
        private ScaledTexture texUnitKmh, texUnitMph;

        private bool useMph = false;
        private Keys engineKey = Keys.Z;

        private bool globalCarControl = false;
        /// <summary>
        /// 0 makes the needle rise fast and fall slowly. 1 makes it follow quickly in both
        /// directions. Loading forces any other value back to 0.
        /// </summary>
        private int needleMotorMode = 0;

        /// <summary>
        /// Selects how much speed ABS removes per second: 10 when 0, 20 when 1.
        /// </summary>
        private int absMode = 0;
        /// <summary>
        /// Selects the torque multiplier and slip threshold used by both launch control and
        /// traction control.
        /// </summary>
        private int tcsMode = 0;
        /// <summary>
        /// While false and manual reverse is enabled, holding brake near standstill holds the
        /// handbrake instead of reversing. Pressing accelerate clears it, and the reverse key flips
        /// it.
        /// </summary>
        private bool isReverseMode = false;

        private Keys keyABS = Keys.NumPad3;
        private Keys keyLC = Keys.NumPad1;
        private Keys keyTCS = Keys.NumPad2;
        private Keys keyReverseToggle = Keys.L;

        /// <summary>
        /// Vehicle handled on the previous tick. When the current vehicle differs, ignition and
        /// sweep state are set up again. It is set to null when the player leaves or the vehicle is
        /// unsupported, so re-entering counts as a new vehicle.
        /// </summary>
        private Vehicle lastVehicle;
        /// <summary>
        /// Used only when manual engine control is off, to detect the engine changing from off to
        /// on.
        /// </summary>
        private bool _prevEngineState = false;
        /// <summary>
        /// Logical ignition state. In manual mode the tick forces the engine off every frame while
        /// this is false and no start is in progress. The assists and the gear display also depend
        /// on it.
        /// </summary>
        private bool engineToggled = false;
        /// <summary>
        /// True during the start window that the engine key opens. It ends once game time passes
        /// engineStartTime.
        /// </summary>
        private bool isStarting = false;

        /// <summary>
        /// Sweep sequence: after entering a vehicle whose engine is off, the script waits 2000 ms,
        /// then the needle sweeps up and back over _sweepTargetDuration seconds. sweepProgress runs
        /// from 0 to 1.
        /// </summary>
        private bool isWaitingToSweep = false;
        private bool isSweeping = false;
        private int engineStartTime = 0;
        private int sweepWaitStartTime = 0;
        private float sweepProgress = 0f;

        /// <summary>
        /// Smoothed needle value on the vehicle RPM scale. Outside a sweep it stays between 0 and
        /// 1.5.
        /// </summary>
        private float s_rpmSmooth = 0f;
        private float s_speedSmooth = 0f;
        /// <summary>
        /// Fraction of the remaining gap the speed reading closes on each tick. It is not scaled by
        /// frame time.
        /// </summary>
        private const float LERP_SPEED = 0.15f;

        /// <summary>
        /// Cleared at the start of each tick's assist step and set by the assist that acts. The
        /// drawing step reads them to pick icon textures.
        /// </summary>
        private bool isAbsActiveThisFrame = false;
        private bool isTcsActiveThisFrame = false;
        private bool isLcActiveThisFrame = false;

        /// <summary>
        /// Both menus are registered here so that a single Process call each tick handles whichever
        /// one is open.
        /// </summary>
        private readonly ObjectPool pool = new ObjectPool();
        private readonly NativeMenu mainMenu = new NativeMenu("PRIBEVIO By DraveLix", "Configuration");
        private readonly NativeMenu fh5Menu = new NativeMenu("FH5 Theme", "Layout Adjustments");

        /// <summary>
        /// Gear textures keyed "N", "R" and "1" to "7". These are the exact strings the tick
        /// builds, and a key that is not found draws no gear.
        /// </summary>
        private readonly Dictionary<string, ScaledTexture> texGears = new Dictionary<string, ScaledTexture>();
        /// <summary>
        /// Three reused text elements for the hundreds, tens and units digits.
        /// </summary>
        private readonly ScaledText[] speedDigitElements = new ScaledText[3];

        /// <summary>
        /// The single layout used for drawing. The menu sliders edit its fields in place.
        /// </summary>
        private ThemeLayout fh5Layout = new ThemeLayout("FH5");

        private bool masterEnable = true;
        private bool enableManualEngineControl = true;
        private bool absEnabled = true;
        private bool lcEnabled = true;
        private bool tcsEnabled = true;
        private bool manualReverseEnabled = true;
        private bool allowBurnouts = true;

        /// <summary>
        /// Sweep length in seconds, chosen from the vehicle class whenever a new vehicle is
        /// entered.
        /// </summary>
        private float _sweepTargetDuration = 2.0f;

        private bool _hasCrashed = false;
        /// <summary>
        /// Label of the current tick phase. It is written before each phase so a crash log names
        /// the phase that failed.
        /// </summary>
        private string _tickState = "Idle";
        private DateTime _lastConfigSaveTime = DateTime.MinValue;

        /// <summary>
        /// The steps run in order: settings must be loaded before SetupMenus, because each menu
        /// item takes its starting value from the fields. If any step throws, the handlers are
        /// never attached and the script stays inactive.
        /// </summary>
        public PRIBEVIO()
        {
            try
            {
                PRIBEVIOLog.Log("Initializing PRIBEVIO...");
                LoadAllSettings();
                UpdateTextureDictionary();
                InitializeSpeedTextPool();
                SetupMenus();

                PRIBEVIOLog.Log("Startup Completed.");
                Tick += OnTick;
                KeyDown += OnKeyDown;
                Aborted += OnAborted;
            }
            catch (Exception ex)
            {
                PRIBEVIOLog.LogError("Initialization failure", ex);
            }
        }

        // ==================== INI ====================
        private void LoadAllSettings()
        {
            // GetValue returns the given default when a key is missing.
            masterEnable = Settings.GetValue("Global", "MasterEnable", true);
            enableManualEngineControl = Settings.GetValue("Global", "EnableManualEngineControl", true);
            useMph = Settings.GetValue("Global", "UseMPH", false);
            engineKey = Settings.GetValue("Global", "EngineKey", Keys.Z);

            globalCarControl = Settings.GetValue("CarControl", "EnableCarControl", false);
            allowBurnouts = Settings.GetValue("CarControl", "AllowBurnouts", true);
            needleMotorMode = Settings.GetValue("CarControl", "NeedleMotorMode", 0);
            // Out-of-range values fall back to 0, so the list items built later get a valid
            // SelectedIndex.
            if (needleMotorMode > 1 || needleMotorMode < 0) needleMotorMode = 0;

            absEnabled = Settings.GetValue("CarControl", "ABSEnabled", true);
            absMode = Settings.GetValue("CarControl", "ABSMode", 0);
            if (absMode > 1 || absMode < 0) absMode = 0;

            lcEnabled = Settings.GetValue("CarControl", "LCEnabled", true);
            tcsEnabled = Settings.GetValue("CarControl", "TCSEnabled", true);
            tcsMode = Settings.GetValue("CarControl", "TCSMode", 0);
            if (tcsMode > 1 || tcsMode < 0) tcsMode = 0;

            manualReverseEnabled = Settings.GetValue("CarControl", "ManualReverseEnabled", true);

            keyABS = Settings.GetValue("CarControl", "KeyToggleABS", Keys.NumPad3);
            keyLC = Settings.GetValue("CarControl", "KeyToggleLC", Keys.NumPad1);
            keyTCS = Settings.GetValue("CarControl", "KeyToggleTCS", Keys.NumPad2);
            keyReverseToggle = Settings.GetValue("CarControl", "KeyToggleReverse", Keys.L);

            // The layout reads its own keys from the same settings file.
            fh5Layout.Load(Settings);
        }

        /// <summary>
        /// Writes every persisted field and flushes the file. Menu callbacks and assist key toggles
        /// call it on each change.
        /// </summary>
        private void SaveAllSettings()
        {
            Settings.SetValue("Global", "MasterEnable", masterEnable);
            Settings.SetValue("Global", "EnableManualEngineControl", enableManualEngineControl);
            Settings.SetValue("Global", "UseMPH", useMph);

            Settings.SetValue("CarControl", "EnableCarControl", globalCarControl);
            Settings.SetValue("CarControl", "AllowBurnouts", allowBurnouts);
            Settings.SetValue("CarControl", "NeedleMotorMode", needleMotorMode);

            Settings.SetValue("CarControl", "ABSEnabled", absEnabled);
            Settings.SetValue("CarControl", "ABSMode", absMode);
            Settings.SetValue("CarControl", "LCEnabled", lcEnabled);
            Settings.SetValue("CarControl", "TCSEnabled", tcsEnabled);
            Settings.SetValue("CarControl", "TCSMode", tcsMode);
            Settings.SetValue("CarControl", "ManualReverseEnabled", manualReverseEnabled);

            fh5Layout.Save(Settings);
            Settings.Save();

            // Each slider step saves, but the log line is written at most once every 2 seconds.
            if ((DateTime.Now - _lastConfigSaveTime).TotalSeconds > 2.0)
            {
                PRIBEVIOLog.Log("Layout modified.");
                _lastConfigSaveTime = DateTime.Now;
            }
        }

        private void UpdateTextureDictionary()
        {
            // All textures come from one texture dictionary, and each name is a prefix plus a
            // suffix.
            string dict = "ForzaSpeedometerFH5";

            texGauge = new ScaledTexture(dict, "fh5_gauge");
            texNeedle = new ScaledTexture(dict, "fh5_needle");
            texCenter = new ScaledTexture(dict, "fh5_center");

            texAbsBase = new ScaledTexture(dict, "fh5_abs");
            texAbsActive = new ScaledTexture(dict, "fh5_abs_active");

            texLcBase = new ScaledTexture(dict, "fh5_lc");
            texLcActive = new ScaledTexture(dict, "fh5_lc_active");

            texTcsBase = new ScaledTexture(dict, "fh5_tcs");
            texTcsActive = new ScaledTexture(dict, "fh5_tcs_active");

            texUnitKmh = new ScaledTexture(dict, "fh5_kmh");
            texUnitMph = new ScaledTexture(dict, "fh5_mph");

            // Same set of keys the gear lookup in OnTick produces.
            string[] gears = { "N", "R", "1", "2", "3", "4", "5", "6", "7" };
            foreach (var g in gears)
            {
                texGears[g] = new ScaledTexture(dict, "fh5_gear_" + g);
            }
        }

        private void InitializeSpeedTextPool()
        {
            // Text and position are left as placeholders; the tick sets text, position, scale and
            // color before each draw.
            for (int i = 0; i < 3; i++)
            {
                speedDigitElements[i] = new ScaledText(PointF.Empty, "0", 1.0f, GTA.UI.Font.ChaletComprimeCologne);
                speedDigitElements[i].Alignment = GTA.UI.Alignment.Center;
                speedDigitElements[i].Shadow = true;
            }
        }

        /// <summary>
        /// Indexed by digit value 0 to 9, so every tick reuses these strings.
        /// </summary>
        private static readonly string[] DigitStrings = { "0", "1", "2", "3", "4", "5", "6", "7", "8", "9" };

        // ==================== MENU ====================
        private void SetupMenus()
        {
            pool.Add(mainMenu);
            pool.Add(fh5Menu);

            // Each item starts from the loaded field. Its callback writes the field back and saves
            // at once.
            NativeCheckboxItem masterCheck = new NativeCheckboxItem("Master Switch", masterEnable);
            masterCheck.CheckboxChanged += (object sender, EventArgs e) =>
            {
                masterEnable = masterCheck.Checked;
                SaveAllSettings();
            };
            mainMenu.Add(masterCheck);

            NativeCheckboxItem unitCheck = new NativeCheckboxItem("Switch To (MPH)", useMph);
            unitCheck.CheckboxChanged += (object sender, EventArgs e) =>
            {
                useMph = unitCheck.Checked;
                SaveAllSettings();
            };
            mainMenu.Add(unitCheck);

            NativeCheckboxItem manualEngineCheck = new NativeCheckboxItem("Manual Engine Control", enableManualEngineControl);
            manualEngineCheck.CheckboxChanged += (object sender, EventArgs e) =>
            {
                enableManualEngineControl = manualEngineCheck.Checked;
                // When switching back to automatic, engineToggled is matched to the real engine,
                // so the assists and gear display follow the current state.
                if (!enableManualEngineControl && lastVehicle != null)
                {
                    engineToggled = lastVehicle.IsEngineRunning;
                }
                SaveAllSettings();
            };
            mainMenu.Add(manualEngineCheck);

            // The list indexes 0 and 1 are the needleMotorMode values that the smoothing step
            // checks.
            NativeListItem<string> motorModeItem = new NativeListItem<string>("Needle Motor", new string[] { "PMDC (Slow Fall)", "Stepper (Precise)" });
            motorModeItem.SelectedIndex = needleMotorMode;
            motorModeItem.ItemChanged += (object sender, ItemChangedEventArgs<string> e) =>
            {
                needleMotorMode = motorModeItem.SelectedIndex;
                SaveAllSettings();
            };
            mainMenu.Add(motorModeItem);

            NativeCheckboxItem carControlCheck = new NativeCheckboxItem("Active Car Control", globalCarControl);
            carControlCheck.CheckboxChanged += (object sender, EventArgs e) =>
            {
                globalCarControl = carControlCheck.Checked;
                SaveAllSettings();
            };
            mainMenu.Add(carControlCheck);

            NativeCheckboxItem burnoutCheck = new NativeCheckboxItem("Allow Burnouts", allowBurnouts);
            burnoutCheck.CheckboxChanged += (object sender, EventArgs e) =>
            {
                allowBurnouts = burnoutCheck.Checked;
                SaveAllSettings();
            };
            mainMenu.Add(burnoutCheck);

            NativeListItem<string> absModeItem = new NativeListItem<string>("ABS Mode", new string[] { "Slim", "Aggressive" });
            absModeItem.SelectedIndex = absMode;
            absModeItem.ItemChanged += (object sender, ItemChangedEventArgs<string> e) =>
            {
                absMode = absModeItem.SelectedIndex;
                SaveAllSettings();
            };
            mainMenu.Add(absModeItem);

            // This one setting drives both launch control and traction control.
            NativeListItem<string> tcsModeItem = new NativeListItem<string>("TCR/LC Mode", new string[] { "Sport", "Aggressive" });
            tcsModeItem.SelectedIndex = tcsMode;
            tcsModeItem.ItemChanged += (object sender, ItemChangedEventArgs<string> e) =>
            {
                tcsMode = tcsModeItem.SelectedIndex;
                SaveAllSettings();
            };
            mainMenu.Add(tcsModeItem);

            NativeCheckboxItem manualRevCheck = new NativeCheckboxItem("Manual Reverse Mode", manualReverseEnabled);
            manualRevCheck.CheckboxChanged += (object sender, EventArgs e) =>
            {
                manualReverseEnabled = manualRevCheck.Checked;
                SaveAllSettings();
            };
            mainMenu.Add(manualRevCheck);

            // The layout submenu opens from the main menu, and its sliders are built from
            // fh5Layout.
            mainMenu.AddSubMenu(fh5Menu);
            BuildLayoutMenu(fh5Menu, fh5Layout);
        }

        /// <summary>
        /// Sliders hold whole numbers from 0 to max, so fractional or signed fields are shown
        /// scaled or shifted. A master scale of 1.25 shows as 125, a master offset of -200 shows as
        /// 800 on the 0 to 2000 slider, and an angle of -90 shows as 270 on the 0 to 720 slider.
        /// Each callback reverses the mapping.
        /// </summary>
        private void BuildLayoutMenu(NativeMenu menu, ThemeLayout layout)
        {
            AddSlider(menu, "Master Scale", 300, layout.globalScale * 100f, v => { layout.globalScale = v / 100f; SaveAllSettings(); });
            AddSlider(menu, "Master X Offset", 2000, layout.globalOffsetX + 1000f, v => { layout.globalOffsetX = v - 1000f; SaveAllSettings(); });
            AddSlider(menu, "Master Y Offset", 2000, layout.globalOffsetY + 1000f, v => { layout.globalOffsetY = v - 1000f; SaveAllSettings(); });

            AddSlider(menu, "Gauge X", 1920, layout.gX, v => { layout.gX = v; SaveAllSettings(); });
            AddSlider(menu, "Gauge Y", 1080, layout.gY, v => { layout.gY = v; SaveAllSettings(); });
            AddSlider(menu, "Gauge Size", 1000, layout.gSize, v => { layout.gSize = v; SaveAllSettings(); });
            AddOpacitySlider(menu, "Gauge Opacity", layout.gAlpha, v => { layout.gAlpha = v; SaveAllSettings(); });

            AddSlider(menu, "Base X", 1920, layout.nStartX, v => { layout.nStartX = v; SaveAllSettings(); });
            AddSlider(menu, "Base Y", 1080, layout.nStartY, v => { layout.nStartY = v; SaveAllSettings(); });
            AddSlider(menu, "Max X", 1920, layout.nEndX, v => { layout.nEndX = v; SaveAllSettings(); });
            AddSlider(menu, "Max Y", 1080, layout.nEndY, v => { layout.nEndY = v; SaveAllSettings(); });
            AddSlider(menu, "Needle Size", 1000, layout.nSize, v => { layout.nSize = v; SaveAllSettings(); });
            AddOpacitySlider(menu, "Needle Opacity", layout.nAlpha, v => { layout.nAlpha = v; SaveAllSettings(); });
            // Amplitude is stored in tenths. A slider value of 15 gives a wobble of 1.5.
            AddSlider(menu, "Wobble Amp", 50, layout.wobbleAmp * 10.0f, v => { layout.wobbleAmp = v / 10f; SaveAllSettings(); });
            AddSlider(menu, "Wobble Speed", 100, layout.wobbleSpeed, v => { layout.wobbleSpeed = v; SaveAllSettings(); });
            // The exponent shown as percent. A slider value of 100 gives 1.0, a linear mapping
            // from RPM to angle.
            AddSlider(menu, "Needle Arc Warp", 300, layout.nLinearFactor * 100f, v => { layout.nLinearFactor = v / 100f; SaveAllSettings(); });
            AddSlider(menu, "Min Angle", 720, layout.nStartAngle + 360f, v => { layout.nStartAngle = v - 360f; SaveAllSettings(); });
            AddSlider(menu, "Max Angle", 720, layout.nEndAngle + 360f, v => { layout.nEndAngle = v - 360f; SaveAllSettings(); });

            AddSlider(menu, "Center Hub X", 1920, layout.cX, v => { layout.cX = v; SaveAllSettings(); });
            AddSlider(menu, "Center Hub Y", 1080, layout.cY, v => { layout.cY = v; SaveAllSettings(); });
            AddSlider(menu, "Center Hub Size", 1000, layout.cSize, v => { layout.cSize = v; SaveAllSettings(); });
            AddOpacitySlider(menu, "Center Hub Opacity", layout.cAlpha, v => { layout.cAlpha = v; SaveAllSettings(); });

            AddSlider(menu, "Gear X", 1920, layout.gearX, v => { layout.gearX = v; SaveAllSettings(); });
            AddSlider(menu, "Gear Y", 1080, layout.gearY, v => { layout.gearY = v; SaveAllSettings(); });
            AddSlider(menu, "Gear Size", 1000, layout.gearSize, v => { layout.gearSize = v; SaveAllSettings(); });
            AddOpacitySlider(menu, "Gear Opacity", layout.gearAlpha, v => { layout.gearAlpha = v; SaveAllSettings(); });

            AddSlider(menu, "Speed Text X", 1920, layout.speedX, v => { layout.speedX = v; SaveAllSettings(); });
            AddSlider(menu, "Speed Text Y", 1080, layout.speedY, v => { layout.speedY = v; SaveAllSettings(); });
            AddSlider(menu, "Speed Spacing", 100, layout.speedSpacing, v => { layout.speedSpacing = v; SaveAllSettings(); });
            AddOpacitySlider(menu, "Speed Opacity", layout.speedAlpha, v => { layout.speedAlpha = v; SaveAllSettings(); });
        }

        private void AddSlider(NativeMenu menu, string title, int max, float currentValue, Action<float> onValueChanged)
        {
            // The current value is truncated to an int for display.
            NativeSliderItem item = new NativeSliderItem(title, max, (int)currentValue);
            item.ValueChanged += (object sender, EventArgs e) => { onValueChanged((float)item.Value); };
            menu.Add(item);
        }

        /// <summary>
        /// Shows alpha from 0 to 255 as a percent and snaps changes to steps of 10. For example,
        /// alpha 200 shows as 78. Moving the slider to 47 snaps to 50, which stores (0.5 × 255)
        /// truncated to 127.
        /// </summary>
        private void AddOpacitySlider(NativeMenu menu, string title, int currentAlpha, Action<int> onValueChanged)
        {
            int displayValue = (int)Math.Round((currentAlpha / 255f) * 100f);
            NativeSliderItem item = new NativeSliderItem(title, 100, displayValue);

            item.ValueChanged += (object sender, EventArgs e) =>
            {
                int snapped = (int)Math.Round(item.Value / 10.0) * 10;
                if (item.Value != snapped)
                {
                    item.Value = snapped;
                }

                int newAlpha = (int)((snapped / 100f) * 255f);
                onValueChanged(newAlpha);
            };
            menu.Add(item);
        }

        /// <summary>
        /// Lerp with t outside 0 to 1 extrapolates; Clamp bounds a value into min to max.
        /// </summary>
        private float Lerp(float a, float b, float t) { return a + (b - a) * t; }
        private float Clamp(float v, float min, float max) { return v < min ? min : (v > max ? max : v); }
        /// <summary>
        /// Scales a layout coordinate about the gauge centre, then adds the master offset. With gX
        /// 960, x 1060, scale 1.5 and offset 20, the result is 960 + 150 + 20 = 1130. The gauge
        /// centre itself maps to gX plus the offset.
        /// </summary>
        private float GetScaledX(ThemeLayout l, float x) { return l.gX + ((x - l.gX) * l.globalScale) + l.globalOffsetX; }
        private float GetScaledY(ThemeLayout l, float y) { return l.gY + ((y - l.gY) * l.globalScale) + l.globalOffsetY; }
        private float GetScaledSize(ThemeLayout l, float size) { return size * l.globalScale; }

        /// <summary>
        /// Cycles, boats, helicopters, planes and trains are rejected, and the tick returns for
        /// them before anything is drawn.
        /// </summary>
        private bool IsSupportedVehicle(Vehicle v)
        {
            VehicleClass c = v.ClassType;
            return !(c == VehicleClass.Cycles || c == VehicleClass.Boats || c == VehicleClass.Helicopters || c == VehicleClass.Planes || c == VehicleClass.Trains);
        }

        // ==================== TICK ====================
        private void OnTick(object sender, EventArgs e)
        {
            // Once a tick has thrown, nothing runs again until the script is reloaded.
            if (_hasCrashed) return;

            try
            {
                _tickState = "Processing UI Menus";
                // Menus are processed before the vehicle checks, so F11 works on foot too.
                pool.Process();

                _tickState = "Validating Vehicle and Master Status";
                // When leaving a vehicle or with the master switch off, the last vehicle gets full
                // torque back and its handbrake released before tracking is dropped.
                if (!masterEnable || !Game.Player.Character.IsInVehicle())
                {
                    if (lastVehicle != null && lastVehicle.Exists())
                    {
                        lastVehicle.EngineTorqueMultiplier = 1f;
                        Function.Call(Hash.SET_VEHICLE_HANDBRAKE, lastVehicle, false);
                    }
                    lastVehicle = null;
                    return;
                }

                Vehicle v = Game.Player.Character.CurrentVehicle;
                if (!IsSupportedVehicle(v))
                {
                    lastVehicle = null;
                    return;
                }

                _tickState = "Applying Ignition Logic";
                // First tick in this vehicle: set up ignition and sweep state from whether its
                // engine is already running.
                if (v != lastVehicle)
                {
                    bool vehicleOn = v.IsEngineRunning;
                    lastVehicle = v;
                    _prevEngineState = vehicleOn;

                    _sweepTargetDuration = 2.0f;
                    // Sweep length by class: sports and super 1.5 s, sedans, SUVs and coupes 2.4
                    // s, industrial, utility and commercial 2.8 s, motorcycles 1.2 s, and 2.0 s
                    // for any other class.
                    switch (v.ClassType)
                    {
                        case VehicleClass.Sports:
                        case VehicleClass.Super:
                            _sweepTargetDuration = 1.5f;
                            break;
                        case VehicleClass.Sedans:
                        case VehicleClass.SUVs:
                        case VehicleClass.Coupes:
                            _sweepTargetDuration = 2.4f;
                            break;
                        case VehicleClass.Industrial:
                        case VehicleClass.Utility:
                        case VehicleClass.Commercial:
                            _sweepTargetDuration = 2.8f;
                            break;
                        case VehicleClass.Motorcycles:
                            _sweepTargetDuration = 1.2f;
                            break;
                        default:
                            _sweepTargetDuration = 2.0f;
                            break;
                    }

                    // Engine already on: no sweep, and the needle starts at the current RPM
                    // instead of rising from zero.
                    if (vehicleOn)
                    {
                        engineToggled = true;
                        isStarting = false;
                        isWaitingToSweep = false;
                        isSweeping = false;
                        sweepProgress = 1f;
                        s_rpmSmooth = v.CurrentRPM;
                    }
                    else
                    {
                        engineToggled = false;
                        isStarting = false;
                        isSweeping = false;
                        sweepProgress = 0f;
                        s_rpmSmooth = 0f;

                        // With manual control, an engine-off vehicle queues the sweep. The key
                        // handler ignores the engine key until the wait and the sweep are both
                        // over.
                        if (enableManualEngineControl)
                        {
                            isWaitingToSweep = true;
                            sweepWaitStartTime = Game.GameTime;
                        }
                        else
                        {
                            isWaitingToSweep = false;
                        }
                    }
                }

                // Manual mode: the script, not the game, decides whether the engine runs.
                if (enableManualEngineControl)
                {
                    if (isWaitingToSweep && Game.GameTime > sweepWaitStartTime + 2000)
                    {
                        isWaitingToSweep = false;
                        isSweeping = true;
                    }

                    // During the start window the engine is held on. Once game time passes
                    // engineStartTime, set 1000 ms after the key press, the ignition counts as on.
                    if (isStarting)
                    {
                        v.IsEngineRunning = true;
                        if (Game.GameTime > engineStartTime)
                        {
                            isStarting = false;
                            engineToggled = true;
                        }
                    }
                    else if (!engineToggled)
                    {
                        // Reapplied every frame, so the game cannot start the engine while the
                        // ignition is logically off.
                        v.IsEngineRunning = false;
                    }
                }
                else
                {
                    // Automatic mode: a sweep starts whenever the engine goes from off to on, and
                    // engineToggled mirrors the engine.
                    bool currentEngineState = v.IsEngineRunning;
                    if (currentEngineState && !_prevEngineState)
                    {
                        isSweeping = true;
                        sweepProgress = 0f;
                    }
                    _prevEngineState = currentEngineState;
                    engineToggled = currentEngineState;
                }

                // Indicator flags reflect only what the assists do in this tick.
                isTcsActiveThisFrame = false;
                isAbsActiveThisFrame = false;
                isLcActiveThisFrame = false;

                _tickState = "Calculating Active Car Controls";
                // Assists run only with car control on, the ignition on, the engine really running
                // and no sweep in progress.
                if (globalCarControl && engineToggled && v.IsEngineRunning && !isSweeping)
                {
                    float speedMs = v.Speed;
                    // Component of velocity along the vehicle's forward axis: positive when moving
                    // forward, negative when rolling backward.
                    float relVel = Vector3.Dot(v.Velocity, v.ForwardVector);
                    bool eBrakeActive = false;
                    bool isAcc = Game.IsControlPressed(GTA.Control.VehicleAccelerate);
                    bool isDec = Game.IsControlPressed(GTA.Control.VehicleBrake);
                    bool isHnd = Game.IsControlPressed(GTA.Control.VehicleHandbrake);

                    // Accelerate together with brake or handbrake under 4 m/s counts as a burnout.
                    // It bypasses the standstill brake hold, launch control, traction control and
                    // ABS.
                    bool burnoutCondition = allowBurnouts && isAcc && (isDec || isHnd) && speedMs < 4f;

                    if (manualReverseEnabled)
                    {
                        if (isAcc)
                        {
                            isReverseMode = false; // Track forward cancels reverse
                        }

                        if (!isReverseMode)
                        {
                            // Braking without accelerating while within 1 m/s of standstill blocks
                            // the brake input and holds the handbrake with brake lights on. This
                            // keeps the brake from turning into reverse until reverse mode is
                            // engaged.
                            if (!burnoutCondition && !isAcc && relVel > -1f && relVel < 1f && isDec)
                            {
                                Game.DisableControlThisFrame(GTA.Control.VehicleBrake);
                                Function.Call(Hash.SET_VEHICLE_BRAKE_LIGHTS, v, true);
                                Function.Call(Hash.SET_VEHICLE_HANDBRAKE, v, true);
                            }
                            else if (!isDec && !isHnd)
                            {
                                // Both pedals released, so the hold is released.
                                Function.Call(Hash.SET_VEHICLE_HANDBRAKE, v, false);
                            }
                        }
                    }

                    // Mode 0 uses torque 0.85 and slip ratio 1.3. Mode 1 uses torque 0.50 and slip
                    // ratio 1.15. The defaults apply only to other mode values.
                    float lcMult = 1.0f;
                    float tcsThresh = 1.2f;

                    if (tcsMode == 0)
                    {
                        lcMult = 0.85f;
                        tcsThresh = 1.3f;
                    }
                    else if (tcsMode == 1)
                    {
                        lcMult = 0.50f;
                        tcsThresh = 1.15f;
                    }

                    if (!burnoutCondition)
                    {
                        // Launch control: below 7 m/s, accelerating, in gear 0 or 1, with wheel
                        // speed more than 2 above vehicle speed. At a speed of 3 and wheel speed 6
                        // it cuts torque.
                        if (lcEnabled && speedMs < 7.0f && isAcc && v.CurrentGear <= 1 && v.WheelSpeed > speedMs + 2.0f)
                        {
                            v.EngineTorqueMultiplier = lcMult;
                            eBrakeActive = true;
                            isLcActiveThisFrame = true;
                        }

                        // Traction control: from 7 m/s, when wheel speed divided by (speed + 0.1)
                        // exceeds the threshold. At speed 20 and wheel speed 27 the ratio is
                        // 1.343, which triggers mode 0 (1.3) and mode 1 (1.15). The eBrakeActive
                        // check keeps it from acting in the same tick as launch control.
                        if (tcsEnabled && speedMs >= 7.0f && !eBrakeActive &&
                            isAcc && (v.WheelSpeed / (speedMs + 0.1f)) > tcsThresh)
                        {
                            v.EngineTorqueMultiplier = lcMult;
                            eBrakeActive = true;
                            isTcsActiveThisFrame = true;
                        }
                    }

                    // Full torque comes back on any tick where neither assist acted.
                    if (!eBrakeActive)
                    {
                        v.EngineTorqueMultiplier = 1f;
                    }

                    // Braking or handbraking while moving forward faster than 1 m/s, outside a
                    // burnout.
                    if ((isDec || isHnd) && relVel > 1.0f && !burnoutCondition)
                    {
                        if (absEnabled)
                        {
                            isAbsActiveThisFrame = true;
                            // Speed is cut directly by sub per second, floored at 0; at 60 fps
                            // mode 0 removes about 0.17 m/s per frame. The brake input is also
                            // blocked 40 ms out of every 100 ms of game time, which gives a
                            // pulsing effect.
                            float sub = absMode == 1 ? 20.0f : 10.0f;
                            v.Speed = Math.Max(0f, v.Speed - (sub * Game.LastFrameTime));
                            if (Game.GameTime % 100 < 40)
                            {
                                Game.DisableControlThisFrame(GTA.Control.VehicleBrake);
                            }
                        }
                        else
                        {
                            // With ABS disabled, forward braking also pulls the handbrake.
                            Function.Call(Hash.SET_VEHICLE_HANDBRAKE, v, true);
                        }
                    }
                    else if ((!manualReverseEnabled || isReverseMode) && !isHnd)
                    {
                        Function.Call(Hash.SET_VEHICLE_HANDBRAKE, v, false);
                    }
                }
                else
                {
                    // Assists inactive this tick: torque and handbrake are returned to normal.
                    if (lastVehicle != null && lastVehicle.Exists())
                    {
                        v.EngineTorqueMultiplier = 1f;
                        Function.Call(Hash.SET_VEHICLE_HANDBRAKE, v, false);
                    }
                }

                _tickState = "Smoothing Telemetry Data";
                float rawTargetRpm = 0f;
                // During a sweep the needle follows sin(progress × π), rising to sweepTargetRpm at
                // the halfway point and back to 0. For a 2 s sweep, 1 s in gives progress 0.5 and
                // the full target. No smoothing is applied, and when the sweep ends the target
                // becomes the live RPM.
                if (isSweeping)
                {
                    sweepProgress += Game.LastFrameTime / _sweepTargetDuration;
                    if (sweepProgress >= 1.0f)
                    {
                        isSweeping = false;
                        rawTargetRpm = v.CurrentRPM;
                    }
                    else
                    {
                        rawTargetRpm = (float)Math.Sin(sweepProgress * Math.PI) * fh5Layout.sweepTargetRpm;
                    }
                    s_rpmSmooth = rawTargetRpm;
                }
                else
                {
                    // Target is 0 with the ignition off, and limited to 0 to 1.5.
                    rawTargetRpm = (engineToggled && v.IsEngineRunning) ? v.CurrentRPM : 0f;
                    rawTargetRpm = Clamp(rawTargetRpm, 0f, 1.5f);

                    float diff = rawTargetRpm - s_rpmSmooth;
                    // The frame time scales the step. In mode 0 at 60 fps, a rise closes about 23%
                    // of the gap per frame and a fall about 4%. Mode 1 closes about 42% either
                    // way. Negative results are clamped to zero.
                    if (needleMotorMode == 0)
                    {
                        float rpmLerpSpeed = diff > 0f ? 14.0f : 2.5f;
                        s_rpmSmooth += diff * (rpmLerpSpeed * Game.LastFrameTime);
                    }
                    else
                    {
                        s_rpmSmooth += diff * (25.0f * Game.LastFrameTime);
                    }
                    if (s_rpmSmooth < 0f) s_rpmSmooth = 0f;
                }

                // Converts m/s to mph (× 2.236936) or km/h (× 3.6).
                float rawTargetSpeed = useMph ? v.Speed * 2.236936f : v.Speed * 3.6f;
                s_speedSmooth = Lerp(s_speedSmooth, rawTargetSpeed, LERP_SPEED);

                ThemeLayout drawLayout = fh5Layout;

                _tickState = "Rendering Base Gauge Textures";
                float x = GetScaledX(drawLayout, drawLayout.gX);
                float y = GetScaledY(drawLayout, drawLayout.gY);
                float sSize = GetScaledSize(drawLayout, drawLayout.gSize);

                // Textures are placed by their top-left corner, so half the size is subtracted to
                // centre them on the point.
                texGauge.Position = new PointF(x - (sSize / 2f), y - (sSize / 2f));
                texGauge.Size = new SizeF(sSize, sSize);
                texGauge.Heading = drawLayout.gRot;
                texGauge.Color = Color.FromArgb(drawLayout.gAlpha, 255, 255, 255);
                texGauge.Draw();

                // The unit label and assist icons are full-size layers sharing the gauge's
                // rectangle, rotation and opacity.
                PointF basePos = new PointF(x - (sSize / 2f), y - (sSize / 2f));
                SizeF baseSz = new SizeF(sSize, sSize);
                // Active icons blink: 100 ms on, 100 ms off.
                bool isBlinkToggle = (Game.GameTime % 200) < 100;

                ScaledTexture unitTex = useMph ? texUnitMph : texUnitKmh;
                unitTex.Position = basePos;
                unitTex.Size = baseSz;
                unitTex.Heading = drawLayout.gRot;
                unitTex.Color = Color.FromArgb(drawLayout.gAlpha, 255, 255, 255);
                unitTex.Draw();

                if (absEnabled)
                {
                    ScaledTexture abTex = isAbsActiveThisFrame && isBlinkToggle ? texAbsActive : texAbsBase;
                    abTex.Position = basePos; abTex.Size = baseSz; abTex.Heading = drawLayout.gRot;
                    abTex.Color = Color.FromArgb(drawLayout.gAlpha, 255, 255, 255);
                    abTex.Draw();
                }
                if (lcEnabled)
                {
                    ScaledTexture lcTex = isLcActiveThisFrame && isBlinkToggle ? texLcActive : texLcBase;
                    lcTex.Position = basePos; lcTex.Size = baseSz; lcTex.Heading = drawLayout.gRot;
                    lcTex.Color = Color.FromArgb(drawLayout.gAlpha, 255, 255, 255);
                    lcTex.Draw();
                }
                if (tcsEnabled)
                {
                    ScaledTexture tcsTex = isTcsActiveThisFrame && isBlinkToggle ? texTcsActive : texTcsBase;
                    tcsTex.Position = basePos; tcsTex.Size = baseSz; tcsTex.Heading = drawLayout.gRot;
                    tcsTex.Color = Color.FromArgb(drawLayout.gAlpha, 255, 255, 255);
                    tcsTex.Draw();
                }

                _tickState = "Calculating Implicit Pivot Mathematical Needle Array";
                // The exponent bends the RPM-to-angle mapping. RPM 0.5 with factor 2 gives ratio
                // 0.25, and with start −120 and end 120 the angle is −60. RPM can reach 1.5, so
                // the angle is then limited to the end angle in whichever direction the arc runs.
                float nLinearRatio = (float)Math.Pow(s_rpmSmooth, drawLayout.nLinearFactor);
                float angleInterpolated = Lerp(drawLayout.nStartAngle, drawLayout.nEndAngle, nLinearRatio);
                angleInterpolated = drawLayout.nEndAngle >= drawLayout.nStartAngle ? Math.Min(angleInterpolated, drawLayout.nEndAngle) : Math.Max(angleInterpolated, drawLayout.nEndAngle);

                // At redline, meaning a raw target of 0.98 or more outside a sweep, the needle is
                // pinned to the end angle. It is pulled back by a non-negative wobble made of two
                // sines, so it never passes the end.
                if (rawTargetRpm >= 0.98f && !isSweeping)
                {
                    angleInterpolated = drawLayout.nEndAngle;
                    float wobbleT = Game.GameTime / 1000f * drawLayout.wobbleSpeed;
                    float wobbleMath = (float)(Math.Sin(wobbleT) * 0.5 + Math.Sin(wobbleT * 2.1) * 0.5)
                                       * drawLayout.wobbleAmp;
                    angleInterpolated -= Math.Abs(wobbleMath);
                }

                float targetX;
                float targetY;

                // Places the needle on a circle through the start and end points. The pivot c
                // solves end = c + R(α)(start − c), where α is the full sweep angle. The 2×2
                // system has determinant 2 − 2cos α, which xc and yc invert. The start point is
                // then rotated about c by the current angle minus the start angle. For α = 180,
                // start (100,0) and end (−100,0), the pivot is (0,0).
                float legacyAlpha = drawLayout.nEndAngle - drawLayout.nStartAngle;
                // With a sweep angle of 0.1 degree or less, or one where the determinant is zero,
                // there is no single pivot. The needle then moves in a straight line from start to
                // end using the same ratio.
                if (Math.Abs(legacyAlpha) > 0.1f)
                {
                    float alphaRad = legacyAlpha * (float)Math.PI / 180f;
                    float cosA = (float)Math.Cos(alphaRad);
                    float sinA = (float)Math.Sin(alphaRad);
                    float denom = (2.0f - (2.0f * cosA));

                    if (denom != 0f)
                    {
                        float x0 = drawLayout.nStartX;
                        float y0 = drawLayout.nStartY;
                        float xn = drawLayout.nEndX;
                        float yn = drawLayout.nEndY;

                        float upX = xn - (x0 * cosA - y0 * sinA);
                        float upY = yn - (x0 * sinA + y0 * cosA);

                        float xc = ((1.0f - cosA) * upX - sinA * upY) / denom;
                        float yc = (sinA * upX + (1.0f - cosA) * upY) / denom;

                        float thetaRad = (angleInterpolated - drawLayout.nStartAngle) * (float)Math.PI / 180f;
                        float cosT = (float)Math.Cos(thetaRad);
                        float sinT = (float)Math.Sin(thetaRad);

                        float diffX = x0 - xc;
                        float diffY = y0 - yc;

                        targetX = xc + (diffX * cosT - diffY * sinT);
                        targetY = yc + (diffX * sinT + diffY * cosT);
                    }
                    else
                    {
                        targetX = Lerp(drawLayout.nStartX, drawLayout.nEndX, nLinearRatio);
                        targetY = Lerp(drawLayout.nStartY, drawLayout.nEndY, nLinearRatio);
                    }
                }
                else
                {
                    targetX = Lerp(drawLayout.nStartX, drawLayout.nEndX, nLinearRatio);
                    targetY = Lerp(drawLayout.nStartY, drawLayout.nEndY, nLinearRatio);
                }

                // The needle point is computed in layout space, then passed through master scale
                // and offset like the other layers.
                float nx = GetScaledX(drawLayout, targetX);
                float ny = GetScaledY(drawLayout, targetY);
                float nsSize = GetScaledSize(drawLayout, drawLayout.nSize);

                texNeedle.Position = new PointF(nx - (nsSize / 2f), ny - (nsSize / 2f));
                texNeedle.Size = new SizeF(nsSize, nsSize);
                texNeedle.Heading = angleInterpolated;
                // The needle turns red at redline only when nColorChange is set. The hub below
                // turns red at redline every time.
                texNeedle.Color = (drawLayout.nColorChange && rawTargetRpm >= 0.98f && !isSweeping) ?
                                   Color.FromArgb(drawLayout.nAlpha, 255, 60, 60) :
                                   Color.FromArgb(drawLayout.nAlpha, 255, 255, 255);
                texNeedle.Draw();

                float cx = GetScaledX(drawLayout, drawLayout.cX);
                float cy = GetScaledY(drawLayout, drawLayout.cY);
                float csSize = GetScaledSize(drawLayout, drawLayout.cSize);

                texCenter.Position = new PointF(cx - (csSize / 2f), cy - (csSize / 2f));
                texCenter.Size = new SizeF(csSize, csSize);
                texCenter.Heading = drawLayout.cRot;
                texCenter.Color = (rawTargetRpm >= 0.98f && !isSweeping) ?
                                   Color.FromArgb(drawLayout.cAlpha, 255, 60, 60) :
                                   Color.FromArgb(drawLayout.cAlpha, 255, 255, 255);
                texCenter.Draw();

                _tickState = "Rendering Gear and Speed Information";
                // The gear is shown only with the ignition on or during a sweep.
                if (engineToggled || isSweeping)
                {
                    string gearName = "N";
                    // Gear 0 shows R when moving and N otherwise. A forward gear shows N below 1
                    // displayed unit of speed, and gears above 7 show as 7.
                    if (v.CurrentGear == 0)
                    {
                        gearName = v.Speed > 0.1f ? "R" : "N";
                    }
                    else
                    {
                        gearName = s_speedSmooth < 1f ? "N" : Math.Min(v.CurrentGear, 7).ToString();
                    }

                    float gx = GetScaledX(drawLayout, drawLayout.gearX);
                    float gy = GetScaledY(drawLayout, drawLayout.gearY);
                    float gsSize = GetScaledSize(drawLayout, drawLayout.gearSize);

                    if (texGears.TryGetValue(gearName, out ScaledTexture gearTexture))
                    {
                        gearTexture.Position = new PointF(gx - (gsSize / 2f), gy - (gsSize / 2f));
                        gearTexture.Size = new SizeF(gsSize, gsSize);
                        gearTexture.Color = Color.FromArgb(drawLayout.gearAlpha, 255, 255, 255);
                        gearTexture.Draw();
                    }
                }

                // The speed is truncated and zero-padded to three characters: 47.8 becomes "047".
                int spdInt = (int)s_speedSmooth;
                string spdStr = spdInt.ToString("D3");

                float textY = GetScaledY(drawLayout, drawLayout.speedY);
                float textBaseX = GetScaledX(drawLayout, drawLayout.speedX);
                float textScale = drawLayout.speedScale * drawLayout.globalScale;
                float textSpacing = GetScaledSize(drawLayout, drawLayout.speedSpacing);

                // Hundreds sit left of speedX, tens on it and units to its right, one spacing
                // apart.
                float[] xOffsets = { -textSpacing, 0.0f, textSpacing };

                for (int i = 0; i < 3; i++)
                {
                    // Leading zeros are drawn at half opacity. For 47 only the first digit is dim,
                    // and for 0 all three are.
                    bool leadingZero = false;
                    if (spdInt == 0) leadingZero = true;
                    else if (spdInt < 10 && i < 2) leadingZero = true;
                    else if (spdInt < 100 && i == 0) leadingZero = true;

                    int currentTextAlpha = leadingZero ? (drawLayout.speedAlpha / 2) : drawLayout.speedAlpha;
                    // A character minus '0' gives the digit value. Anything outside 0 to 9 is
                    // skipped.
                    int digitVal = spdStr[i] - '0';

                    if (digitVal >= 0 && digitVal <= 9)
                    {
                        ScaledText el = speedDigitElements[i];
                        el.Position = new PointF(textBaseX + xOffsets[i], textY);
                        el.Text = DigitStrings[digitVal];
                        el.Scale = textScale;
                        el.Color = Color.FromArgb(currentTextAlpha, 255, 255, 255);
                        el.Draw();
                    }
                }

                _tickState = "Idle";
            }
            catch (Exception ex)
            {
                // Sets the flag that stops all later ticks, and logs the phase label written
                // before the failure.
                _hasCrashed = true;
                PRIBEVIOLog.LogError("Engine halted. Crash detected during internal logic state: [" + _tickState + "]", ex);
            }
        }

        // ==================== KEYBOARD ====================
        private void OnKeyDown(object sender, KeyEventArgs e)
        {
            try
            {
                // F11 toggles the menu whether or not the master switch is on or the player is in
                // a vehicle.
                if (e.KeyCode == Keys.F11)
                {
                    mainMenu.Visible = !mainMenu.Visible;
                }

                if (!masterEnable) return;
                // The other keys need the master switch on and the player inside the tracked
                // vehicle.
                if (lastVehicle == null || !lastVehicle.Exists() || !Game.Player.Character.IsInVehicle()) return;

                // The engine key works only in manual mode and not during the sweep wait or the
                // sweep. With the ignition off it opens a 1000 ms start window that the tick
                // completes. With the ignition on it clears the ignition, and the tick then keeps
                // the engine off.
                if (e.KeyCode == engineKey && !isSweeping && !isWaitingToSweep && enableManualEngineControl)
                {
                    if (!engineToggled && !isStarting)
                    {
                        isStarting = true;
                        engineStartTime = Game.GameTime + 1000;
                        Function.Call(Hash.SET_VEHICLE_ENGINE_ON, lastVehicle, true, false, true);
                    }
                    else if (engineToggled)
                    {
                        engineToggled = false;
                        Function.Call(Hash.SET_VEHICLE_ENGINE_ON, lastVehicle, false, true, true);
                    }
                }

                // The assist toggles respond only with car control enabled. Each one shows a
                // notification and saves the settings.
                if (globalCarControl)
                {
                    if (e.KeyCode == keyABS)
                    {
                        absEnabled = !absEnabled;
                        string mTag = absEnabled ? (absMode == 0 ? "SLIM" : "AGGRESSIVE") : "DISABLED";
                        Notification.Show("ABS: ~g~" + mTag);
                        SaveAllSettings();
                    }
                    if (e.KeyCode == keyLC)
                    {
                        lcEnabled = !lcEnabled;
                        Notification.Show("Launch Control: " + (lcEnabled ? "~g~ON" : "~r~OFF"));
                        SaveAllSettings();
                    }
                    if (e.KeyCode == keyTCS)
                    {
                        tcsEnabled = !tcsEnabled;
                        Notification.Show("Traction Control: " + (tcsEnabled ? "~g~ON" : "~r~OFF"));
                        SaveAllSettings();
                    }
                    if (manualReverseEnabled && e.KeyCode == keyReverseToggle)
                    {
                        isReverseMode = !isReverseMode;
                        Notification.Show("Manual Reverse: " + (isReverseMode ? "~g~ENGAGED" : "~r~DISENGAGED"));
                        SaveAllSettings();
                    }
                }
            }
            catch (Exception ex)
            {
                PRIBEVIOLog.LogError("Crash detected during KeyDown event processing", ex);
            }
        }

        // ==================== ABORT ====================
        private void OnAborted(object sender, EventArgs e)
        {
            try
            {
                PRIBEVIOLog.Log("PRIBEVIO Terminated/Aborted.");
                // On abort, the menus are hidden and the last vehicle gets its full torque back.
                pool.HideAll();
                if (lastVehicle != null && lastVehicle.Exists())
                {
                    lastVehicle.EngineTorqueMultiplier = 1f;
                }
            }
            catch (Exception ex)
            {
                PRIBEVIOLog.LogError("Crash detected during script termination phase", ex);
            }
        }
    }
}
