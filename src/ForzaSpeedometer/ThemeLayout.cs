/*
 * Holds one named set of HUD layout numbers and moves them to and from a ScriptSettings, using the
 * layout's name as the section for every key. Load reads each field with a fallback default, and
 * Save writes the same keys back, so a saved section loads back unchanged. Neither method calls
 * Save on the settings object, so writing to disk is left to the caller.
 */
using GTA;

namespace ForzaSpeedometer
{
    public class ThemeLayout
    {
        /// <summary>
        /// Used as the settings section name in Load and Save, so each instance reads and writes
        /// only its own section.
        /// </summary>
        public string Name;

        // Globals
        public float globalOffsetX, globalOffsetY, globalScale;

        // Gauge
        public float gX, gY, gSize, gRot;
        /// <summary>
        /// Alpha values are ints that default to 255 on load. Load does not clamp them to any
        /// range.
        /// </summary>
        public int gAlpha;

        // Needle
        public float nStartX, nStartY, nEndX, nEndY, nSize, nStartAngle, nEndAngle;
        public int nAlpha;
        public bool nColorChange;
        /// <summary>
        /// These are needle motion tuning values. On load they default to 1.0, 1.0, 2 and 50
        /// respectively.
        /// </summary>
        public float sweepTargetRpm, nLinearFactor, wobbleAmp, wobbleSpeed;

        // Center
        public float cX, cY, cSize, cRot;
        public int cAlpha;

        // Gear
        public float gearX, gearY, gearSize;
        public int gearAlpha;

        // Speed
        public float speedX, speedY, speedScale, speedSpacing;
        public int speedAlpha;

        public ThemeLayout(string name) { Name = name; }

        /// <summary>
        /// Missing keys fall back to defaults. These put the gauge, needle and center at (1650,
        /// 850), the gear just above at (1650, 815) and the speed at (1750, 900), with a global
        /// offset of 0 and a scale of 1.
        /// </summary>
        public void Load(ScriptSettings s)
        {
            globalOffsetX = s.GetValue<float>(Name, "Global_OffsetX", 0);
            globalOffsetY = s.GetValue<float>(Name, "Global_OffsetY", 0);
            globalScale = s.GetValue<float>(Name, "Global_Scale", 1);

            gX = s.GetValue<float>(Name, "Gauge_X", 1650); gY = s.GetValue<float>(Name, "Gauge_Y", 850);
            gSize = s.GetValue<float>(Name, "Gauge_Size", 350); gRot = s.GetValue<float>(Name, "Gauge_Rot", 0);
            gAlpha = s.GetValue<int>(Name, "Gauge_Alpha", 255);

            nStartX = s.GetValue<float>(Name, "Needle_StartX", 1650); nStartY = s.GetValue<float>(Name, "Needle_StartY", 850);
            nEndX = s.GetValue<float>(Name, "Needle_EndX", 1650); nEndY = s.GetValue<float>(Name, "Needle_EndY", 850);
            nSize = s.GetValue<float>(Name, "Needle_Size", 350);
            // By default the needle runs from -145 to 120, a span of 265.
            nStartAngle = s.GetValue<float>(Name, "Needle_StartAngle", -145); nEndAngle = s.GetValue<float>(Name, "Needle_EndAngle", 120);
            nAlpha = s.GetValue<int>(Name, "Needle_Alpha", 255); nColorChange = s.GetValue<bool>(Name, "Needle_ColorChange", true);
            sweepTargetRpm = s.GetValue<float>(Name, "Sweep_TargetRpm", 1.0f);
            nLinearFactor = s.GetValue<float>(Name, "Needle_LinearFactor", 1.0f);
            wobbleAmp = s.GetValue<float>(Name, "Needle_WobbleAmp", 2.0f);
            wobbleSpeed = s.GetValue<float>(Name, "Needle_WobbleSpeed", 50.0f);

            cX = s.GetValue<float>(Name, "Center_X", 1650); cY = s.GetValue<float>(Name, "Center_Y", 850);
            cSize = s.GetValue<float>(Name, "Center_Size", 120); cRot = s.GetValue<float>(Name, "Center_Rot", 0);
            cAlpha = s.GetValue<int>(Name, "Center_Alpha", 255);

            gearX = s.GetValue<float>(Name, "Gear_X", 1650); gearY = s.GetValue<float>(Name, "Gear_Y", 815);
            gearSize = s.GetValue<float>(Name, "Gear_Size", 60); gearAlpha = s.GetValue<int>(Name, "Gear_Alpha", 255);

            speedX = s.GetValue<float>(Name, "Speed_X", 1750); speedY = s.GetValue<float>(Name, "Speed_Y", 900);
            speedScale = s.GetValue<float>(Name, "Speed_Scale", 1.4f); speedSpacing = s.GetValue<float>(Name, "Speed_Spacing", 20);
            speedAlpha = s.GetValue<int>(Name, "Speed_Alpha", 255);
        }

        /// <summary>
        /// Writes every field Load reads, under the same key names, so changing a key means editing
        /// both methods.
        /// </summary>
        public void Save(ScriptSettings s)
        {
            s.SetValue(Name, "Global_OffsetX", globalOffsetX);
            s.SetValue(Name, "Global_OffsetY", globalOffsetY);
            s.SetValue(Name, "Global_Scale", globalScale);

            s.SetValue(Name, "Gauge_X", gX); s.SetValue(Name, "Gauge_Y", gY); s.SetValue(Name, "Gauge_Size", gSize); s.SetValue(Name, "Gauge_Rot", gRot); s.SetValue(Name, "Gauge_Alpha", gAlpha);

            s.SetValue(Name, "Needle_StartX", nStartX); s.SetValue(Name, "Needle_StartY", nStartY);
            s.SetValue(Name, "Needle_EndX", nEndX); s.SetValue(Name, "Needle_EndY", nEndY);
            s.SetValue(Name, "Needle_Size", nSize); s.SetValue(Name, "Needle_StartAngle", nStartAngle); s.SetValue(Name, "Needle_EndAngle", nEndAngle);
            s.SetValue(Name, "Needle_Alpha", nAlpha); s.SetValue(Name, "Needle_ColorChange", nColorChange);
            s.SetValue(Name, "Sweep_TargetRpm", sweepTargetRpm);
            s.SetValue(Name, "Needle_LinearFactor", nLinearFactor);
            s.SetValue(Name, "Needle_WobbleAmp", wobbleAmp);
            s.SetValue(Name, "Needle_WobbleSpeed", wobbleSpeed);

            s.SetValue(Name, "Center_X", cX); s.SetValue(Name, "Center_Y", cY); s.SetValue(Name, "Center_Size", cSize); s.SetValue(Name, "Center_Rot", cRot); s.SetValue(Name, "Center_Alpha", cAlpha);

            s.SetValue(Name, "Gear_X", gearX); s.SetValue(Name, "Gear_Y", gearY); s.SetValue(Name, "Gear_Size", gearSize); s.SetValue(Name, "Gear_Alpha", gearAlpha);

            s.SetValue(Name, "Speed_X", speedX); s.SetValue(Name, "Speed_Y", speedY); s.SetValue(Name, "Speed_Scale", speedScale); s.SetValue(Name, "Speed_Spacing", speedSpacing); s.SetValue(Name, "Speed_Alpha", speedAlpha);
        }
    }
}
