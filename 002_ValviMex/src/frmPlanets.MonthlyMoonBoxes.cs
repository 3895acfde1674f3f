/*
 * Wraps four text boxes and a set of moon-phase picture boxes in properties whose setters move
 * event subscriptions from the old control to the new one. Each text box is wired to the same
 * three handlers for Enter, GotFocus and LostFocus. Each picture box is wired to a second shared
 * trio for those events, and ImgPhase_0 alone also gets a Click handler. Every accessor is marked
 * Synchronized, so reads and assignments contend for the form instance's lock. Because
 * subscription happens only in the setter, a control raises these handlers only after it has been
 * assigned through its property rather than straight to the backing field.
 */
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace ValviMex
{
	public partial class frmPlanets : Form
	{
		/// <summary>
		/// Text box property whose setter keeps the focus handlers attached to whichever control is
		/// currently stored, and only to that one.
		/// </summary>
		internal virtual TextBox txtLabel_3
		{
			// Synchronized on an instance accessor locks the whole form object, so this getter
			// waits on any other property accessor in this class that is running on another
			// thread.
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _txtLabel_3;
			}

			// The setter runs unhook, store, rehook in that order, so the previous control stops
			// reporting focus changes before the new one starts.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Detaching first means that re-assigning the same control leaves exactly one
				// subscription per event. Without it, assigning the same box twice would run each
				// handler twice per event.
				if (_txtLabel_3 != null)
				{
					_txtLabel_3.Enter -= txtLabel_0_Enter;
					_txtLabel_3.GotFocus -= txtLabel_6_GotFocus;
					_txtLabel_3.LostFocus -= txtLabelMoon_LostFocus;
				}

				// Assigning null is allowed: the old control is unhooked above, the field becomes
				// null, and the block below is skipped.
				_txtLabel_3 = value;
				if (_txtLabel_3 != null)
				{
					// In Windows Forms, Enter is raised before GotFocus when focus arrives, so
					// txtLabel_0_Enter runs ahead of txtLabel_6_GotFocus for the same focus
					// change.
					_txtLabel_3.Enter += txtLabel_0_Enter;
					_txtLabel_3.GotFocus += txtLabel_6_GotFocus;
					// LostFocus is raised last among the focus events when focus leaves, after
					// Leave and validation.
					_txtLabel_3.LostFocus += txtLabelMoon_LostFocus;
				}
			}
		}

		/// <summary>
		/// Same wiring as txtLabel_3: the same three handler methods are shared by every text box
		/// in this file.
		/// </summary>
		internal virtual TextBox txtLabel_2
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _txtLabel_2;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// For example, replacing box A with box B here removes three handlers from A and
				// adds three to B, so A goes silent even if it stays on the form.
				if (_txtLabel_2 != null)
				{
					_txtLabel_2.Enter -= txtLabel_0_Enter;
					_txtLabel_2.GotFocus -= txtLabel_6_GotFocus;
					_txtLabel_2.LostFocus -= txtLabelMoon_LostFocus;
				}

				_txtLabel_2 = value;
				if (_txtLabel_2 != null)
				{
					_txtLabel_2.Enter += txtLabel_0_Enter;
					_txtLabel_2.GotFocus += txtLabel_6_GotFocus;
					_txtLabel_2.LostFocus += txtLabelMoon_LostFocus;
				}
			}
		}

		/// <summary>
		/// Follows the same unhook, store, rehook pattern, so the rules for null and repeated
		/// assignment are the same as for the other text boxes.
		/// </summary>
		internal virtual TextBox txtLabel_1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _txtLabel_1;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Runs only when a control was stored earlier, so the first assignment skips
				// straight to storing the new value.
				if (_txtLabel_1 != null)
				{
					_txtLabel_1.Enter -= txtLabel_0_Enter;
					_txtLabel_1.GotFocus -= txtLabel_6_GotFocus;
					_txtLabel_1.LostFocus -= txtLabelMoon_LostFocus;
				}

				_txtLabel_1 = value;
				if (_txtLabel_1 != null)
				{
					_txtLabel_1.Enter += txtLabel_0_Enter;
					_txtLabel_1.GotFocus += txtLabel_6_GotFocus;
					_txtLabel_1.LostFocus += txtLabelMoon_LostFocus;
				}
			}
		}

		/// <summary>
		/// Despite the handler names, txtLabel_0_Enter and txtLabel_6_GotFocus are attached to this
		/// box and to the three boxes above alike.
		/// </summary>
		internal virtual TextBox txtLabel_0
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _txtLabel_0;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_txtLabel_0 != null)
				{
					_txtLabel_0.Enter -= txtLabel_0_Enter;
					_txtLabel_0.GotFocus -= txtLabel_6_GotFocus;
					_txtLabel_0.LostFocus -= txtLabelMoon_LostFocus;
				}

				// Between this store and the subscriptions below, a reader on another thread
				// cannot see the half-wired control, because both accessors hold the same lock.
				_txtLabel_0 = value;
				if (_txtLabel_0 != null)
				{
					_txtLabel_0.Enter += txtLabel_0_Enter;
					_txtLabel_0.GotFocus += txtLabel_6_GotFocus;
					_txtLabel_0.LostFocus += txtLabelMoon_LostFocus;
				}
			}
		}

		/// <summary>
		/// The only picture box property here that also subscribes a Click handler, alongside the
		/// focus trio shared by all the phase images.
		/// </summary>
		internal virtual PictureBox ImgPhase_0
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_0;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_0 != null)
				{
					// Click is removed together with the focus handlers, so an image swapped out
					// of this property stops responding to clicks as well.
					_ImgPhase_0.Enter -= imgLabel_0_Enter;
					_ImgPhase_0.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_0.LostFocus -= imgLabel_LostFocus;
					_ImgPhase_0.Click -= ImgPhase_0_Click;
				}

				// Assigning the same picture box again nets one subscription for each of the four
				// events, because every removal above is matched by an addition below.
				_ImgPhase_0 = value;
				if (_ImgPhase_0 != null)
				{
					_ImgPhase_0.Enter += imgLabel_0_Enter;
					_ImgPhase_0.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_0.LostFocus += imgLabel_LostFocus;
					// ImgPhase_0_Click is attached only here, so clicks on the other phase images
					// reach no handler through these properties.
					_ImgPhase_0.Click += ImgPhase_0_Click;
				}
			}
		}

		/// <summary>
		/// Wires only Enter, GotFocus and LostFocus to the shared image handlers; unlike
		/// ImgPhase_0, it has no Click subscription.
		/// </summary>
		internal virtual PictureBox ImgPhase_30
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_30;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Detaching the handlers from the previous image before the field changes keeps
				// one control from feeding the shared handlers after it has been replaced.
				if (_ImgPhase_30 != null)
				{
					_ImgPhase_30.Enter -= imgLabel_0_Enter;
					_ImgPhase_30.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_30.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_30 = value;
				if (_ImgPhase_30 != null)
				{
					_ImgPhase_30.Enter += imgLabel_0_Enter;
					_ImgPhase_30.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_30.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		/// <summary>
		/// Identical in shape to ImgPhase_30: the three shared image handlers move from the old
		/// image to the new one.
		/// </summary>
		internal virtual PictureBox ImgPhase_29
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_29;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_29 != null)
				{
					_ImgPhase_29.Enter -= imgLabel_0_Enter;
					_ImgPhase_29.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_29.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_29 = value;
				if (_ImgPhase_29 != null)
				{
					_ImgPhase_29.Enter += imgLabel_0_Enter;
					_ImgPhase_29.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_29.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		/// <summary>
		/// Each of these phase properties owns its subscriptions: changing one property never
		/// touches the handlers on another image.
		/// </summary>
		internal virtual PictureBox ImgPhase_28
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_28;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_28 != null)
				{
					_ImgPhase_28.Enter -= imgLabel_0_Enter;
					_ImgPhase_28.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_28.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_28 = value;
				if (_ImgPhase_28 != null)
				{
					_ImgPhase_28.Enter += imgLabel_0_Enter;
					_ImgPhase_28.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_28.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_27
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_27;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_27 != null)
				{
					_ImgPhase_27.Enter -= imgLabel_0_Enter;
					_ImgPhase_27.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_27.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_27 = value;
				if (_ImgPhase_27 != null)
				{
					_ImgPhase_27.Enter += imgLabel_0_Enter;
					_ImgPhase_27.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_27.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		/// <summary>
		/// Follows the same pattern, so assigning null here detaches the three handlers and leaves
		/// the property returning null.
		/// </summary>
		internal virtual PictureBox ImgPhase_26
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_26;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_26 != null)
				{
					_ImgPhase_26.Enter -= imgLabel_0_Enter;
					_ImgPhase_26.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_26.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_26 = value;
				if (_ImgPhase_26 != null)
				{
					_ImgPhase_26.Enter += imgLabel_0_Enter;
					_ImgPhase_26.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_26.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_25
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_25;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Skipped on the first assignment, when the backing field is still null and
				// nothing has been subscribed yet.
				if (_ImgPhase_25 != null)
				{
					_ImgPhase_25.Enter -= imgLabel_0_Enter;
					_ImgPhase_25.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_25.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_25 = value;
				if (_ImgPhase_25 != null)
				{
					_ImgPhase_25.Enter += imgLabel_0_Enter;
					_ImgPhase_25.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_25.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_24
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_24;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_24 != null)
				{
					_ImgPhase_24.Enter -= imgLabel_0_Enter;
					_ImgPhase_24.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_24.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_24 = value;
				if (_ImgPhase_24 != null)
				{
					_ImgPhase_24.Enter += imgLabel_0_Enter;
					_ImgPhase_24.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_24.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_23
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_23;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_23 != null)
				{
					_ImgPhase_23.Enter -= imgLabel_0_Enter;
					_ImgPhase_23.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_23.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_23 = value;
				if (_ImgPhase_23 != null)
				{
					_ImgPhase_23.Enter += imgLabel_0_Enter;
					_ImgPhase_23.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_23.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		/// <summary>
		/// Phase image property using the shared Enter, GotFocus and LostFocus handlers; the order
		/// unhook, store, rehook must stay as it is to avoid double subscriptions.
		/// </summary>
		internal virtual PictureBox ImgPhase_22
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_22;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_22 != null)
				{
					_ImgPhase_22.Enter -= imgLabel_0_Enter;
					_ImgPhase_22.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_22.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_22 = value;
				if (_ImgPhase_22 != null)
				{
					_ImgPhase_22.Enter += imgLabel_0_Enter;
					_ImgPhase_22.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_22.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_21
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_21;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_21 != null)
				{
					_ImgPhase_21.Enter -= imgLabel_0_Enter;
					_ImgPhase_21.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_21.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_21 = value;
				if (_ImgPhase_21 != null)
				{
					_ImgPhase_21.Enter += imgLabel_0_Enter;
					_ImgPhase_21.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_21.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_20
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_20;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_20 != null)
				{
					_ImgPhase_20.Enter -= imgLabel_0_Enter;
					_ImgPhase_20.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_20.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_20 = value;
				if (_ImgPhase_20 != null)
				{
					_ImgPhase_20.Enter += imgLabel_0_Enter;
					_ImgPhase_20.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_20.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_19
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_19;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_19 != null)
				{
					_ImgPhase_19.Enter -= imgLabel_0_Enter;
					_ImgPhase_19.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_19.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_19 = value;
				if (_ImgPhase_19 != null)
				{
					_ImgPhase_19.Enter += imgLabel_0_Enter;
					_ImgPhase_19.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_19.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		/// <summary>
		/// Same wiring as the neighbouring phase images; only the backing field differs.
		/// </summary>
		internal virtual PictureBox ImgPhase_18
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_18;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_18 != null)
				{
					_ImgPhase_18.Enter -= imgLabel_0_Enter;
					_ImgPhase_18.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_18.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_18 = value;
				if (_ImgPhase_18 != null)
				{
					_ImgPhase_18.Enter += imgLabel_0_Enter;
					_ImgPhase_18.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_18.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_17
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_17;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_17 != null)
				{
					_ImgPhase_17.Enter -= imgLabel_0_Enter;
					_ImgPhase_17.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_17.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_17 = value;
				if (_ImgPhase_17 != null)
				{
					_ImgPhase_17.Enter += imgLabel_0_Enter;
					_ImgPhase_17.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_17.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_16
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_16;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_16 != null)
				{
					_ImgPhase_16.Enter -= imgLabel_0_Enter;
					_ImgPhase_16.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_16.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_16 = value;
				if (_ImgPhase_16 != null)
				{
					_ImgPhase_16.Enter += imgLabel_0_Enter;
					_ImgPhase_16.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_16.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_15
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_15;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_15 != null)
				{
					_ImgPhase_15.Enter -= imgLabel_0_Enter;
					_ImgPhase_15.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_15.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_15 = value;
				if (_ImgPhase_15 != null)
				{
					_ImgPhase_15.Enter += imgLabel_0_Enter;
					_ImgPhase_15.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_15.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		/// <summary>
		/// Reassigning this property with a different PictureBox transfers all three focus
		/// subscriptions in one locked setter call.
		/// </summary>
		internal virtual PictureBox ImgPhase_14
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_14;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_14 != null)
				{
					_ImgPhase_14.Enter -= imgLabel_0_Enter;
					_ImgPhase_14.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_14.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_14 = value;
				if (_ImgPhase_14 != null)
				{
					_ImgPhase_14.Enter += imgLabel_0_Enter;
					_ImgPhase_14.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_14.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		internal virtual PictureBox ImgPhase_13
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_13;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_13 != null)
				{
					_ImgPhase_13.Enter -= imgLabel_0_Enter;
					_ImgPhase_13.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_13.LostFocus -= imgLabel_LostFocus;
				}

				_ImgPhase_13 = value;
				if (_ImgPhase_13 != null)
				{
					_ImgPhase_13.Enter += imgLabel_0_Enter;
					_ImgPhase_13.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_13.LostFocus += imgLabel_LostFocus;
				}
			}
		}

		/// <summary>
		/// Phase image property with the shared focus trio and no Click handler, like every phase
		/// image here except ImgPhase_0.
		/// </summary>
		internal virtual PictureBox ImgPhase_12
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ImgPhase_12;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ImgPhase_12 != null)
				{
					_ImgPhase_12.Enter -= imgLabel_0_Enter;
					_ImgPhase_12.GotFocus -= imgLabel_6_GotFocus;
					_ImgPhase_12.LostFocus -= imgLabel_LostFocus;
				}

				// After this store, the getter returns the new image, and the new image is
				// subscribed immediately below while the form's lock is still held.
				_ImgPhase_12 = value;
				if (_ImgPhase_12 != null)
				{
					_ImgPhase_12.Enter += imgLabel_0_Enter;
					_ImgPhase_12.GotFocus += imgLabel_6_GotFocus;
					_ImgPhase_12.LostFocus += imgLabel_LostFocus;
				}
			}
		}
	}
}
