// A compressor unit as the program sees it: the performance table from its .rvf file, its
// pressure ranges and its flow at a suction and a discharge pressure.
using System;
using System.Globalization;
using System.IO;

namespace eRCM_Kernel
{
	public class eRCM_KernelControl
	{
		private float[] suction;
		private float[] discharge;
		private float[,] flow;

		/// <summary>
		/// The unit's stage from its file; 0 before a file is loaded.
		/// </summary>
		public int Stage { get; private set; }

		public bool IsLoaded => flow != null;

		/// <summary>
		/// The kernel assembly's version, for example "1.0.0.0".
		/// </summary>
		public string KernelVersion()
		{
			return typeof(eRCM_KernelControl).Assembly.GetName().Version.ToString();
		}

		/// <summary>
		/// Loads a unit from its .rvf file: lines Stage=n, Suction=p1,p2,..., Discharge=p1,p2,...
		/// and one Flow=f1,f2,... line per suction pressure (MMscfd at each discharge pressure).
		/// Pressures are psiG, ascending, at least two each. On a missing or malformed file it
		/// throws and the unit keeps what it had.
		/// </summary>
		public void LoadRvfFile(string path)
		{
			if (!File.Exists(path))
			{
				throw new FileNotFoundException("Unit file not found: " + path, path);
			}
			int stage = 0;
			float[] s = null;
			float[] d = null;
			var rows = new System.Collections.Generic.List<float[]>();
			string[] lines = File.ReadAllLines(path);
			for (int n = 0; n < lines.Length; n++)
			{
				if (lines[n].Trim().Length == 0)
				{
					continue;
				}
				string at = path + ", line " + (n + 1) + ": ";
				int eq = lines[n].IndexOf('=');
				if (eq < 0)
				{
					throw new FormatException(at + "expected Key=Value.");
				}
				string value = lines[n].Substring(eq + 1);
				float[] Numbers()
				{
					string[] parts = value.Split(',');
					float[] r = new float[parts.Length];
					for (int k = 0; k < parts.Length; k++)
					{
						if (!float.TryParse(parts[k].Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out r[k]))
						{
							throw new FormatException(at + "'" + parts[k].Trim() + "' is not a number.");
						}
					}
					return r;
				}
				switch (lines[n].Substring(0, eq).Trim().ToUpperInvariant())
				{
				case "STAGE":
					if (!int.TryParse(value.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out stage) || stage < 1 || stage > 5)
					{
						throw new FormatException(at + "Stage must be a whole number from 1 to 5.");
					}
					break;
				case "SUCTION":
					s = Numbers();
					break;
				case "DISCHARGE":
					d = Numbers();
					break;
				case "FLOW":
					rows.Add(Numbers());
					break;
				default:
					throw new FormatException(at + "unknown key; expected Stage, Suction, Discharge or Flow.");
				}
			}
			if (stage == 0 || s == null || d == null)
			{
				throw new FormatException(path + ": Stage, Suction and Discharge are required.");
			}
			foreach (float[] axis in new[] { s, d })
			{
				if (axis.Length < 2)
				{
					throw new FormatException(path + ": Suction and Discharge need at least two pressures each.");
				}
				for (int k = 1; k < axis.Length; k++)
				{
					if (!(axis[k] > axis[k - 1]))
					{
						throw new FormatException(path + ": Suction and Discharge pressures must be ascending.");
					}
				}
			}
			if (rows.Count != s.Length)
			{
				throw new FormatException(path + ": " + s.Length + " Flow lines expected (one per suction pressure), found " + rows.Count + ".");
			}
			float[,] f = new float[s.Length, d.Length];
			for (int a = 0; a < s.Length; a++)
			{
				if (rows[a].Length != d.Length)
				{
					throw new FormatException(path + ": Flow line " + (a + 1) + " needs " + d.Length + " values (one per discharge pressure).");
				}
				for (int b = 0; b < d.Length; b++)
				{
					f[a, b] = rows[a][b];
				}
			}
			Stage = stage;
			suction = s;
			discharge = d;
			flow = f;
		}

		/// <summary>
		/// i = 1 suction, 2 discharge pressure; j = 1 lowest, 2 highest; psiG as in the file. 0
		/// before a file is loaded.
		/// </summary>
		public float RangeInfo(int i, int j)
		{
			if (i < 1 || i > 2 || j < 1 || j > 2)
			{
				throw new ArgumentOutOfRangeException(i < 1 || i > 2 ? "i" : "j");
			}
			if (!IsLoaded)
			{
				return 0f;
			}
			float[] axis = i == 1 ? suction : discharge;
			return j == 1 ? axis[0] : axis[axis.Length - 1];
		}

		/// <summary>
		/// The unit's flow in MMscfd: FractionBetween finds the cell and the fraction along each axis,
		/// BilinearInterpolate interpolates the four corners. Outside the table (or with no file) the unit
		/// cannot run and the flow is 0.
		/// </summary>
		public unsafe float CalcFlow(float suctionPsig, float dischargePsig)
		{
			if (!IsLoaded)
			{
				return 0f;
			}
			double tx = -1.0;
			double ty = -1.0;
			int a = 0;
			while (a < suction.Length - 1 && !Module1.FractionBetween(null, suctionPsig, suction[a], suction[a + 1], &tx))
			{
				a++;
			}
			int b = 0;
			while (b < discharge.Length - 1 && !Module1.FractionBetween(null, dischargePsig, discharge[b], discharge[b + 1], &ty))
			{
				b++;
			}
			if (a == suction.Length - 1 || b == discharge.Length - 1)
			{
				return 0f;
			}
			return Module1.BilinearInterpolate(null, flow[a, b], flow[a + 1, b], flow[a, b + 1], flow[a + 1, b + 1], (float)(1.0 - tx), (float)tx, (float)(1.0 - ty), (float)ty);
		}
	}
}
