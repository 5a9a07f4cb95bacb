' Turns a PDF (Data(1)) into an online flipbook in the folder Data(2) by running one of two
' external converters, chosen by Data(35), and tuning that converter's settings before or after
' the run. RunPDFpublish is the entry point. For Flip HTML5 it writes a per-run config file from
' the embedded CONFIGFILE template through PrepareFlipHTML5, then runs FHCMD.exe, and may
' afterwards stamp the page images in FLipHTML5post. For ePageCreator it may rewrite the
' ePageCreator.ini beside the executable through Prepare, runs the program, then patches
' data\bookinfo.xml through UpdateBookinfo and UpdateSetting. Both branches share the module-level
' myProcess, lTimer and intTimer, which together enforce a timeout counted in seconds.
Imports System.ComponentModel
Imports System.Text
Imports System.Threading
Imports System.IO
Imports System.Text.RegularExpressions
Imports GdPicture14

Module modPDFpublish

    ''' <summary>
    ''' One-second tick source for the timeout; RunPDFpublish replaces it with a fresh instance
    ''' before each run, and because the field is WithEvents, VB re-attaches lTimer_Elapsed to each
    ''' new instance when it is assigned.
    ''' </summary>
    Private WithEvents lTimer As New System.Timers.Timer(1000)
    ''' <summary>
    ''' Seconds elapsed since the current converter was started; RunPDFpublish resets it to 0 before
    ''' starting the timer and polls it against the timeout.
    ''' </summary>
    Private intTimer As Integer = 0
    ''' <summary>
    ''' Holds the converter process that is currently running; it is declared WithEvents so that its
    ''' redirected stdout and stderr lines reach the two DataReceived handlers below.
    ''' </summary>
    Private WithEvents myProcess As Process

#Region "Constants"
    ''' <summary>
    ''' Compressed Flip HTML5 settings template; PrepareFlipHTML5 passes it through CommonUnZip and
    ''' treats the result as CRLF-separated key=value lines.
    ''' </summary>
    Const CONFIGFILE As String = "aBAAAB+LCAAAAAAABAB1V0tv4zYQvhvwf/BlgfbQ1Ek2220BHfyIG6N27MbeDbbIhZZoiTBFCiSVxP++MyRFUY42C2wy33A+DjkPjlaSZEzkO2oM/NLJcMAdMiOVYVLMJJcqGb/P7U/QTkl6ypWsRQa62xv8F3RblppaUaBacKKLOdMVJ+dohzVhYprPpDiyHMRDPqU5Czs1bIf8XmQfwfWTNAQ9S/4cgwx+/G39WJb5t6dV4iDn2lZqZlfujKImLWLdpiIpM+fkejyO4V1KBU0epaDDwa4gmXwLbq7o0TjomWWmcJYtOOFVQZLr4eCJ5UVn4edxBwwLd4V828uqpUh+UI2XxqqdOXOa4F9OnjNFU3sU4CK1kXNZHzjdkpw6Iw1ca6aUVDuW0QSphwM4NN60lKcZFYYqt5TpfUER3FRUwFG9c3uJjli5Ato2wE0IFvZnONgoBtHCrZcio+94kiO4CB4ok9bmUBuDV249+PdpJsGdB/BpONgXLD0JqnW4UtMg9qL254omFoo0l7vjQQPRRqzlgXFqvZ7JV6oC9ZQJzEXLqe32D0Rl6PW9IAdvUgBkzaZSZVS5cH0dDlKpBFVPNr1BPFht48ndHzeLMVSCrA2CwdrdborAnr7bChA2j3DjpQDCy93h2uf0yARzhSbAUmOMmxg81iVVLtfhRiDtOTJoX5lJWHQAPwKGkV0TBSGyxQwxdRLkK5JUkaQw7pF8kBC6MgIirnDVMWcAY+oYjHaI4XijGMfjTTmlWdQsDihPFCU2PcefIgSKpwvYRO5CU7uVxdZw07awPDuQl+TdpZ7clYTzNSbrZ6xrUDxQVxat5hY1eyn5lCgdubhnhtMDUfAnqaqVzOUyhVjM/nrZKpkrUo4WcEA9+uX965dfX7CeRw/79eruxXqjAZHEvEw5EacXDtZXlcgD1YqJk2tsHsCyfYbshn5hTfA65cn6kLTcDp1TnSpWhRSSHNxsEvna/kBDSNs2f29/HLaQwlziPuMuKY5SlR87RqztI5vaVqGn9ubw4J1XKJcuAsnNnRO3JMOStpmJMob/q08ax4RPDlPaONEGAfSKvjJZ6w74CBXaAVbkwgyP8waVu5AKfzkd4NQW8Na3SN/amsUdho6lxx5kSQNVK3xnmmFbcGyIY8g/HfEwI7zzT/FqzzURwj+FgfES6vJeaj0PPD6qdSqSGmvXyyOFN9wX0HsEYVwH60uoS2EarX8DbT01WIf6PynLQNoKXTrEl+KD3abuRnJRcw5lQGkwj7E+4kutJ7p/Z+YnKt8pT8HnLtCNA+rKoGsuE9Nqc4RnwMBj3V5oD9xl61vRRJYSlRZtaCOxe2BOIf2degZhTm7hobXSP/T8JrEI2updLKZjDFzMFvbjMKbsQ231QBc5daH1PJViuJ9/yrco9VlHitjwmcDDjPe7cO+Vdj2pGQzaWQ//641Pd4nrvhfgSkL3+e36J3ybuIt81B6PTTugvAqeodDnTuEWYXTxRM4dBJvxcuxE3y4/343dmPTQ2k2M7Yt2smi38U4shTaqtuNlb9UiV7RmI3aGKMdFDjAFhQNYqe8E3zRVSwHPQPvyzmRZEXHGB82HadJae8dw0N3Cp0PYYOKBPi+bxbgmctCj89oPUrcthiGcQVQMjrANtTXtttmgkdWHXhNcK5lAuQnJbUB8VO6u4amayzeBH0nBqgH6Lq2r83s2oEuC77AQBgTdhsAifWyRwlNZRCPRD1nv6wP9/TsrqRy9Wvzq6grKk8PfGP7AH5C+PS6UTVNo0GWJ02vifln+bQEDclvnKPXxRormTUfETb46scLIS5YXJyDMfCV5NFLYDys709tJHT9aKvxEgFMn46svEDGYEuhzQSnHpW7VrFYcv2nB55n9KnBwXWXQZeDy4JFvv8LQbAoZmDHpRjF8ukcEZesXMJ3S5rgf5zi8JBz3HqCJueyFQVhoGkwK8konDov1LulusA94pJmcIsiOz3etjNNTJM44gz6xzGCXXMqc04kg/GxYqpfzJKxqPu1tDEccMs+eC0fNHU1rhV/UcOMjBEbgeG2YOtsl/wPeMbVraBAAAA=="
    ''' <summary>
    ''' Embedded stamp image; FLipHTML5post runs it through CommonUnZip, decodes the result with
    ''' Convert.FromBase64String, and loads the resulting bytes as a GdPicture image.
    ''' </summary>
    Const IMAGEFILE As String = "uCMAAB+LCAAAAAAABAC1mse2qly0rR/IAklS4RTIIJIzNXKOIunp7/Tfe5/zBNeC2tpaCMw5Ru9fH9r4rGEfsCpVEwMeuuPVgleBd/ETPHEixyjgle8KZoB//6COthjINp8Nfp1L/Z42rJcESM9ISK3wVpWM/lfhlUNzq0rjO0J3FUK7rUq9mVPjuXwTZ/b3OSxmv1zPk59VJHA8I1je225/f2D6wxH7G7zRfpfBKwzLFMfrdfz+Zo+Wh4DjubM9diqyPPBBU+14NuvLbULGCJ4LmCxTLA8n6nrWbzvo5rXx32JmWdDGKXo1rZ4wblNq9Ny3ckU1QpXZG9phcbjXrKhuc7IOK9RJpHQOy3VrzPVFhnDwZH2w/XrgNObmtwsXrn4jj5J8OKbcjfmIt597vPObxOFYfSoVJ71iyJRlGYlV/BBZQbA7T4KVqq+qhY8Eyzksn/1yChspS4WwAvMRkCiqGibgkk6zTubFbo6gRJNUoTUjfDzWSq2GCzhu0iubfbOsJ4HziFWz8J5gcYfr183v416LdfIC04ph6oOH4/UvyxPZkE7ePUdMi9oUUPkdooqHJPrMUunKynZdyYfKe5zes/vz8XhASqAh7G4Te/rSiZ2kH1j5xSRhDQaxjjwfPL3EimEvpMPnJOi3NEEv3+I3KyldLbWdB9N6Y/HGxcO/kTJNU5ISWSvUB9eUYex15lhmckyrXJ/pEqJs9YmnwFbRIimZyJ3JJ1zhhPqOO0nSOPVIePaApFOzMiN8d6Q+3P1Fl/X3zr+j/+5eMDMY7y+W7sftOOn74pE93LFyf79eOOsvyxscUe4URUEQFIbhJWHU4CKRwxIdgw1oPzwzSZwSrqboq/HLp+zOMA1BZRjK9bPYzEGuV2THbvJZ9RkKEa9q3ZbqiODcoFP1WhYbt9T+8eB4Hmbc1/d1kHp1vq5sZAvT+kgyLyL488jX5DF4/OqDS92GK44+wdtfkKTyoUqmZ2w9cEiTpXOJwflJlN7Ba3ewYkHGnyuDzBOSvFuB1aKNmjPaqvm27Kp/7PA3fLcQOL0WBTEZhEcWsQVU7Pb3gnOGsWiPoUxxRYjn3I1UqzHrDBOZaV1fsb3Ocq9vScvWITxdzfc3x5vV+0Ma/lyYzXN4JWkKUdRnP56Z4d9NJMIiWRaGoVuRJrlxdTBR0sMyY8o32Coo3oh48hYGlVJBgabEb8/ns1YcUV0c+NZOLWFkSItyRoXvWWwa/jgOCqKNO+4u7L7waLsocPKWv6NOOJP6c8fT1Y0+o3/fC2H28UaSGDZu7xiX3tlXFo52+54RVZQl9JztWOO2ECOIJDs2yVWALEWHL6eDq4+2Mh6/2tFu5RK5gWPUdiPTsow/O+UjNE0Hjo727MbUSaU3BihH8cxC+ffU6M2gLwv6Wbnj0nr1g2qpfFJbyXLGpE+vZaE0d3YTljL5Y38flFBAWYLY26/9YCLWheu7RNqoXt2KO5fEJI0xbe1EVcHEYzqWw/TbWZbvage9I/V+aguO0HBSbmD5NwOHQapnWW/P9sVPPnYXwmSkcTe5OdZuXzvRtnwxUFSfw7QzbBbB2znARSEGmuH6/pSN/oAyE2G2laXJ00u/9ab7HSM0tg5q7enr+DPVh2taksH+Ogy38AmXLDtQ8AF97OHKYVQEli76huZoGA8y8cWNoJNNuNFFQ1PNkDFi0w5R8DhE8O1UjnFts2SE2DwXalkIGm+jX2B8833Pl2uimKYCbmJ9WM74A6dGVdfsZotecKJF8PZephl6HsTe1CPV6ygQbwFRA3QhS4h+eL3qqBK0mNWhYWY1PpirQoEOrhZufvXlw0tf7Snlgs3Yd0eDw4Z5SVqSJN9msPrbW/DOMX4Ud0xB6k5PGeKBdQp9ZrN6CtrHcYiHOP1zPt7LA9BAWscNJmhZuO52xcREdmN1P2ARJxVCGirJaJgdCQFNjZHQr3URgo6Vb8uDV4FDVEtdSP9RodOtjfx4P0Hb8+DzLXRaVQcUtNTYbYTquSQJS4CD/ntreWcgQmn6/dxEhnRHmtEnlTAf+Rg9cqOxGrc6Fgp7cqKy5sbqXXkZ9oT4Srx6+62XNxVnAHY07PHCmBFjrJXXpC/KI1jIzJC586QhTLVfHUo2cOK/e7DOw7mVy6L2NtCllYQe36nFq2A3hjszzyUbnh/mTsYdRYMy3YJNHi6gEvdniidN4hP3WzPUDURnqscy21QFHRR4eF35W/bMWr3g8QUXklCDBrPlG7HSTXefD7O1YF04uuNj8s9g+r4bvNLJiBh4trYG0IKCLdRiHaPrq3fQ87Maw1aOraePfHWov+smo0+koRENav6gDH4nUQxqyQcKZV9dHpmCb2AiN0ka6CyOPM7sAoWAk2Q+IWiVU0EvpISWpij+Gc1v4naz0iD1K89gUMdBYJaR8PigqS4NrZ7KwRFlmvQIMwLvpfRLfknCEerXzXNOt70DMv9ihfvqoB0mLJ1PtafBJbqoSTFeuL2vr06z7eZ4Y6Z0YlfwFrtmvmgr9ex4yyTt+dr2fZIfBxLJsJL1aHfbLH8uw+2v/WatKfTzY/ZtMAdUW1hZl6U3sB2ciOycOD1AIKfWp8q5hddT6cz3T/NmjvAEH8hAGtrTqCKmXaej95Q/GK5smNye7Ul3Y4JlHjq9HSBv0HS4SD0ZoTt10r2Tyzvh1EUXF3RyLf4DjD84t26cEtEdge5zaQj00T/rKQji7BuEKU4FMU7YJNAq9rOhvZJq+fEBO07kujG48Ui+hDtTm2m5BdqGgP55D+i3h7ii3R+MpMuxm+WfFkgXmnjnFhEFz1b3ub4kOfORlxONhEr0eZqPKXrN3jpYJufK7PHhr/FI/l7vB51buzWEL2RNln7XkIvQSaB+oNWnN900SYHu7+LhaibqT2jY00Xv4Hm3yOC8sITAyUsEWhX4K4nj8/YprBhox+wDkqrK8b34+NdsD2D+GjsBD4cTIJ5zypPChW3o6vFEVltPAsjSsLR2oi8CTFAxan6xd4el9BM278FfHpjaO59CrkkN9huobDFTteZ3fxFAsmP7p9329AmQMMXIHjFdmF4T9Ium8kYWj7LH46EcX+CqtnLVUSxB3huWkrHFKMOrCfoZWGCZY/p9Ubcm6k+6Z/B/92Zvnuzc4NHy5+mvY1IoOFYli8zPhtvRxuI7X1TF3B3bMPOGoUWkT+vP9WwSkiU3ir4AL7V+1ab+UmGS03KAsMo8x3v+AzziXtVLa5pqJymIgr1MZq/OHOH4P61N7ckLULAO9BAu1Vvm64Mxl/uRDbM/IAea8Yz1eo7qCnCt/Zwqqwx9doRM0Xcxmr+NkeX/rz4+Gurwto/geJ1267w4nSWg8Ui8FsSPk+CzZs8CGBgK1g7/psO1Zc4CGDUr7rLcUVi2556gbeDD7cLHia5mKMeK2hHWKJMINOYB3fjsrysQDAvsxTtSuWo6SDbior6hS2yNt4BM1g1UB7coXZgE7c+LWtDSS4IS3331Fl//fG1/QtTGjoub8nzb26TwLX6jJ6q3UcUOenL0wHqnb0iS2srQDPwtuj8erIsWuqyremqACCITox4ZVNzbmhRGaA6ju2GL/vJneqmmslyQaMOdR/Yoy9X7lplZnkD9uPpOGY1nCH/dk781aQOcIdDtzjDdDNtDUe0ptmv8EwRP+0kVKBlvEzKlLu0s2+Z6/juqmBdM5lB6Ukl/H6fE7RLQujYG9c7mFDSOI55/lZP9U2OZCrrGFWyuv1hb6wf5y1UoJ8y5OWsA+/f3RdWCA7Zgnrft4KxnpH1Ddxa667Hwamut/pl+n3D+vQHrZjsyDgOX6y+JdUzpLoxH+noBtnJ0BqxRazDJYvA2Ct/x53gWpdJp+TVrtjm5E0TRj0mu3lQg1skwJyFokk/I1kBUDnoghxMZ+PpUPiatsMHydjt8KErdnFvPhNTL479lWUYxhXrA3gHJAgxS/WleJrRCh7b2/H3HVhhsZnv8WHJtszQx4dVf7oMGHUuZXJSgfLHLPQADHMlCIY4o3oZDeYJV+cf4R+Z+gJOAdXzOCN0HEChLUGNKpH9Fe8pBOhxrjvGpCML8PkToEv/sCbrN3LnY0/x3P2sv39wYOFVefMMSZLUC09jxGadagN6HdR/Tk9bUoC8jppr4BMGLcmQPS9CEjD+3aSBnlivwCk7s930mRjsBCfr32XjW4WYJbJOkRw6XE4SNUuneLlxopJtp1JAEJRANN0aBXcUGiiuQsml01QtgAfGS95lsemHcBx4DSFk3tHUQIem11FU3nKmVQBxS4tGLtgd6HCRNCCJAIcH2/u/8Z/H22eoozFcL7ghdECZplx40XCvJ0fctNCVA8SRxK5GKtEARsvNtsd7/HY97vRUggOJF3xdDQ/EB2RFGPQEtGfGeE2rFovItcxPFZY9M1hyP+1C7eZ8B2v/pQVN8buGAP/IxZFyjXlYvHi+ofSIg2xBxd0xaNg+uBHTsqSdbQHk0X6W+DVBnE5sOcN+7faTmiEEr0mCGoPZyGvh97B6p+3yBGPSkExjnxAvPCB2UCqZzP+YQ1sKftklZJji4ED09npFex7Ql0kzyUDJT7cU0D30klY7Pfb9MSbjib7GBuC8AcNbU381I3PD+ilPxV3ejcQN8rGyajt6RYlz3pdAqWM8tgdIPmh2jVXEAlvthrvzA6WgzhslpTcuCq0CCxOQ1/MsS0dgDLqnPZwcytWM3CZK80NEi5NJ4MBq3AttUN2tS2QG34nfSK2a4IPaHKng+5WjVBPwseRIKB693UldHzHyN5DeoyAq6XmBxyxSvtZ8EDKjUMdz6UY7PyoZ0981NS/VJNQ2uPArQ2t8+tL/buiAEKEB9X1Ay361O5USjMBdB3Camw3SyHEfsURg+F76Rx4Duaret6X/Z5odtMfy0zw8JWCZofEZa2oRPEl0i0IotQ5r+z5N7/Lfa+VtwFGQRsEhFzkjNfOa3V043qwlriJ2crsiE4uGXf9vLnY7/9NbZQCOTNCabplRCyYo8oC3Yw7Htb2BL+kAwBdpg0SKyQEC4CIRtUwOB2+7Jd9+gLRYx7qIuC6j6xS9KY4wH9/60iqB6KhDc//rM36wB02hQ1ZHBWf1LD/n2rNCZv+DQE8/tV3K/PBUdZA6rIg8DgZKKw8zo9y+5m5JrSEbRgcyZKFl9aP/WttkWQUJBOF1wkv4eNnEQxuA03//0/UVavxlAFQ4LX0MUpWnmEGuFOV7PwaFew/G3D0xuWn2ptbc0QAbsceRp0H+zB41q5z6BAqCI34CDagriY0bXlUx6Q24PEBv7yY1BAwCuNDzoLIEAFmHE10kHl2dQ/fHaqNjyMUbTAf+GPVlg0MlDgEFwiirKN3AzIx9fdwEe+T5iYLv3gE9XLCEe9LmbzdHowEu681M8ooZrVn0G+RSbCa0rZwioP0uOzC2iO0I/RluCqusltJqBt3fHKg7TQiq7/+89puUKE1lhysQDlBeGMXIJuSCEGb77mjxDtuRb4m8FIsKv9Zs56A7Ijsv1cY3JUpMvGqYbSnn2fL2YekGKHZqePIASIMikJtkVXeyuPcEZvhz8/57zzrEci08aNnhShiaU4xRAfRmsszZhYBcKLke635jYvFG6BOzR6w6G1bYnUae0Q9CjwJ8WmrcRbfw4qTTHFuRWo345FsWDrg/DcRBfgHU30PAr8/rj7877NhKLGJ0nDoo0kWA6BGYfHJkB6/dB7QCTrPfvnhoU0IhB2cf8ztZpMGlHBUQVyc1KduJfpvw09gUyOVqSD2i/d57pKe24b4o31x4lj4E/Pu7noy0G2G+FY3qcIJzQULnR+M0qS4ivrPi5/DcfAZnDmeEiRESbKTBky/Pi+TjQY2u2vNgDEI1rb7ku5bPMa5qg9GKY5lfVWniOdrk63f+tqaRHhEjTcRXktNFZfG28B7wdua2PJVv5OCcrpGG+Y4BRQamZRjks0TzDRHqaGi794VNYBdodkVwaHKoNLOzHSm6NcTvVOcAhp1Zram99vNFdqCJTXs/fjHEQrvnvunyvpAHpPzSoPUU3nnuE1JjVsCb/5pkiHwtNMpn1/DR4BqMZX3u77g1tQE8kU/5fRlaXA32WO0bAi/9erfstQTUJJz+PdTP2JUyTG0WfHqUKXTbu6QlJ36X+Zbnb2F7/PBzckMQbUObiH7RNzZvjy/yX/IB5OjZz2ZA0rW8HQ6hSnBHimccw67GWdbwbwogszamG6a6ArFoXiAvECEhYG1MJ2Yzya2oGwUsOCVl+LOFinlqexKoqBS/PBeTFzRh4jiUtRPDZjd1yqRFWj/25+XDnuzimzyeTJZtYxR3Sb8WKPX6ZcKpstk7ZmN3++Mwi5NvJM7Z0+wvyNk3zs5d1lpgy/vB6zlXr4XktF4zpNFAYPIOY79S9mkR6es/pjw7Wdp9PTAMwurKM7ZSbTpMxIhcF1JxfcWp3sRQfon8bAIox9daubrX+9kqioJslv66s//ECoq3Hebyi8xn23JNKdOXS2kecTZd6oYBFhK1/rWxSl2gzM3/raPHFTXczzBjd3zD+NxkGsrV2bz1orUNLJXxfEQK/8c7XN5DgcGgnH7cQBqwIuCp1Td//b2YlNcfq29Xtwh+QsUSB8AAFakaJQrIKUGdpIyCWU21nW1g/C53/qhO+KCDHBqCr9Ia5NVwfc6RjowIEDCI3qMIW3DWkIbCko+B/3y6KbmtETWhXKY3KLdW/Wt4WxEuFLyE/nlFWzkvQa0HO66vPoghKF61vOlamSW8W6PXLfGXp+0J3peME6mEdKre9V7qIQwD6+qTPk5eayW+G0NYUdG+G2CqOWLvSfsexnvo/lny7kZtk4+sEODCJbcpdn/XFOQ3naK5w/tY9osjlfnX3EqXOv6x1gxxYz9sXZrDnhmqZOR5PCiWAXIz6DTxyfl6PfX0So0c6RMs6Qb8QIC4M43ZyyZ1Bhk0gq3/h3m7lwmmxoHfka/OG0VTWlZ8bs30ZD4PnamuPt/ZybBSgeDhk9JnyB6X1a/QhSP2LtVeBeSxmhdSpNXC+gYDwhXPZJopxjpGQ/812Jm503EYHOOZMoQRzjCWwYTrDn+KdTikdrsjzgCU2Gi+OR3ebML0rLgK82sswCDDQvO7bq2NZODUXggoautkezUKJlQd8yEsOxISVgXPxhExQtojLL6LUSspztdbQnqwBqfwDyHXd4j3e0RlUUxhG0jtGg8dMOgmPDuxhjKBHXk/O+hrs3NB8aLevmwKpqJqbe+Rv/APXy5B+m8/10WvB3Gsp/M0eB8AwVQD04tQX5lJa5QC1ofHx2ANT9/yfVwBk9jtP3GzPls0gpphWlbslquRvyNdM9yiAM+zpIx16/mr1MbhAPEp+s/llaFr021oNIMNMsXwMmoQK+B9qvq9sN93enzdQQb7GfsWH+zIn/+V6aLBynB6u/V2jvvP9fYcWSfZNrk39l0H0xYIJeFZ6B6rTPkVpMw8zN1gQLO3vkxpfTVBCuQgE5pSx+dbK0SOwOPsE+HACKNrIYlySjPq8/s1IHAlFttQHUieBNHUCzU/i/SoaRFrIrNCkGJOBHnzG0xeLFg52BM37GMgiNh9oi/6bZ1hoNLY6me77Xht9CgLo+Wpxa726ZN3oByDfnLdvNXJnI9+DLQEQ3itcXDhz8xMSrTQcID7/aQeZenZ1kHqofqlaKoaPnIlD8sQXa1pATt2jJ2iqBX9raKKX+3VdFI5A0M28zZm3P+gmQeW4dspvJq1JT2S0ln+cnaHNtKpPKjeuVO2cKtXRJ/yC/RcSJ/GQ9W7NPHNjAZT9aiFy2ScQhwJoT9OUUgwfaO1MFKlbhX+YSKqN1OKiaHcnuLz1C6x9kj0KM6J1t12Q397aXixRtVP/ZraplAuNV/u+7d/CqSrtk8LKUGP+b1aFWXwI5LtySC15PIQdtKrcfhKUdBYHRvRfLIg9nLojVJ+ZEx9CKKoEfoNAC0JGNlTzTXTf8D33CvPXjxJR3JhFqqcQ9MzgfwNKybcnuEeUTDZthB+VOyNMdCePlGIuXW4n91khg7dUCvtQE7zYw6Vlu7vQQJmc26pU/b/ZXr4V4YhjoJ6Qnf48G5UpNFm7tdtND0qJ5QQIoboNZH7N8R1B55w/1IB786mI0NThG/+NsQeMgf/x/7otjHDlRstW5zHN++KwIC9Lje2kxYizSvrL374BArBsbLNfy4nKHQnFo0bZ9wg9vKtvBGdOJur/7n3eKB6BnhrDevGaLL4xQt/v0Hv2Uj1ItUNFsKCl291NbITQA+KKstRe7vTlq6f5IAz1jwfAqZtU6vV5cyD3QcSALL07Q3RSN4P4Xz0R0kxJVhRUO2REbsPMujrW6has4bIThAbYSl1QwMW1B5qjakDcp0v57nx6/zG2zNur0A8CyI6FUDNOPw2wcFbfZnuDir2zR9Zugad/Odbao3Xot9TCcmqQkCPi3hSE+t2LsWZLL3saWBBkeKAZO+c3l41oiruAbes8x++rg6qxhIAaKkAGz8Ick2+AidxHP1oc/2n+7wt27ZvF+5u98GyyFTi2YrsG6Z5jqsiI35D9doAwgns0zswTj65OuUYD+RnPdrk+nW5VD7qAfhy+DVj66oiME3ortI3kiI5YQ1mQvfjA/Plmqo/3+bzj6kz9FSKIZhO3fTrcMEbzjmUqEEUU2KjHF5r/5hWF4SqdVyx8CTIlrbnlVOBl74kID7Y4qGcVVFFf3hSkfMI3pYbuPemJlVafC9hMqVMPKN1+OcdqH/XVsge5XTgBUo73gI2XiEWHi3O81L+pgPEP4TFVU7HzuH8RdLQ9H7QVlibw0s9ByPsTjxWgGyTTH3NaN/KlsAJiv5/G72cQAtcqcr9TU2FSoPJ6Y4a/GmC1KQ4W4ao+txDPBvl1fr+9AEys/H/9bUYnIYpVNxXQPoFxTktkN055RYpaoawgfASRT6FDvIbVqHdLOZf/fvvCvmwPF9buVVXV//zP/wPRcQaluCMAAA=="
#End Region

#Region "Plugin Functions"
    ''' <summary>
    ''' Raised once per second on a thread-pool thread while lTimer runs, so intTimer approximates
    ''' whole seconds since start; for example, a 900-second timeout ends after about 900 ticks.
    ''' </summary>
    Private Sub lTimer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles lTimer.Elapsed
        intTimer += 1
    End Sub

    ''' <summary>
    ''' Logs each stderr line from the converter as an error; the end-of-stream call passes Nothing,
    ''' which VB's = treats as equal to "", so it is skipped.
    ''' </summary>
    Private Sub myProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs) Handles myProcess.ErrorDataReceived

        If Not e.Data = "" Then LogMessage(e.Data, LogMessageEnum.eError, True)

    End Sub

    ''' <summary>
    ''' Logs converter stdout lines at normal level, following the AutoLog setting; output is only
    ''' redirected and read when Data(39) is "1".
    ''' </summary>
    Private Sub myProcess_OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs) Handles myProcess.OutputDataReceived

        If Not e.Data = "" Then LogMessage(e.Data, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

    End Sub

    '''<summary>
    '''Main function to execute to create the online flipbook 
    '''</summary>
    Friend Sub RunPDFpublish(ByVal Data() As String, ByVal orgData() As String)
        ' Starts as the bare temp root; only the Flip HTML5 branch appends a random subfolder, and
        ' the Finally block deletes myDirectory only when it differs from the root, so the shared
        ' temp folder itself is never removed.
        Dim myDirectory As String = System.IO.Path.GetTempPath
        Dim myConfig As String = ""

        Try
            ' The publishing tools are refused when the process runs under the SYSTEM account; the
            ' comparison is on the upper-cased user name.
            If SystemInformation.UserName.ToUpper = "SYSTEM" Then
                LogMessage(">>> ERROR in " & gCommandName & ": function disabled if service is running as SYSTEM!", LogMessageEnum.eError, True)
                Exit Sub
            End If

            'Step 1: Get the Config Data
            Dim lTimeout As Integer = 900
            ' Data(33) is the timeout in seconds, with 900 as the default when it is empty. A
            ' non-numeric value makes Integer.Parse throw, and the outer Catch then logs it and
            ' ends the run.
            If Not Data(33) = "" Then lTimeout = Integer.Parse(Data(33))
            ' An empty engine selector is treated as "0" (ePageCreator). The Select below only
            ' handles "1" and "0", so any other value skips conversion and just logs "Done".
            If Data(35) = "" Then Data(35) = "0"

            LogMessage("---  Creating online flipbook from [" & Data(1) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            Select Case Data(35)
                Case "1" 'Flip HTML5
                    LogMessage(" • using Flip HTML5", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' FHCMD.exe is looked up only in the 32-bit Program Files folder, under "Flip
                    ' HTML5"; if it is absent, the run stops before any file is written.
                    Dim myConverter As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Flip HTML5\FHCMD.exe"
                    If Not FileExists(myConverter) Then
                        LogMessage(">>> ERROR: Flip HTML5 not found", LogMessageEnum.eError, True)
                        Exit Sub
                    End If
                    LogMessage(" • initializing ... ", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    'Prepare the config File
                    'Step 1: copy the config file to the local settings folder
                    myConfig = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\fphCMD\Settings\" & Path.GetRandomFileName & gSettings.Rows(0).Item("Instance").ToString & ".txt"
                    ' The config path is a random file name followed by the Instance setting and
                    ' ".txt", placed in the shared fphCMD\Settings folder, so concurrent instances
                    ' get different files. PrepareFlipHTML5 must succeed before the converter
                    ' starts, and the Finally block deletes this file.
                    If Not PrepareFlipHTML5(Data, myConfig) Then Exit Sub
                    ' Preparing Custom Data!
                    LogMessage(" • outputdirectory: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' The output folder is created on demand; CreateDirectory also builds any
                    ' missing parent folders.
                    If Not DirectoryExists(Data(2)) Then
                        Directory.CreateDirectory(Data(2))
                        LogMessage(" • created directory [" & Data(2) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                    ' set the tempdirectory
                    myDirectory = myDirectory & Path.GetRandomFileName()
                    ' A private random folder under the temp root; it is handed to the converter
                    ' as TEMP and TMP below and removed recursively in Finally.
                    If Not DirectoryExists(myDirectory) Then Directory.CreateDirectory(myDirectory)
                    ' set other settings for FlipHTML5
                    LogMessage(" • publication name: " & Data(22), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • description: " & Data(42), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • language: " & Data(41), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • quality: " & Data(40), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • render engine: " & Data(48), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' Options arrive as "0" or "1", but the converter expects Y or N. Only an
                    ' exact "0" turns an option off, so an empty or other value leaves it at Y.
                    Dim fImportLinks As String = "Y"
                    If Data(43) = "0" Then fImportLinks = "N"
                    Dim fImportTOC As String = "Y"
                    If Data(44) = "0" Then fImportTOC = "N"
                    Dim fSearchable As String = "Y"
                    If Data(45) = "0" Then fSearchable = "N"
                    ' Maps the display name in Data(48) to the converter's engine number:
                    ' "Ghostscript" gives 1, "PDF to PNG" gives 3, and every other value gives 2.
                    Dim fEngine As String = "2" 'ImageMagick
                    Select Case Data(48)
                        Case "Ghostscript"
                            fEngine = "1"
                        Case "PDF to PNG"
                            fEngine = "3"
                    End Select
                    LogMessage(" • import links: " & fImportLinks, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • import TOC: " & fImportTOC, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • searchable: " & fSearchable, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' Arguments!
                    Dim mArguments As String = "-f""" & Data(1) & """ -o""" & Data(2) & """ -t""" & Data(37) & """ -c""" & Data(22) & """ -d""" & Data(42) & """ -q" & Data(40) & " -b" & fImportTOC & " -l" & fImportLinks & " -g" & Data(41) & " -s" & fSearchable & " -e" & fEngine & " -p""" & IO.Path.GetFileNameWithoutExtension(myConfig) & """"
                    ' In the argument string each value is glued to its one-letter switch, for
                    ' example -f"C:\in.pdf" or -q plus Data(40). The -p value is the config file
                    ' name without folder or ".txt", so the converter finds it by name in its own
                    ' Settings folder.
                    LogMessage(" • creating publication (timeout=" & lTimeout.ToString & " sec.) ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    myProcess = New Process
                    myProcess.StartInfo.FileName = myConverter
                    myProcess.StartInfo.WorkingDirectory = Path.GetDirectoryName(myConverter)
                    myProcess.StartInfo.Arguments = mArguments
                    myProcess.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
                    ' Pointing TEMP and TMP at the private folder keeps the converter's scratch
                    ' files in one place that the Finally block can delete. Setting
                    ' EnvironmentVariables requires UseShellExecute to be False, which is set just
                    ' below.
                    myProcess.StartInfo.EnvironmentVariables("TEMP") = myDirectory
                    myProcess.StartInfo.EnvironmentVariables("TMP") = myDirectory
                    myProcess.StartInfo.UseShellExecute = False
                    myProcess.StartInfo.RedirectStandardError = True
                    myProcess.StartInfo.RedirectStandardInput = False
                    ' CBool turns "1" into True and "0" into False; any other non-numeric text
                    ' throws, and the outer Catch handles it.
                    myProcess.StartInfo.RedirectStandardOutput = CBool(Data(39))
                    myProcess.EnableRaisingEvents = True

                    myProcess.Start()
                    ' The asynchronous reads can only begin after Start. Output is read only when
                    ' it was redirected ("1"), while stderr is always redirected and always read.
                    If Data(39) = "1" Then myProcess.BeginOutputReadLine()
                    myProcess.BeginErrorReadLine()
                    ' The counter is reset and a new timer is created for each run, so a previous
                    ' run's ticks cannot shorten this timeout.
                    intTimer = 0
                    lTimer = New System.Timers.Timer(1000) 'to start the Flip Book creation
                    lTimer.Start()

                    ' Polls every 100 ms until the process exits or the tick count reaches the
                    ' timeout. The timer is stopped afterwards so intTimer stops climbing.
                    Do Until myProcess.HasExited Or intTimer >= lTimeout
                        Thread.Sleep(100)
                    Loop
                    lTimer.Stop()

                    ' A process still running after the timeout is killed; the following
                    ' WaitForExit makes sure ExitCode can be read in either case.
                    If myProcess.HasExited = False Then
                        LogMessage(" • timeout: terminating process...", LogMessageEnum.eError, True)
                        myProcess.Kill()
                    End If
                    ' Waiting for exit before cancelling the reads lets the remaining redirected
                    ' lines reach the handlers. ExitCode is only valid once the process has
                    ' exited.
                    myProcess.WaitForExit()
                    If Data(39) = "1" Then myProcess.CancelOutputRead()
                    myProcess.CancelErrorRead()
                    ' Only positive exit codes are logged, so zero and negative codes pass
                    ' silently. The post step below runs whatever the exit code was.
                    If myProcess.ExitCode > 0 Then
                        LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eError, True)
                    End If
                    ' The license is checked after conversion; FLipHTML5post changes the generated
                    ' page images only when gTrial is True after that check.
                    Dim aDongleCode As New DongleCode
                    aDongleCode.CheckLicense()
                    If gTrial Then FLipHTML5post(Data)
                ' In the ePageCreator branch, Data(3) is the full path of the executable, and its
                ' folder also holds the ePageCreator.ini that Prepare may rewrite.
                Case "0" ' ePageCreator
                    'Step 1: Get the Config Data
                    LogMessage(" • using ePageCreator", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' The run stops before Prepare if the executable is missing, so the ini file
                    ' is left untouched.
                    If Not FileExists(Data(3)) Then
                        LogMessage(">>> ERROR: ePageCreator executable not found: [" & Data(3) & "]", LogMessageEnum.eError, True)
                        Exit Sub
                    End If
                    LogMessage(" • initializing ... ", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    'Prepare the config File
                    If Not Prepare(Data) Then Exit Sub
                    ' Preparing Custom Data!
                    LogMessage(" • outputdirectory: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    If Not DirectoryExists(Data(2)) Then
                        Directory.CreateDirectory(Data(2))
                        LogMessage(" • created directory [" & Data(2) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                    LogMessage(" • publication name: " & Data(22), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' Arguments!
                    Dim mArguments As String = """" & Data(1) & """ -o """ & Data(2) & """ -t """ & Data(22) & """" ' 1. Input PDF file   2. Outputfolder  3. Publication Title  
                    ' ePageCreator only gets the input PDF, the output folder and the title
                    ' (Data(22)) on its command line. All other options travel through the ini
                    ' file before the run and bookinfo.xml after it.
                    LogMessage(" • creating publication (timeout=" & lTimeout.ToString & " sec.) ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    myProcess = New Process
                    myProcess.StartInfo.FileName = Data(3)
                    myProcess.StartInfo.WorkingDirectory = Path.GetDirectoryName(Data(3))
                    myProcess.StartInfo.Arguments = mArguments
                    myProcess.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
                    ' Shell execute with a normal window and no redirection means the output
                    ' handlers never fire in this branch, and the TEMP override is not applied.
                    myProcess.StartInfo.UseShellExecute = True
                    myProcess.StartInfo.RedirectStandardError = False
                    myProcess.StartInfo.RedirectStandardInput = False
                    myProcess.StartInfo.RedirectStandardOutput = False
                    myProcess.EnableRaisingEvents = True

                    myProcess.Start()
                    intTimer = 0
                    lTimer = New System.Timers.Timer(1000) 'to start the Flip Book creation
                    lTimer.Start()

                    ' This uses the same one-second tick timeout as the Flip HTML5 branch, polled
                    ' every 100 ms.
                    Do Until myProcess.HasExited Or intTimer >= lTimeout
                        Thread.Sleep(100)
                    Loop
                    lTimer.Stop()

                    ' WaitForExit is only needed after Kill; when the process exited on its own,
                    ' HasExited is already True and ExitCode can be read.
                    If myProcess.HasExited = False Then
                        LogMessage(" • timeout: terminating process...", LogMessageEnum.eError, True)
                        myProcess.Kill()
                        myProcess.WaitForExit()
                    End If
                    ' bookinfo.xml is patched only when the exit code is zero or negative; a
                    ' positive code is logged and the generated book is left as the converter
                    ' wrote it.
                    If myProcess.ExitCode > 0 Then
                        LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eError, True)
                    Else
                        ' Update Bookinfo File!
                        UpdateBookinfo(Data)
                    End If
            End Select

            ' Reached after either branch, or directly when Data(35) matches neither case.
            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

        Catch ex As Exception
            ' Any exception from parsing, file work or process control ends the run here, with the
            ' message logged as an error; the cleanup below still runs.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Temp-folder cleanup is wrapped separately, so a locked file left by a killed
            ' converter cannot stop the config file deletion that follows.
            Try
                If myDirectory <> System.IO.Path.GetTempPath Then
                    If DirectoryExists(myDirectory) Then Directory.Delete(myDirectory, True)
                End If
            Catch ex As Exception
            End Try
            ' myConfig stays "" in the ePageCreator branch, so only the Flip HTML5 settings file
            ' is ever deleted here.
            If FileExists(myConfig) Then File.Delete(myConfig)
        End Try

    End Sub

    ''' <summary>
    ''' Overlays the embedded stamp image on every JPEG page image that Flip HTML5 produced, in both
    ''' the Files\Page and Files\Large folders below Data(2)\&lt;PDF name without extension&gt;,
    ''' rewriting each file in place.
    ''' </summary>
    Private Sub FLipHTML5post(ByVal Data() As String)

        ' One GdPictureImaging instance serves both loops; every image is addressed by the integer
        ' ID returned when it is created, and Dispose in Finally frees the instance.
        Dim GdPictureDocument As New GdPicture14.GdPictureImaging
        Try
            ' The GdPicture key is registered from the stored "GdPictureSDK_PDF" serial before any
            ' image call is made.
            Dim GdPictureLic As New GdPicture14.LicenseManager()
            GdPictureLic.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

            ' preparing everything
            Dim gdocumentCnt As Integer
            ' Flip HTML5 writes into a subfolder named after the input PDF without extension; for
            ' example, C:\out with Report.pdf gives C:\out\Report.
            Dim myDir As String = Data(2) & "\" & IO.Path.GetFileNameWithoutExtension(Data(1))
            ' SmallView
            Dim myFiles As IO.FileInfo()
            ' GetFiles throws if this folder does not exist; the Catch below then logs the error,
            ' and the Large folder is not processed either.
            Dim myDirectory As IO.DirectoryInfo = New IO.DirectoryInfo(myDir & "\Files\Page")
            myFiles = myDirectory.GetFiles("*.jpg")
            For Each myFile As IO.FileInfo In myFiles
                ' GetStat reports the status of the last call, so it is checked immediately after
                ' each create call, before any other GdPicture call.
                gdocumentCnt = GdPictureDocument.CreateGdPictureImageFromFile(myFile.FullName)
                If GdPictureDocument.GetStat = GdPictureStatus.OK Then
                    Dim gdStamp As Integer
                    ' The stamp is decoded and loaded again for each page, because it is resized
                    ' to each page's dimensions and released at the end of the iteration. The
                    ' format argument is passed as the number 6 cast to DocumentFormat.
                    gdStamp = GdPictureDocument.CreateGdPictureImageFromByteArray(Convert.FromBase64String(CommonUnZip(IMAGEFILE)), CType(6, DocumentFormat))
                    If GdPictureDocument.GetStat = GdPictureStatus.OK Then
                        ' White is made transparent on the stamp, so only its non-white parts
                        ' cover the page.
                        If GdPictureDocument.SetTransparencyColor(gdStamp, GdPictureDocument.ARGB(255, 255, 255)) = GdPictureStatus.OK Then
                            ' The stamp is stretched to exactly the page's width and height, so
                            ' drawing it at 0,0 covers the whole page.
                            GdPictureDocument.Resize(gdStamp, GdPictureDocument.GetWidth(gdocumentCnt), GdPictureDocument.GetHeight(gdocumentCnt), Drawing2D.InterpolationMode.Default)
                            ' The stamp is blended onto the page with transparency 175, across the
                            ' full page area.
                            If GdPictureDocument.DrawGdPictureImageTransparency(gdStamp, gdocumentCnt, 175, 0, 0, GdPictureDocument.GetWidth(gdocumentCnt), GdPictureDocument.GetHeight(gdocumentCnt), Drawing2D.InterpolationMode.Default) = GdPicture14.GdPictureStatus.OK Then
                                ' Saved at JPEG quality 75 to a ".tmp" file beside the original,
                                ' which is then copied over the original and deleted, so the page
                                ' file is replaced only after a successful save.
                                If GdPictureDocument.SaveAsJPEG(gdocumentCnt, myFile.FullName & ".tmp", 75) = GdPictureStatus.OK Then
                                    _FileCopy(myFile.FullName & ".tmp", myFile.FullName, True)
                                    File.Delete(myFile.FullName & ".tmp")
                                End If
                                GdPictureDocument.ReleaseGdPictureImage(gdocumentCnt)
                            End If
                        End If
                    End If
                    ' The stamp ID is released once per page on every path that created it.
                    GdPictureDocument.ReleaseGdPictureImage(gdStamp)
                End If
            Next
            ' The Large folder gets exactly the same treatment as the Page folder.
            myDirectory = New IO.DirectoryInfo(myDir & "\Files\Large")
            myFiles = myDirectory.GetFiles("*.jpg")
            For Each myFile As IO.FileInfo In myFiles
                gdocumentCnt = GdPictureDocument.CreateGdPictureImageFromFile(myFile.FullName)
                If GdPictureDocument.GetStat = GdPictureStatus.OK Then
                    Dim gdStamp As Integer
                    gdStamp = GdPictureDocument.CreateGdPictureImageFromByteArray(Convert.FromBase64String(CommonUnZip(IMAGEFILE)), CType(6, DocumentFormat))
                    If GdPictureDocument.GetStat = GdPictureStatus.OK Then
                        If GdPictureDocument.SetTransparencyColor(gdStamp, GdPictureDocument.ARGB(255, 255, 255)) = GdPictureStatus.OK Then
                            GdPictureDocument.Resize(gdStamp, GdPictureDocument.GetWidth(gdocumentCnt), GdPictureDocument.GetHeight(gdocumentCnt), Drawing2D.InterpolationMode.Default)
                            If GdPictureDocument.DrawGdPictureImageTransparency(gdStamp, gdocumentCnt, 175, 0, 0, GdPictureDocument.GetWidth(gdocumentCnt), GdPictureDocument.GetHeight(gdocumentCnt), Drawing2D.InterpolationMode.Default) = GdPicture14.GdPictureStatus.OK Then
                                If GdPictureDocument.SaveAsJPEG(gdocumentCnt, myFile.FullName & ".tmp", 75) = GdPictureStatus.OK Then
                                    _FileCopy(myFile.FullName & ".tmp", myFile.FullName, True)
                                    File.Delete(myFile.FullName & ".tmp")
                                End If
                                GdPictureDocument.ReleaseGdPictureImage(gdocumentCnt)
                            End If
                        End If
                    End If
                    GdPictureDocument.ReleaseGdPictureImage(gdStamp)
                End If
            Next

        Catch ex As Exception
            ' Any error stops stamping at that point; pages already rewritten keep the stamp, and
            ' the error is logged with a "_Post" suffix.
            LogMessage(">>> ERROR in " & gCommandName & "_Post: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Dispose runs even after an exception, releasing the GdPicture instance.
            GdPictureDocument.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the Flip HTML5 config file at myConfig from the embedded template, replacing whole
    ''' template lines whose start matches a known key with values from Data. It returns True on
    ''' success; on any exception it logs the error and returns False, and RunPDFpublish then stops.
    ''' </summary>
    Private Function PrepareFlipHTML5(ByVal Data() As String, ByVal myConfig As String) As Boolean
        Try
            ' The shared Settings folder is created on first use, before the file is written into
            ' it.
            If Not DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\fphCMD\Settings") Then
                Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\fphCMD\Settings")
            End If
            Dim myStr As New StringBuilder
            ' Each template line is tested against every key prefix. Because the test is
            ' StartsWith, any line that begins with a key's text is replaced entirely by
            ' "key=value".
            For Each myLine As String In Split(CommonUnZip(CONFIGFILE), vbCrLf, -1, CompareMethod.Text)
                ' Overrides apply only when the matching Data entry is non-empty; otherwise the
                ' template line is kept as it is.
                If Not Data(38) = "" Then If myLine.StartsWith("appLogoIcon") Then myLine = "appLogoIcon=" & Data(38)
                If Not Data(47) = "" Then If myLine.StartsWith("appLogoLinkURL") Then myLine = "appLogoLinkURL=" & Data(47)
                ' HTML colors are turned into 0x-prefixed RGB hex. For example, "#FF8000" becomes
                ' ARGB &HFFFF8000, which formats as "ffff8000"; the regex drops the first two
                ' (alpha) characters and prefixes 0x, giving "0xff8000".
                If Not Data(49) = "" Then If myLine.StartsWith("bgBeginColor") Then myLine = "bgBeginColor=" & Regex.Replace(String.Format("{0:x6}", Drawing.ColorTranslator.FromHtml(Data(49)).ToArgb), "^..(.+)", "0x$1")
                If Not Data(50) = "" Then If myLine.StartsWith("bgEndColor") Then myLine = "bgEndColor=" & Regex.Replace(String.Format("{0:x6}", Drawing.ColorTranslator.FromHtml(Data(50)).ToArgb), "^..(.+)", "0x$1")
                If Not Data(53) = "" Then If myLine.StartsWith("FlipStyle") Then myLine = "FlipStyle=" & Data(53)
                ' Data(51) is read as a string of "1"/"0" flags, one per character and in a fixed
                ' order, from Home at index 0 to Download at index 12. A string shorter than 13
                ' characters makes Substring throw, and the function returns False.
                If Not Data(51) = "" Then
                    If myLine.StartsWith("HomeButtonVisible") Then myLine = "HomeButtonVisible=" & GetShowHide(Data(51).Substring(0, 1))
                    If myLine.StartsWith("AnnotationButtonVisible") Then myLine = "AnnotationButtonVisible=" & GetShowHide(Data(51).Substring(1, 1))
                    If myLine.StartsWith("ShareButtonVisible") Then myLine = "ShareButtonVisible=" & GetShowHide(Data(51).Substring(2, 1))
                    If myLine.StartsWith("ThumbnailsButtonVisible") Then myLine = "ThumbnailsButtonVisible=" & GetShowHide(Data(51).Substring(3, 1))
                    If myLine.StartsWith("FullscreenButtonVisible") Then myLine = "FullscreenButtonVisible=" & GetShowHide(Data(51).Substring(4, 1))
                    If myLine.StartsWith("ZoomButtonVisible") Then myLine = "ZoomButtonVisible=" & GetShowHide(Data(51).Substring(5, 1))
                    If myLine.StartsWith("TableOfContentButtonVisible") Then myLine = "TableOfContentButtonVisible=" & GetShowHide(Data(51).Substring(6, 1))
                    If myLine.StartsWith("SearchButtonVisible") Then myLine = "SearchButtonVisible=" & GetShowHide(Data(51).Substring(7, 1))
                    If myLine.StartsWith("SelectTextButtonVisible") Then myLine = "SelectTextButtonVisible=" & GetShowHide(Data(51).Substring(8, 1))
                    If myLine.StartsWith("BookMarkButtonVisible") Then myLine = "BookMarkButtonVisible=" & GetShowHide(Data(51).Substring(9, 1))
                    If myLine.StartsWith("PrintButtonVisible") Then myLine = "PrintButtonVisible=" & GetShowHide(Data(51).Substring(10, 1))
                    If myLine.StartsWith("AutoPlayButtonVisible") Then myLine = "AutoPlayButtonVisible=" & GetShowHide(Data(51).Substring(11, 1))
                    If myLine.StartsWith("DownloadButtonVisible") Then myLine = "DownloadButtonVisible=" & GetShowHide(Data(51).Substring(12, 1))
                    ' DownloadURL is replaced only when the Download flag (the 13th character) is
                    ' "1" and Data(52) is non-empty.
                    If Data(51).Substring(12, 1) = "1" Then
                        If Not Data(52) = "" Then If myLine.StartsWith("DownloadURL") Then myLine = "DownloadURL=" & Data(52)
                    End If
                End If
                ' FlipSound is always rewritten: Yes only for an exact "1", and No for any other
                ' value, including an empty one.
                If myLine.StartsWith("FlipSound") Then
                    If Data(46) = "1" Then
                        myLine = "FlipSound=Yes"
                    Else
                        myLine = "FlipSound=No"
                    End If
                End If
                ' adding the line
                myStr.Append(myLine & vbCrLf)
            Next
            ' Every line, including the last, ends with CRLF, and the text is written in the
            ' system's default ANSI code page.
            File.WriteAllText(myConfig, myStr.ToString, System.Text.Encoding.Default)
            Return True

        Catch ex As Exception
            ' The message names this function so that a config failure can be told apart from a
            ' converter failure in the log.
            LogMessage(" >>> ERROR in " & gCommandName & ".PrepareFlipHTML5: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Maps a single flag character to the wording the Flip HTML5 config uses: only "1" gives
    ''' "Show", and anything else gives "Hide".
    ''' </summary>
    Private Function GetShowHide(ByVal strData As String) As String

        If strData = "1" Then
            Return "Show"
        Else
            Return "Hide"
        End If

    End Function

    ''' <summary>
    ''' Rewrites ePageCreator.ini in the executable's folder for password, logo and whole-PDF
    ''' download. It returns True when there is nothing to change or after a successful rewrite, and
    ''' False after a logged exception. The file stays changed after the run, so later runs start
    ''' from it.
    ''' </summary>
    Private Function Prepare(ByVal Data() As String) As Boolean
        Try
            ' The ini is touched only when there is a password, a logo image, or a logo URL, or
            ' when both Data(9) and Data(30) are "1". If Data(34) names an existing template file,
            ' that template first overwrites the ini.
            If Not Data(29) = "" Or Not Data(31) = "" Or Not Data(32) = "" Or (Data(9) = "1" And Data(30) = "1") Then
                ' There custom data, we copy the ini file to the new directory
                If Not Data(34) = "" Then
                    'Template File defined
                    If FileExists(Data(34)) Then _FileCopy(Data(34), Path.GetDirectoryName(Data(3)) & "\ePageCreator.ini", True)
                End If
                ' The new file is accumulated as a string, so keys the loop does not mention pass
                ' through unchanged.
                Dim newIniFile As String = ""
                'ePageCreator Ini

                For Each strLine As String In File.ReadLines(Path.GetDirectoryName(Data(3)) & "\ePageCreator.ini", System.Text.Encoding.Default)
                    ' A non-empty Data(29) turns password protection on and writes the password;
                    ' otherwise protection is switched to 0.
                    If Not Data(29) = "" Then
                        'We have a password
                        If strLine.StartsWith("PasswordProtection=") Then strLine = "PasswordProtection=1"
                        If strLine.StartsWith("Password=") Then strLine = "Password=" & Data(29)
                    Else
                        If strLine.StartsWith("PasswordProtection=") Then strLine = "PasswordProtection=0"
                        If strLine.StartsWith("Password=") Then strLine = "Password=" & Data(29)
                    End If

                    ' The branding lines key off the logo image alone. LogoURL is written only
                    ' when Data(31) is non-empty; with Data(31) empty, all three logo lines are
                    ' reset even if Data(32) has a value.
                    If Not Data(31) = "" Then
                        'Logo Image or URL found
                        If strLine.StartsWith("ShowBranding=") Then strLine = "ShowBranding=1"
                        If strLine.StartsWith("LogoImage=") Then strLine = "LogoImage=" & Data(31)
                        If strLine.StartsWith("LogoURL=") Then strLine = "LogoURL=" & Data(32)
                    Else
                        'No Logo Image or URL found
                        If strLine.StartsWith("ShowBranding=") Then strLine = "ShowBranding=0"
                        If strLine.StartsWith("LogoImage=") Then strLine = "LogoImage="
                        If strLine.StartsWith("LogoURL=") Then strLine = "LogoURL="
                    End If

                    ' Whole-PDF download needs both Data(9) and Data(30) to be "1". PDFFileName
                    ' then takes the full input path Data(1); otherwise both keys are reset.
                    If Data(9) = "1" And Data(30) = "1" Then
                        'Download the Entire PDF
                        If strLine.StartsWith("DownloadEntirePDF=") Then strLine = "DownloadEntirePDF=1"
                        If strLine.StartsWith("PDFFileName=") Then strLine = "PDFFileName=" & Data(1)
                    Else
                        'Download the Entire PDF
                        If strLine.StartsWith("DownloadEntirePDF=") Then strLine = "DownloadEntirePDF=0"
                        If strLine.StartsWith("PDFFileName=") Then strLine = "PDFFileName="
                    End If

                    ' Each line gets a CRLF, including the last, whatever line endings the
                    ' original ini used.
                    newIniFile &= strLine & vbCrLf
                Next
                ' The ini is overwritten in place using the default ANSI code page, the same
                ' encoding it was read with.
                File.WriteAllText(Path.GetDirectoryName(Data(3)) & "\ePageCreator.ini", newIniFile, System.Text.Encoding.Default)
            End If
            ' This is also reached when the rewrite was skipped, so the caller only sees False
            ' after an exception.
            Return True
        Catch ex As Exception
            LogMessage(" >>> ERROR in " & gCommandName & ".Prepare: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Patches the generated Data(2)\data\bookinfo.xml line by line, setting attributes from
    ''' Data(4) through Data(28) through regex replacements, and writes the whole file back. A
    ''' missing file is logged as an error and left alone.
    ''' </summary>
    Private Sub UpdateBookinfo(ByVal Data() As String)
        Try
            ' bookinfo.xml is only looked for directly under Data(2), which is where ePageCreator
            ' writes it.
            If FileExists(Data(2) & "\data\bookinfo.xml") Then
                Dim newXmlFile As String = ""
                ' Every rule is applied to every line; a rule changes only the lines its pattern
                ' matches, so the order of the rules does not matter.
                For Each strLine As String In File.ReadLines(Data(2) & "\data\bookinfo.xml", System.Text.Encoding.Default)
                    If Data(23) = "1" Then
                        ' The bookinfo rules match only lines that begin with "<bookinfo". The
                        ' attribute needs a non-empty current value and at least one character
                        ' after its closing quote; the pattern keeps groups 1 and 3 and replaces
                        ' group 2, the value.
                        strLine = UpdateSetting(strLine, "(^\<bookinfo.+fullscreen="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(^\<bookinfo.+fullscreen="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(24) = "1" Then
                        strLine = UpdateSetting(strLine, "(^\<bookinfo.+flipArrow="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(^\<bookinfo.+flipArrow="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(25) = "1" Then
                        strLine = UpdateSetting(strLine, "(^\<bookinfo.+autoFlip="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(^\<bookinfo.+autoFlip="")([^""]+)("".+)", "$1false$3")
                    End If
                    ' "${1}" is used instead of "$1" because the inserted value may start with a
                    ' digit. With Data(26) = "5", "$15" would be read as a reference to group 15.
                    ' autoFlipSeconds is always overwritten, even with an empty Data(26).
                    strLine = UpdateSetting(strLine, "(^\<bookinfo.+autoFlipSeconds="")([^""]+)("".+)", "${1}" & Data(26) & "$3")
                    If Not Data(27) = "" Then
                        strLine = UpdateSetting(strLine, "(^\<bookinfo.+bgColor="")([^""]+)("".+)", "${1}" & Data(27) & "$3")
                    End If
                    If Not Data(28) = "" Then
                        strLine = UpdateSetting(strLine, "(^\<bookinfo.+windowColor="")([^""]+)("".+)", "${1}" & Data(28) & "$3")
                    End If
                    ' The element rules need at least one character before "<toc", so they match
                    ' elements that sit on a line after other text. An element at the very start
                    ' of a line is not changed.
                    If Data(4) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<toc visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<toc visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(5) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<thumbs visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<thumbs visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(6) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<email visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<email visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(7) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<sns visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<sns visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(8) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<print visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<print visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(9) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<pdf visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<pdf visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(10) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<download visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<download visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(11) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<setting visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<setting visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(12) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<close visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<close visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(13) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<help visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<help visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(14) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<zoom visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<zoom visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(15) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<autoflip visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<autoflip visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(16) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<search visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<search visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(17) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<highlight visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<highlight visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(18) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<bookmark visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<bookmark visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(19) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<notes visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<notes visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(20) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<fullscreen visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<fullscreen visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    If Data(21) = "1" Then
                        strLine = UpdateSetting(strLine, "(.+\<sound visible="")([^""]+)("".+)", "$1true$3")
                    Else
                        strLine = UpdateSetting(strLine, "(.+\<sound visible="")([^""]+)("".+)", "$1false$3")
                    End If
                    ' Adding the line
                    newXmlFile &= strLine & vbCrLf
                Next
                ' The file is written back with the default ANSI code page and a CRLF after every
                ' line, replacing the converter's original line endings.
                File.WriteAllText(Data(2) & "\data\bookinfo.xml", newXmlFile, System.Text.Encoding.Default)
            Else
                ' A missing file is only logged; RunPDFpublish still logs "Done" afterwards.
                LogMessage("ERROR: bookinfo.xml not found!", LogMessageEnum.eError, True)
            End If
        Catch ex As Exception
            LogMessage(" >>> ERROR in " & gCommandName & ".UpdateBookinfo: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one case-insensitive regex replacement to a line. It returns the line unchanged when
    ''' the pattern does not match or when the regex throws, so one bad pattern or replacement never
    ''' stops the UpdateBookinfo loop.
    ''' </summary>
    Private Function UpdateSetting(ByVal myLine As String, ByVal myReg As String, ByVal myReplace As String) As String
        Try
            ' IgnoreCase lets the attribute names match regardless of how the converter
            ' capitalises them.
            If Regex.IsMatch(myLine, myReg, RegexOptions.IgnoreCase) Then
                myLine = Regex.Replace(myLine, myReg, myReplace, RegexOptions.IgnoreCase)
            End If
        Catch ex As Exception
        End Try
        ' The returned value is either the replaced line or the original line; the function never
        ' returns Nothing for a non-null input.
        Return myLine
    End Function
#End Region

End Module
