
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <meta http-equiv="X-UA-Compatible" content="IE=edge" />
    <meta http-equiv="Cache-Control" content="no-cache, no-store" />
    <meta name="robots" content="noindex, nofollow" />                  
    <meta name="viewport" content="width=device-width, initial-scale=1" />

    <table width="100%" border="0" cellspacing="0" cellpadding="4">
      <tr>
        <td>Your IP Address is not within the range of IP Addresses that are permitted to access this site. Access is only granted to requests that come from an address between the Lower and Upper IP Addresses shown below.</td>
      </tr>
      <tr>
        <td>Please contact your administrator if you need access from the address you are using now, or connect from an address inside this range and try again.</td>
      </tr>                                                                                                                                                                                                             
      <tr>
        <td>&nbsp;</td>
      </tr>
      <tr>
        <td>