/*
 * Keeps each numeric entry box on this form in step with its paired trcBr_ slider. Every handler
 * answers a NumericUpDown ValueChanged event by passing three things to
 * SetTrackBar_SynchronizationValue: the box's Value converted to double, the box's DecimalPlaces,
 * and the matching slider. All handlers are gated by the shared MBVariable.AllEvntEnb flag, so
 * values written to a box while that flag is false do not reach this helper. Each handler passes
 * its slider by ref through a local copy and then stores the local back into the form member. The
 * handlers differ only in which box and slider they pair.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace D9001D
{
    [DesignerGenerated()]
    public partial class MainFrm_TJ509TMK2 : Form
    {
        /// <summary>
        /// Pairs nmUpDown_GensetReactivePowerRate with trcBr_GensetReactivePowerRate. The same four
        /// steps repeat in every handler below, so any change to the pattern has to be made in each
        /// one.
        /// </summary>
        private void nmUpDown_GensetReactivePowerRate_ValueChanged(object sender, EventArgs e)
        {
            // ValueChanged fires for changes made in code as well as by the user. When this shared
            // flag is false the handler does nothing at all, and no later event replays the
            // skipped change.
            if (MBVariable.AllEvntEnb)
            {
                // A ref argument needs a variable, so the slider reference goes through this
                // local. The helper may read it or replace it.
                TrackBar trackBar = trcBr_GensetReactivePowerRate;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GensetReactivePowerRate.Value), nmUpDown_GensetReactivePowerRate.DecimalPlaces);
                // Writing the local back puts any slider reference the helper assigned into the
                // form member. If the helper leaves it unchanged, this stores the same reference
                // again.
                trcBr_GensetReactivePowerRate = trackBar;
            }
        }

        /// <summary>
        /// Sends MasterChangeDelay box changes to its slider. A value of 5 with DecimalPlaces 0
        /// reaches the helper as 5.0 and 0.
        /// </summary>
        private void nmUpDown_MasterChangeDelay_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_MasterChangeDelay;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_MasterChangeDelay.Value), nmUpDown_MasterChangeDelay.DecimalPlaces);
                trcBr_MasterChangeDelay = trackBar;
            }
        }

        /// <summary>
        /// Mirrors the MultiGensetStartUpPower box onto its slider. WinForms raises ValueChanged
        /// only when Value actually differs, so re-entering the same number never calls the helper.
        /// </summary>
        private void nmUpDown_MultiGensetStartUpPower_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_MultiGensetStartUpPower;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_MultiGensetStartUpPower.Value), nmUpDown_MultiGensetStartUpPower.DecimalPlaces);
                trcBr_MultiGensetStartUpPower = trackBar;
            }
        }

        /// <summary>
        /// Keeps trcBr_DeadBusbarLimit in step with its box. The value and its DecimalPlaces travel
        /// together, so a box showing 7.5 with one place gives the helper 7.5 and 1.
        /// </summary>
        private void nmUpDown_DeadBusbarLimit_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_DeadBusbarLimit;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_DeadBusbarLimit.Value), nmUpDown_DeadBusbarLimit.DecimalPlaces);
                trcBr_DeadBusbarLimit = trackBar;
            }
        }

        /// <summary>
        /// Hands PhaseGlobalGain box changes to the shared helper along with trcBr_PhaseGlobalGain,
        /// behind the same flag as every other handler here.
        /// </summary>
        private void nmUpDown_PhaseGlobalGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_PhaseGlobalGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_PhaseGlobalGain.Value), nmUpDown_PhaseGlobalGain.DecimalPlaces);
                trcBr_PhaseGlobalGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the PhasePGain box and slider. If the helper throws, the write-back step is
        /// skipped and the form member keeps its previous slider reference.
        /// </summary>
        private void nmUpDown_PhasePGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_PhasePGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_PhasePGain.Value), nmUpDown_PhasePGain.DecimalPlaces);
                trcBr_PhasePGain = trackBar;
            }
        }

        /// <summary>
        /// Syncs trcBr_PhaseIGain from its box. A value set while the flag is false is not passed
        /// on here until the box changes again with the flag true.
        /// </summary>
        private void nmUpDown_PhaseIGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_PhaseIGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_PhaseIGain.Value), nmUpDown_PhaseIGain.DecimalPlaces);
                trcBr_PhaseIGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the PhaseDGain box and slider. The handler reads its own named box rather than
        /// sender, so it always uses nmUpDown_PhaseDGain whichever control raised the event.
        /// </summary>
        private void nmUpDown_PhaseDGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_PhaseDGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_PhaseDGain.Value), nmUpDown_PhaseDGain.DecimalPlaces);
                trcBr_PhaseDGain = trackBar;
            }
        }

        /// <summary>
        /// Sends FrequencyGGain box changes to trcBr_FrequencyGGain. Neither sender nor e is used.
        /// </summary>
        private void nmUpDown_FrequencyGGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_FrequencyGGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_FrequencyGGain.Value), nmUpDown_FrequencyGGain.DecimalPlaces);
                trcBr_FrequencyGGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the FrequencyPGain box and slider. The value is read when the event runs, so it is
        /// the box's current Value at that moment.
        /// </summary>
        private void nmUpDown_FrequencyPGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_FrequencyPGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_FrequencyPGain.Value), nmUpDown_FrequencyPGain.DecimalPlaces);
                trcBr_FrequencyPGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the FrequencyIGain box and slider. Raising DecimalPlaces from 1 to 3 at run time
        /// changes the second argument on the next call from 1 to 3.
        /// </summary>
        private void nmUpDown_FrequencyIGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_FrequencyIGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_FrequencyIGain.Value), nmUpDown_FrequencyIGain.DecimalPlaces);
                trcBr_FrequencyIGain = trackBar;
            }
        }

        /// <summary>
        /// Sends FrequencyDGain changes to its slider. A box value of 0 still calls the helper,
        /// with 0.0 and the box's DecimalPlaces.
        /// </summary>
        private void nmUpDown_FrequencyDGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_FrequencyDGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_FrequencyDGain.Value), nmUpDown_FrequencyDGain.DecimalPlaces);
                trcBr_FrequencyDGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs VoltageGGain with trcBr_VoltageGGain. The flag test comes first, so with the flag
        /// false the slider member is not even read.
        /// </summary>
        private void nmUpDown_VoltageGGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_VoltageGGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_VoltageGGain.Value), nmUpDown_VoltageGGain.DecimalPlaces);
                trcBr_VoltageGGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the VoltagePGain box and slider. A negative box value such as -2.5 is passed
        /// through unchanged as -2.5.
        /// </summary>
        private void nmUpDown_VoltagePGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_VoltagePGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_VoltagePGain.Value), nmUpDown_VoltagePGain.DecimalPlaces);
                trcBr_VoltagePGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the VoltageIGain box and slider. Converting a value of 1.25 with DecimalPlaces 2
        /// gives the helper 1.25 and 2.
        /// </summary>
        private void nmUpDown_VoltageIGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_VoltageIGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_VoltageIGain.Value), nmUpDown_VoltageIGain.DecimalPlaces);
                trcBr_VoltageIGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the VoltageDGain box and slider. Like the others, this handler performs exactly
        /// one helper call per raised event while the flag is true.
        /// </summary>
        private void nmUpDown_VoltageDGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_VoltageDGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_VoltageDGain.Value), nmUpDown_VoltageDGain.DecimalPlaces);
                trcBr_VoltageDGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the NominalFrequencyGGain box and slider. The local is written back to the member
        /// only after the helper returns, so the member never holds a half-updated reference.
        /// </summary>
        private void nmUpDown_NominalFrequencyGGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_NominalFrequencyGGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_NominalFrequencyGGain.Value), nmUpDown_NominalFrequencyGGain.DecimalPlaces);
                trcBr_NominalFrequencyGGain = trackBar;
            }
        }

        /// <summary>
        /// Sends NominalFrequencyPGain box changes to trcBr_NominalFrequencyPGain, using the shared
        /// flag and helper.
        /// </summary>
        private void nmUpDown_NominalFrequencyPGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_NominalFrequencyPGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_NominalFrequencyPGain.Value), nmUpDown_NominalFrequencyPGain.DecimalPlaces);
                trcBr_NominalFrequencyPGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the NominalFrequencyIGain box and slider. A value of 3 shown with two places
        /// reaches the helper as 3.0 and 2.
        /// </summary>
        private void nmUpDown_NominalFrequencyIGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_NominalFrequencyIGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_NominalFrequencyIGain.Value), nmUpDown_NominalFrequencyIGain.DecimalPlaces);
                trcBr_NominalFrequencyIGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the NominalFrequencyDGain box and slider. Only this slider member can be
        /// reassigned by this handler.
        /// </summary>
        private void nmUpDown_NominalFrequencyDGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_NominalFrequencyDGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_NominalFrequencyDGain.Value), nmUpDown_NominalFrequencyDGain.DecimalPlaces);
                trcBr_NominalFrequencyDGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the NominalVoltageGGain box and slider. Because of the flag gate, loading a value
        /// into this box in code with the flag cleared does not involve the helper.
        /// </summary>
        private void nmUpDown_NominalVoltageGGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_NominalVoltageGGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_NominalVoltageGGain.Value), nmUpDown_NominalVoltageGGain.DecimalPlaces);
                trcBr_NominalVoltageGGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the NominalVoltagePGain box and slider. DecimalPlaces comes from the same box as
        /// the value, so the two arguments always describe the same control.
        /// </summary>
        private void nmUpDown_NominalVoltagePGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_NominalVoltagePGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_NominalVoltagePGain.Value), nmUpDown_NominalVoltagePGain.DecimalPlaces);
                trcBr_NominalVoltagePGain = trackBar;
            }
        }

        /// <summary>
        /// Sends NominalVoltageIGain box changes to its slider, converting decimal to double first.
        /// </summary>
        private void nmUpDown_NominalVoltageIGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_NominalVoltageIGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_NominalVoltageIGain.Value), nmUpDown_NominalVoltageIGain.DecimalPlaces);
                trcBr_NominalVoltageIGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the NominalVoltageDGain box and slider. A value like 12.345 with DecimalPlaces 3
        /// gives the helper 12.345 and 3.
        /// </summary>
        private void nmUpDown_NominalVoltageDGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_NominalVoltageDGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_NominalVoltageDGain.Value), nmUpDown_NominalVoltageDGain.DecimalPlaces);
                trcBr_NominalVoltageDGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs GovernorOutLowLimit with its slider. This handler does not compare the value
        /// against GovernorOutHighLimit; each box is synced on its own.
        /// </summary>
        private void nmUpDown_GovernorOutLowLimit_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_GovernorOutLowLimit;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GovernorOutLowLimit.Value), nmUpDown_GovernorOutLowLimit.DecimalPlaces);
                trcBr_GovernorOutLowLimit = trackBar;
            }
        }

        /// <summary>
        /// Pairs the GovernorOutHighLimit box and slider. It works independently of the low-limit
        /// handler, and no ordering between them is enforced here.
        /// </summary>
        private void nmUpDown_GovernorOutHighLimit_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_GovernorOutHighLimit;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GovernorOutHighLimit.Value), nmUpDown_GovernorOutHighLimit.DecimalPlaces);
                trcBr_GovernorOutHighLimit = trackBar;
            }
        }

        /// <summary>
        /// Sends GovernorOutRestPoint changes to trcBr_GovernorOutRestPoint through the shared
        /// helper.
        /// </summary>
        private void nmUpDown_GovernorOutRestPoint_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_GovernorOutRestPoint;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GovernorOutRestPoint.Value), nmUpDown_GovernorOutRestPoint.DecimalPlaces);
                trcBr_GovernorOutRestPoint = trackBar;
            }
        }

        /// <summary>
        /// Pairs the GovernorOutDroop box and slider. The ref round trip allows the helper to hand
        /// back a different slider instance.
        /// </summary>
        private void nmUpDown_GovernorOutDroop_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_GovernorOutDroop;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GovernorOutDroop.Value), nmUpDown_GovernorOutDroop.DecimalPlaces);
                trcBr_GovernorOutDroop = trackBar;
            }
        }

        /// <summary>
        /// Pairs AVROutLowLimit with its slider. Like the governor limits, its value is not checked
        /// against the matching high limit here.
        /// </summary>
        private void nmUpDown_AVROutLowLimit_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_AVROutLowLimit;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_AVROutLowLimit.Value), nmUpDown_AVROutLowLimit.DecimalPlaces);
                trcBr_AVROutLowLimit = trackBar;
            }
        }

        /// <summary>
        /// Pairs the AVROutHighLimit box and slider. The flag is read at the moment the event
        /// fires, so toggling it later has no effect on an earlier change.
        /// </summary>
        private void nmUpDown_AVROutHighLimit_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_AVROutHighLimit;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_AVROutHighLimit.Value), nmUpDown_AVROutHighLimit.DecimalPlaces);
                trcBr_AVROutHighLimit = trackBar;
            }
        }

        /// <summary>
        /// Sends AVROutRestPoint box changes to its slider along with the box's DecimalPlaces.
        /// </summary>
        private void nmUpDown_AVROutRestPoint_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_AVROutRestPoint;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_AVROutRestPoint.Value), nmUpDown_AVROutRestPoint.DecimalPlaces);
                trcBr_AVROutRestPoint = trackBar;
            }
        }

        /// <summary>
        /// Pairs the AVROutDroop box and slider. A value of 4.0 with one place reaches the helper
        /// as 4.0 and 1.
        /// </summary>
        private void nmUpDown_AVROutDroop_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_AVROutDroop;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_AVROutDroop.Value), nmUpDown_AVROutDroop.DecimalPlaces);
                trcBr_AVROutDroop = trackBar;
            }
        }

        /// <summary>
        /// Pairs the SoftTransferTimer box and slider. The value is passed on without any unit
        /// conversion or scaling in this handler.
        /// </summary>
        private void nmUpDown_SoftTransferTimer_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_SoftTransferTimer;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_SoftTransferTimer.Value), nmUpDown_SoftTransferTimer.DecimalPlaces);
                trcBr_SoftTransferTimer = trackBar;
            }
        }

        /// <summary>
        /// Sends kWRamp box changes to trcBr_kWRamp, gated by MBVariable.AllEvntEnb.
        /// </summary>
        private void nmUpDown_kWRamp_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kWRamp;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kWRamp.Value), nmUpDown_kWRamp.DecimalPlaces);
                trcBr_kWRamp = trackBar;
            }
        }

        /// <summary>
        /// Pairs the kVArRamp box and slider. It is separate from the kWRamp handler, so changing
        /// one never calls the helper for the other.
        /// </summary>
        private void nmUpDown_kVArRamp_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kVArRamp;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kVArRamp.Value), nmUpDown_kVArRamp.DecimalPlaces);
                trcBr_kVArRamp = trackBar;
            }
        }

        /// <summary>
        /// Pairs the RampOnHighLimit box and slider. This handler does not compare it against
        /// RampOffLowLimit.
        /// </summary>
        private void nmUpDown_RampOnHighLimit_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_RampOnHighLimit;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_RampOnHighLimit.Value), nmUpDown_RampOnHighLimit.DecimalPlaces);
                trcBr_RampOnHighLimit = trackBar;
            }
        }

        /// <summary>
        /// Pairs the RampOffLowLimit box and slider, independent of the RampOnHighLimit handler
        /// above.
        /// </summary>
        private void nmUpDown_RampOffLowLimit_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_RampOffLowLimit;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_RampOffLowLimit.Value), nmUpDown_RampOffLowLimit.DecimalPlaces);
                trcBr_RampOffLowLimit = trackBar;
            }
        }

        /// <summary>
        /// Pairs the kWShareGGain box and slider. A value of 0.5 with DecimalPlaces 1 reaches the
        /// helper as 0.5 and 1.
        /// </summary>
        private void nmUpDown_kWShareGGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kWShareGGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kWShareGGain.Value), nmUpDown_kWShareGGain.DecimalPlaces);
                trcBr_kWShareGGain = trackBar;
            }
        }

        /// <summary>
        /// Sends kWSharePGain changes to its slider using the same local-copy-and-write-back steps.
        /// </summary>
        private void nmUpDown_kWSharePGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kWSharePGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kWSharePGain.Value), nmUpDown_kWSharePGain.DecimalPlaces);
                trcBr_kWSharePGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the kWShareIGain box and slider. A thrown exception from the helper propagates out
        /// of this event handler without any catch here.
        /// </summary>
        private void nmUpDown_kWShareIGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kWShareIGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kWShareIGain.Value), nmUpDown_kWShareIGain.DecimalPlaces);
                trcBr_kWShareIGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the kWShareDGain box and slider, the last of the four kWShare handlers.
        /// </summary>
        private void nmUpDown_kWShareDGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kWShareDGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kWShareDGain.Value), nmUpDown_kWShareDGain.DecimalPlaces);
                trcBr_kWShareDGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the kVArShareGGain box and slider, which mirror the kWShare group but touch only
        /// the kVArShare sliders.
        /// </summary>
        private void nmUpDown_kVArShareGGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kVArShareGGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kVArShareGGain.Value), nmUpDown_kVArShareGGain.DecimalPlaces);
                trcBr_kVArShareGGain = trackBar;
            }
        }

        /// <summary>
        /// Sends kVArSharePGain box changes to trcBr_kVArSharePGain.
        /// </summary>
        private void nmUpDown_kVArSharePGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kVArSharePGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kVArSharePGain.Value), nmUpDown_kVArSharePGain.DecimalPlaces);
                trcBr_kVArSharePGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the kVArShareIGain box and slider. Repeated identical values raise no event, so
        /// the helper is not called again.
        /// </summary>
        private void nmUpDown_kVArShareIGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kVArShareIGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kVArShareIGain.Value), nmUpDown_kVArShareIGain.DecimalPlaces);
                trcBr_kVArShareIGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the kVArShareDGain box and slider, closing the kVArShare group.
        /// </summary>
        private void nmUpDown_kVArShareDGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_kVArShareDGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_kVArShareDGain.Value), nmUpDown_kVArShareDGain.DecimalPlaces);
                trcBr_kVArShareDGain = trackBar;
            }
        }

        /// <summary>
        /// Pairs the LoadManagmentInhibitDelay box and slider, using the member names exactly as
        /// spelled.
        /// </summary>
        private void nmUpDown_LoadManagmentInhibitDelay_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_LoadManagmentInhibitDelay;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_LoadManagmentInhibitDelay.Value), nmUpDown_LoadManagmentInhibitDelay.DecimalPlaces);
                trcBr_LoadManagmentInhibitDelay = trackBar;
            }
        }

        /// <summary>
        /// Pairs the GensetDelayedStart box and slider. A delay of 10 with no decimal places
        /// reaches the helper as 10.0 and 0.
        /// </summary>
        private void nmUpDown_GensetDelayedStart_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_GensetDelayedStart;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GensetDelayedStart.Value), nmUpDown_GensetDelayedStart.DecimalPlaces);
                trcBr_GensetDelayedStart = trackBar;
            }
        }

        /// <summary>
        /// Sends GensetQuickStart changes to its slider through the shared helper.
        /// </summary>
        private void nmUpDown_GensetQuickStart_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_GensetQuickStart;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GensetQuickStart.Value), nmUpDown_GensetQuickStart.DecimalPlaces);
                trcBr_GensetQuickStart = trackBar;
            }
        }

        /// <summary>
        /// Pairs the GensetDelayedStop box and slider. It does not depend on the GensetDelayedStart
        /// handler.
        /// </summary>
        private void nmUpDown_GensetDelayedStop_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_GensetDelayedStop;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GensetDelayedStop.Value), nmUpDown_GensetDelayedStop.DecimalPlaces);
                trcBr_GensetDelayedStop = trackBar;
            }
        }

        /// <summary>
        /// Pairs the GensetRunStopDelay box and slider. The flag gate applies here as it does
        /// everywhere else.
        /// </summary>
        private void nmUpDown_GensetRunStopDelay_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_GensetRunStopDelay;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_GensetRunStopDelay.Value), nmUpDown_GensetRunStopDelay.DecimalPlaces);
                trcBr_GensetRunStopDelay = trackBar;
            }
        }

        /// <summary>
        /// Pairs PeakLoppingMaxMainsPower with its slider, using the member names as spelled.
        /// </summary>
        private void nmUpDown_PeakLoppingMaxMainsPower_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_PeakLoppingMaxMainsPower;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_PeakLoppingMaxMainsPower.Value), nmUpDown_PeakLoppingMaxMainsPower.DecimalPlaces);
                trcBr_PeakLoppingMaxMainsPower = trackBar;
            }
        }

        /// <summary>
        /// Pairs the PeakLoppingStartPower box and slider. It is not checked against the stop power
        /// handled next.
        /// </summary>
        private void nmUpDown_PeakLoppingStartPower_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_PeakLoppingStartPower;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_PeakLoppingStartPower.Value), nmUpDown_PeakLoppingStartPower.DecimalPlaces);
                trcBr_PeakLoppingStartPower = trackBar;
            }
        }

        /// <summary>
        /// Pairs the PeakLoppingStopPower box and slider, independent of the start power box.
        /// </summary>
        private void nmUpDown_PeakLoppingStopPower_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_PeakLoppingStopPower;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_PeakLoppingStopPower.Value), nmUpDown_PeakLoppingStopPower.DecimalPlaces);
                trcBr_PeakLoppingStopPower = trackBar;
            }
        }

        /// <summary>
        /// Sends PeakLoppingDelay changes to trcBr_PeakLoppingDelay together with its
        /// DecimalPlaces.
        /// </summary>
        private void nmUpDown_PeakLoppingDelay_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_PeakLoppingDelay;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_PeakLoppingDelay.Value), nmUpDown_PeakLoppingDelay.DecimalPlaces);
                trcBr_PeakLoppingDelay = trackBar;
            }
        }

        /// <summary>
        /// Pairs the MainsActivePowerRate box and slider. A value of 100 with DecimalPlaces 0 gives
        /// the helper 100.0 and 0.
        /// </summary>
        private void nmUpDown_MainsActivePowerRate_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_MainsActivePowerRate;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_MainsActivePowerRate.Value), nmUpDown_MainsActivePowerRate.DecimalPlaces);
                trcBr_MainsActivePowerRate = trackBar;
            }
        }

        /// <summary>
        /// Pairs the MainsReactivePowerRate box and slider, separate from the active-power one.
        /// </summary>
        private void nmUpDown_MainsReactivePowerRate_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_MainsReactivePowerRate;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_MainsReactivePowerRate.Value), nmUpDown_MainsReactivePowerRate.DecimalPlaces);
                trcBr_MainsReactivePowerRate = trackBar;
            }
        }

        /// <summary>
        /// Pairs the ExportedPower box and slider. A negative value, if the box allows one, is
        /// passed through as is.
        /// </summary>
        private void nmUpDown_ExportedPower_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_ExportedPower;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_ExportedPower.Value), nmUpDown_ExportedPower.DecimalPlaces);
                trcBr_ExportedPower = trackBar;
            }
        }

        /// <summary>
        /// Pairs the FixedkWGGain box and slider, the last handler in the file, following the same
        /// gate, ref copy and write-back as all the others.
        /// </summary>
        private void nmUpDown_FixedkWGGain_ValueChanged(object sender, EventArgs e)
        {
            if (MBVariable.AllEvntEnb)
            {
                TrackBar trackBar = trcBr_FixedkWGGain;
                SetTrackBar_SynchronizationValue(ref trackBar, Convert.ToDouble(nmUpDown_FixedkWGGain.Value), nmUpDown_FixedkWGGain.DecimalPlaces);
                trcBr_FixedkWGGain = trackBar;
            }
        }
    }
}
